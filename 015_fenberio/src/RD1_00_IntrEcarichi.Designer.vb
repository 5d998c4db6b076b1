<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_IntrEcarichi
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Ck_criteri_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Bt_aggiorna_intr As System.Windows.Forms.Button
    Friend WithEvents Bt_SalvaVis_intr As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ck_ImmStrat_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmStrat_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_ImmAssGen_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Lb_titolo_cap As System.Windows.Forms.Label
    Friend WithEvents Pb_AssGen_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Rt_IntrEcarichi As System.Windows.Forms.RichTextBox
    Friend WithEvents Ck_ImmSat_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmSat_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Ck_ImmSpost_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmSpost_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_ImmSolFlet_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmSolFlet_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_ImmSolTaglio_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmSolTaglio_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_ImmSfNorm_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmSfNorm_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_ImmSolGusci_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmSolGusci_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_ImmSat_intr As System.Windows.Forms.Button
    Friend WithEvents Ck_fondazione_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_ImmGerar_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmGerar_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_ImmProve_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmProve_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_TestoCarichi_intr As System.Windows.Forms.Button
    Friend WithEvents Bt_TestoFond_intr As System.Windows.Forms.Button
    Friend WithEvents Bt_TestoOpere_intr As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Lb_generazione_intr As System.Windows.Forms.Label
    Friend WithEvents Pb_generazione_intr As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_allegati_intr As System.Windows.Forms.Button
    Friend WithEvents Ck_gerarchia_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Ck_MurVerifica_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmMurVer As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_LegnoPercent_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmLegnPerc As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_AccTensioni_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmAccTens As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_Risultati_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_AccPercent_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmAccPerc As System.Windows.Forms.PictureBox
    Friend WithEvents Lb_allegati As System.Windows.Forms.Label
    Friend WithEvents Bt_Annulla_intr As System.Windows.Forms.Button
    Friend WithEvents Bt_SalvaChiu_intr As System.Windows.Forms.Button
    Friend WithEvents Bt_Chiudi_intr As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Ck_defo_intr As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_deformate As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_ImmPressioni As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_pressioni_intr As System.Windows.Forms.CheckBox
End Class
