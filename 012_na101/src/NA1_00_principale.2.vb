Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    '
    ' variabili principali
    ' -------------------------------------------------------------
    '
    Dim funattOperativaPr As Integer = 0        ' pressura della funzione principale
    Dim funattOpePrecedPr As Integer = 0        ' precedente funzione principale
    Dim operazOperativaPr As Integer = 0        ' pressura dell'operazione
    Dim operazVisualizzaPr As Integer = 0       ' operazione visualizzata
    Dim funattVisualizzaPr As Integer = 0       ' funzione attiva visualizzata
    Dim aiutoPrecedentePr As String = ""
    ''' <summary>
    ''' Holds the starting prompt until an action replaces it.
    ''' </summary>
    Dim azionePrecedentePr As String = "Inserisci un comando"
    Dim INF0_informattivo As Integer = 0
    '
    Dim mouseMovePrimoPassaggio As Integer = 1
    '
    '

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Form release its own resources even when disposing the
        ' components container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
