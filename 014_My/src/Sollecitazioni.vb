' Holds one part of a Windows form: two label and combo box pairs, integer selection state
' starting at zero, fixed-size index arrays, and a Dispose override that releases the component
' container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Sollecitazioni
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_posizione As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_piano As System.Windows.Forms.ComboBox

    Const NRORIG_SLA = 10

    Private sestOper_sla As Integer = 0
    Private piano_sla As Integer = 0
    Private posizione_sla As Integer = 0
    ''' <summary>
    ''' VB gives the upper bound here, so this array has 51 slots, indexed 0 to 50.
    ''' </summary>
    Private casiSel_sla(50) As Integer
    Private nrosolsel_sla As Integer
    ''' <summary>
    ''' Holds 3001 slots (0 to 3000), the same bound as puncamsel_sla.
    ''' </summary>
    Private punsolsel_sla(3000) As Integer
    Private puncamsel_sla(3000) As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, only the base cleanup runs and the components are left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
