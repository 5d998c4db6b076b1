' Declares one part of a partial Windows Forms class: its disposal logic, a set of WithEvents
' control fields, and a large block of public Double fields grouped by numeric prefix (0_1, 0,
' then 1 through 5). Nothing in this part moves values between the controls and the Double fields.
' The fields are plain public state that any code holding a reference to the form can read or
' write. Disposal frees the components container before running the base form cleanup.
Imports MideVan

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MacroStr
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base Form disposal still runs if disposing the container
        ' throws, so the form's own resources are still released.
        Try
            ' Managed components are freed only on an explicit Dispose call, when disposing is
            ' True. When disposing is False, the container is skipped. The Nothing check covers a
            ' form that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must stay last and unconditional, and it must pass the same flag so the base
            ' class does its own matching cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events. Assigning a new
    ''' instance to one of these fields detaches the handlers from the old control and attaches them
    ''' to the new one.
    ''' </summary>
    Friend WithEvents c_icl As MideVan.CtrNumero
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents c_perc As MideVan.CtrNumero
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents c_Cperc As MideVan.CtrNumero
    Friend WithEvents c_Cicl As MideVan.CtrNumero
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents lb_demo_9 As System.Windows.Forms.Label
    Friend WithEvents c_1_1_h As MideVan.CtrNumero
    Friend WithEvents c_1_1_A1 As MideVan.CtrNumero
    Friend WithEvents c_1_1_B1 As MideVan.CtrNumero
    Friend WithEvents c_1_1_B0 As MideVan.CtrNumero
    Friend WithEvents c_1_1_A0 As MideVan.CtrNumero
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents rb_0_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents rb_5 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents c_6_A0 As MideVan.CtrNumero
    Friend WithEvents c_6_B1 As MideVan.CtrNumero
    Friend WithEvents c_6_C2 As MideVan.CtrNumero
    Friend WithEvents c_6_B3 As MideVan.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_6_h0 As MideVan.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_6_A1 As MideVan.CtrNumero
    Friend WithEvents c_6_A2 As MideVan.CtrNumero
    Friend WithEvents c_6_E2 As MideVan.CtrNumero
    Friend WithEvents c_6_A3 As MideVan.CtrNumero
    Friend WithEvents c_6_h1 As MideVan.CtrNumero
    Friend WithEvents c_6_C3 As MideVan.CtrNumero
    Friend WithEvents c_6_E3 As MideVan.CtrNumero
    Friend WithEvents c_6_D3 As MideVan.CtrNumero
    Friend WithEvents c_6_B2 As MideVan.CtrNumero
    Friend WithEvents c_6_D2 As MideVan.CtrNumero
    Friend WithEvents c_6_B0 As MideVan.CtrNumero

    ''' <summary>
    ''' This is a private flag, visible only inside the class, and nothing in this part reads or
    ''' writes it.
    ''' </summary>
    Dim m_eventoff As Boolean

    ''' <summary>
    ''' Being public, it can be set from outside the form, and it stays False until something
    ''' assigns it.
    ''' </summary>
    Public m_agg As Boolean

    ''' <summary>
    ''' This public Integer reads as 0 until it is assigned.
    ''' </summary>
    Public m_ind As Integer

    'Macro 0_1
    Public m_0_1_h As Double
    ''' <summary>
    ''' Each of these Doubles starts at 0.0, so code that reads one before it is assigned gets zero
    ''' rather than an error.
    ''' </summary>
    Public m_0_1_A0 As Double
    Public m_0_1_B0 As Double
    Public m_0_1_A1 As Double
    Public m_0_1_B1 As Double
    Public m_0_1_mod As Double

    Public m_0_h0 As Double
    Public m_0_h1 As Double
    Public m_0_A0 As Double
    Public m_0_B0 As Double
    Public m_0_A1 As Double
    Public m_0_B1 As Double
    Public m_0_A2 As Double
    Public m_0_B2 As Double
    Public m_0_mod As Double

    Public m_1_h As Double
    Public m_1_A0 As Double
    Public m_1_B0 As Double
    Public m_1_C0 As Double
    Public m_1_D0 As Double
    Public m_1_E0 As Double

    Public m_1_A1 As Double
    Public m_1_B1 As Double
    Public m_1_C1 As Double
    Public m_1_D1 As Double
    Public m_1_E1 As Double
    Public m_1_mod As Double

    Public m_2_h As Double
    Public m_2_A0 As Double
    Public m_2_B0 As Double
    Public m_2_C0 As Double
    Public m_2_D0 As Double
    Public m_2_E0 As Double

    Public m_2_A1 As Double
    Public m_2_B1 As Double
    Public m_2_C1 As Double
    Public m_2_D1 As Double
    Public m_2_E1 As Double

    Public m_2_mod As Double

    Public m_3_h0 As Double
    Public m_3_h1 As Double
    Public m_3_A0 As Double
    Public m_3_B0 As Double
    Public m_3_A1 As Double
    Public m_3_B1 As Double
    Public m_3_A2 As Double
    Public m_3_B2 As Double
    Public m_3_C2 As Double
    Public m_3_D2 As Double
    Public m_3_E2 As Double
    Public m_3_A3 As Double
    Public m_3_B3 As Double
    Public m_3_C3 As Double
    Public m_3_D3 As Double
    Public m_3_E3 As Double
    Public m_3_mod As Double

    ''' <summary>
    ''' m_4_B stands apart from the indexed m_4 fields below. That group has no E letters, unlike
    ''' groups 3 and 5, and it has no B0 or B1 entries, so code written for those groups cannot be
    ''' reused here name for name.
    ''' </summary>
    Public m_4_B As Double

    Public m_4_h0 As Double
    Public m_4_h1 As Double
    Public m_4_A0 As Double
    Public m_4_A1 As Double
    Public m_4_A2 As Double
    Public m_4_B2 As Double
    Public m_4_C2 As Double
    Public m_4_D2 As Double
    Public m_4_F2 As Double
    Public m_4_G2 As Double
    Public m_4_H2 As Double
    Public m_4_A3 As Double
    Public m_4_B3 As Double
    Public m_4_C3 As Double
    Public m_4_D3 As Double
    Public m_4_F3 As Double
    Public m_4_G3 As Double
    Public m_4_H3 As Double
    Public m_4_mod As Double

    ''' <summary>
    ''' m_4_ncl comes after m_4_mod, so it is not part of the lettered set that ends with the mod
    ''' field in every other group.
    ''' </summary>
    Public m_4_ncl As Double

    Public m_5_h0 As Double
    Public m_5_h1 As Double
    Public m_5_A0 As Double
    Public m_5_B0 As Double
    Public m_5_A1 As Double
    Public m_5_B1 As Double
    Public m_5_A2 As Double
    Public m_5_B2 As Double
    Public m_5_C2 As Double
    Public m_5_D2 As Double
    Public m_5_E2 As Double
    Public m_5_A3 As Double
    Public m_5_B3 As Double
    Public m_5_C3 As Double
    Public m_5_D3 As Double
    Public m_5_E3 As Double
    Public m_5_mod As Double

End Class
