''' <summary>
''' A paragraph of the report: text runs, each with an optional style, and line breaks.
''' </summary>
Partial Public Class RelEParagrafo : Inherits RelElemento
  ''' <summary>
  ''' Holds the runs, line breaks and pictures in the order they were inserted, and the writers emit
  ''' them in that order.
  ''' </summary>
  Private ReadOnly m_par As New RelParti
  Friend Centrato As Boolean
  ''' <summary>
  ''' In the RTF writer, the first paragraph with SaltoPagina ends the cover, and the table of
  ''' contents goes right after it.
  ''' </summary>
  Friend SaltoPagina As Boolean
  Public Sub New(ByVal rel As RelRelazione)
    MyBase.New(rel)
  End Sub
  Friend ReadOnly Property Parti() As RelParti
    Get
      Return m_par
    End Get
  End Property
  Public Sub Inserisci(ByVal testo As String)
    m_par.Aggiungi(testo, Nothing)
  End Sub
  Public Sub Inserisci(ByVal testo As String, ByVal stile As RelStileTes)
    m_par.Aggiungi(testo, stile)
  End Sub
  ''' <summary>
  ''' Builds a fresh style that sets only the position.
  ''' </summary>
  Public Sub Inserisci(ByVal testo As String, ByVal pos As RelStileTes.RelPosTesto)
    m_par.Posizione(testo, pos)
  End Sub
  Public Sub Inserisci(ByVal testo As String, ByVal tip As RelStileTes.RelCarTipo)
    m_par.Tipo(testo, tip)
  End Sub
  Public Sub Inserisci(ByVal testo As RelTesto)
    m_par.Elenco.Add(testo)
  End Sub
  ''' <summary>
  ''' Adds the shared marker object, which the writers recognize by reference.
  ''' </summary>
  Public Sub ACapo()
    m_par.Elenco.Add(RelParti.ACapo)
  End Sub
End Class
