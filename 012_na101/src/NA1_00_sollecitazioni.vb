<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class NA1_00_sollecitazioni
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The node panel has a fixed set of eight rows, matching the controls suffixed 00 to 07:
    ''' c_nomenodo, c_nomearcareccio, c_nomesbalzo, c_nomeraccordo, c_nometraveSX, c_nometraveDX and
    ''' c_indicenodo. If this value changes, row controls must be added or removed to match, or a
    ''' row number will point at controls that do not exist.
    ''' </summary>
    Const PANN_NODI_NRORIGHE As Integer = 8
    ''' <summary>
    ''' The load-case panel follows the same rule. It has eight rows, made of c_casindice,
    ''' c_casinome, c_casises, c_casides, c_casitiver and c_casisel suffixed 00 to 07. Keep this
    ''' value and the number of row controls equal.
    ''' </summary>
    Const PANN_CASI_NRORIGHE As Integer = 8

    ''' <summary>
    ''' InitializeComponent creates every control declared above. Until it runs, these fields are
    ''' Nothing, so any setup that reads or writes them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws. This way
        ' the form's window and base resources are still released.
        Try
            ' The check covers a Nothing container. When disposing is False, the call comes from
            ' the finalizer, where other managed objects must not be touched, so only the base
            ' call runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs last, after the container is released, so the base form disposes its child
            ' controls once the components they may depend on are already gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
