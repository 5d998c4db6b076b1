' Declares the controls of the Windows Forms window NormeNTC: text boxes, labels, three radio
' buttons, a button and picture boxes, plus private width and height bounds. Because the class is
' Partial, every declaration of NormeNTC merges into one type at compile time, so code in any of
' them can use these fields and constants. The Imports lines let names from the listed namespaces,
' modules and classes be used in the class body without qualification.
Imports OmniaExtra.ErrorProvider_Regular
Imports IS_MideVanExtra.Costanti_Generali
Imports IS_MideVanExtra.Funzioni_Generali
Imports IS_Risorse.MSG
Imports IS_Risorse.Generale
Imports IS_MideVanBase.CLS_MideVanBase
Imports IS_Geotecnica.Geotecnica
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class NormeNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the form's non-visual components. Like every reference field, it starts as Nothing, so
    ''' any code that disposes it must check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses. Assigning a
    ''' new control to a field moves those handlers to it. Each field is Nothing until it is
    ''' assigned, and Friend opens it to all code in the same assembly.
    ''' </summary>
    Friend WithEvents txt_A2_g2s_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_A2_qs_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_A1_qs_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_equ_qs_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_equ_g2f_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_A1_g2f_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_A2_g2f_ec As System.Windows.Forms.TextBox
    Friend WithEvents Label68_ec As System.Windows.Forms.Label
    Friend WithEvents Label69_ec As System.Windows.Forms.Label
    Friend WithEvents txt_A2_qf_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_A1_qf_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_equ_qf_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_A2_g1f_ec As System.Windows.Forms.TextBox
    Friend WithEvents Label70_ec As System.Windows.Forms.Label
    Friend WithEvents txt_A1_g1f_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_equ_g1f_ec As System.Windows.Forms.TextBox
    Friend WithEvents Label71_ec As System.Windows.Forms.Label
    Friend WithEvents Label72_ec As System.Windows.Forms.Label
    Friend WithEvents Label73_ec As System.Windows.Forms.Label
    Friend WithEvents Label74_ec As System.Windows.Forms.Label
    Friend WithEvents Label77_ec As System.Windows.Forms.Label
    Friend WithEvents Label78_ec As System.Windows.Forms.Label
    Friend WithEvents Label79_ec As System.Windows.Forms.Label
    Friend WithEvents Label80_ec As System.Windows.Forms.Label
    Friend WithEvents Label81_ec As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons that share one parent container exclude each other. Which of these three are
    ''' grouped depends on the parent each one is added to.
    ''' </summary>
    Friend WithEvents rb_approc2_ec As System.Windows.Forms.RadioButton
    Friend WithEvents rb_approc1_ec As System.Windows.Forms.RadioButton
    Friend WithEvents Button2_ec As System.Windows.Forms.Button
    Friend WithEvents rb_approc3_ec As System.Windows.Forms.RadioButton
    Friend WithEvents Label161_ec As System.Windows.Forms.Label
    Friend WithEvents txt_equ_su_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_equ_phi_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_equ_c_ec As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txt_R4_apr_ec As System.Windows.Forms.TextBox
    Friend WithEvents txt_R4_ape_ec As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_R3_rib As System.Windows.Forms.TextBox
    Friend WithEvents txt_R2_rib As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents txt_R1_rib As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txt_R2s_sg As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txt_R3s_rib As System.Windows.Forms.TextBox
    Friend WithEvents txt_R3s_rta As System.Windows.Forms.TextBox
    Friend WithEvents txt_R3s_v As System.Windows.Forms.TextBox
    Friend WithEvents txt_R3s_h As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    ''' <summary>
    ''' Width bounds: 605 to 1200 allows a spread of 595. As Private Const, these are compile-time
    ''' values visible only inside NormeNTC.
    ''' </summary>
    Private Const WDT_MIN As Integer = 605
    Private Const WDT_MAX As Integer = 1200
    ''' <summary>
    ''' Height bounds: 589 to 680 allows a spread of only 91, far narrower than the width range.
    ''' </summary>
    Private Const HGT_MIN As Integer = 589
    Private Const HGT_MAX As Integer = 680

End Class
