''' <summary>
''' Listener of the messages of a running task.
''' </summary>
Public Interface IMsgAscoltatore
  Sub Messaggio(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio)
End Interface
