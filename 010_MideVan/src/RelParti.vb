''' <summary>
''' The ordered content of a paragraph, a table cell or a caption: runs of text (RelTesto), line
''' breaks and pictures (RelImmagine).
''' </summary>
Friend NotInheritable Class RelParti
  ''' <summary>
  ''' The line-break mark held in the list between two runs.
  ''' </summary>
  Friend Shared ReadOnly ACapo As New Object
  Private ReadOnly m_lst As New List(Of Object)
  Friend ReadOnly Property Elenco() As List(Of Object)
    Get
      Return m_lst
    End Get
  End Property
  Friend Sub Aggiungi(ByVal testo As String, ByVal stile As RelStileTes)
    m_lst.Add(New RelTesto(testo, stile))
  End Sub
  Friend Sub Posizione(ByVal testo As String, ByVal pos As RelStileTes.RelPosTesto)
    Dim s As New RelStileTes
    s.Posizione = pos
    Aggiungi(testo, s)
  End Sub
  Friend Sub Tipo(ByVal testo As String, ByVal tip As RelStileTes.RelCarTipo)
    Dim s As New RelStileTes
    s.Tipo = tip
    Aggiungi(testo, s)
  End Sub
End Class
