<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_tabulati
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
    Friend WithEvents Lb_titolo_cap As System.Windows.Forms.Label
    Friend WithEvents Ck_Spost_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_DatiStr_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_VerPlinti_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_VerGeot_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_VerAsteLeg_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_VerMur_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_VerSez_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_VerNodAcc_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_VerAsteAcc_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_VerPiastre_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_verPil_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_verTravi_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_sol_gusci_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_sol_aste_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_reazioni_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_VerPlinti_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_VerCap_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_VerAsteLeg_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_VerMur_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_VerSez_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_VerNodAcc_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_VerAsteAcc_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_VerPiastre_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_verPil_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_verTravi_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_sol_gusci_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_sol_aste_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_reazioni_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_Spost_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_DatiStr_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_gerarchia_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_gerarchia_tab As System.Windows.Forms.CheckBox
    Friend WithEvents Tc_Tabulati As System.Windows.Forms.TabControl
    Friend WithEvents TabP_elenco As System.Windows.Forms.TabPage
    Friend WithEvents TabP_anteprima As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Rt_tabulati As System.Windows.Forms.RichTextBox
    Friend WithEvents Tv_tabulati As System.Windows.Forms.TreeView
    Public DatiStr As New TreeNode("Dati Struttura")
    Public SpostNod As New TreeNode("Spostamenti Nodali")
    Public ReazVinc As New TreeNode("Reazioni Vincolari")
    Public SolAste As New TreeNode("Solllecitazioni Aste")
    Public SolGusci As New TreeNode("Sollecitazioni Gusci")
    Public Travi As New TreeNode("Travi")
    Public Travetti As New TreeNode("Travetti")
    Public Pilastri As New TreeNode("Pilastri")
    Public GerRes As New TreeNode("Gerarchia Resistenze")
    Public PiastreSetti As New TreeNode("Verifica Piastre/Setti")
    Public AsteAcc As New TreeNode("Aste in acciaio")
    Public NdAcc As New TreeNode("Nodi in acciaio")
    Public VerSez As New TreeNode("Verifica Sezione")
    Public Murature As New TreeNode("Murature")
    Public AsteLegno As New TreeNode("Aste in legno")
    Public Geotecnica As New TreeNode("Capacità portante/Cedimenti")
    Public Plinti As New TreeNode("Plinti")
    Friend WithEvents Lb_allegati As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Lb_doppioClick As System.Windows.Forms.Label
    Friend WithEvents Cb_OrdTravi_Tab As System.Windows.Forms.ComboBox
    Friend WithEvents Bt_allegati_tab As System.Windows.Forms.Button
    Friend WithEvents Lb_generazione_tab As System.Windows.Forms.Label
    Friend WithEvents Bt_SalvaVis_tab As System.Windows.Forms.Button
    Friend WithEvents Pb_generazione_tab As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_aggiorna_tab As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Bt_Chiudi_tab As System.Windows.Forms.Button
    Friend WithEvents Bt_Annulla_tab As System.Windows.Forms.Button
    Friend WithEvents Bt_SalvaChiu_tab As System.Windows.Forms.Button

End Class
