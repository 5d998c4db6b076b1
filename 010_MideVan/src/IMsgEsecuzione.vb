''' <summary>
''' What a task is given to run: where it sends its messages and its errors.
''' </summary>
Public Interface IMsgEsecuzione
  ReadOnly Property MsgAscoltatore() As IMsgAscoltatore
  ReadOnly Property ErrAscoltatore() As IErrAscoltatore
End Interface
