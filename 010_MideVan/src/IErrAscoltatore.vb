''' <summary>
''' Listener of the errors of a program.
''' </summary>
Public Interface IErrAscoltatore
  Sub Errore(ByVal testo As String, ByVal livello As Err.LivelloErrore)
End Interface
