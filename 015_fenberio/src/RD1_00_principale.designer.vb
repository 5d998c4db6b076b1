Imports System.ComponentModel
Imports Microsoft.VisualBasic.PowerPacks

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_principale
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents betatest_c As System.Windows.Forms.Label
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_sismica As System.Windows.Forms.PictureBox
    Friend WithEvents Lb_sismica As System.Windows.Forms.Label
    Friend WithEvents Pb_fondazioni As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_materiali As System.Windows.Forms.PictureBox
    Friend WithEvents Lb_fondazioni As System.Windows.Forms.Label
    Friend WithEvents Lb_materiali As System.Windows.Forms.Label
    Friend WithEvents Bt_validazione As System.Windows.Forms.Button
    Friend WithEvents Bt_sismica As System.Windows.Forms.Button
    Friend WithEvents Bt_fondazioni As System.Windows.Forms.Button
    Friend WithEvents Bt_PDM As System.Windows.Forms.Button
    Friend WithEvents Bt_materiali As System.Windows.Forms.Button
    Friend WithEvents Pb_tabulati As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_introduzione As System.Windows.Forms.PictureBox
    Friend WithEvents Lb_tabulati As System.Windows.Forms.Label
    Friend WithEvents Bt_tabulati As System.Windows.Forms.Button
    Friend WithEvents Lb_introduzione As System.Windows.Forms.Label
    Friend WithEvents Bt_introduzione As System.Windows.Forms.Button
    Friend WithEvents Bt_impostazioni As System.Windows.Forms.Button
    Friend WithEvents IL_principale As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Bt_introduzioneApriFile As System.Windows.Forms.Button
    Friend WithEvents Bt_tabulatiApriFile As System.Windows.Forms.Button
    Friend WithEvents Bt_materialiApriFile As System.Windows.Forms.Button
    Friend WithEvents Bt_fondazioniApriFile As System.Windows.Forms.Button
    Friend WithEvents Bt_sismicaApriFile As System.Windows.Forms.Button
    Friend WithEvents Bt_riepilogo As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Lb_generazione_princ As System.Windows.Forms.Label
    Friend WithEvents Pb_generazione_princ As System.Windows.Forms.PictureBox
    Friend WithEvents Tb_info As System.Windows.Forms.TextBox
    Friend WithEvents Cb_fondazioni As System.Windows.Forms.CheckBox
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Bt_neveVentoApriFile As System.Windows.Forms.Button
    Friend WithEvents Pb_neveVento As System.Windows.Forms.PictureBox
    Friend WithEvents Lb_neveVento As System.Windows.Forms.Label
    Friend WithEvents Bt_neveVento As System.Windows.Forms.Button
    Friend WithEvents Bt_apriCartella As System.Windows.Forms.Button
    Friend WithEvents Bt_rischioApriFile As System.Windows.Forms.Button
    Friend WithEvents Pb_rischio As System.Windows.Forms.PictureBox
    Friend WithEvents Lb_rischio As System.Windows.Forms.Label
    Friend WithEvents Bt_rischio As System.Windows.Forms.Button
    Friend WithEvents Bt_tutorial As System.Windows.Forms.Button
End Class
