''' <summary>
''' A picture of the report on a line of its own, with an optional caption below it.
''' </summary>
Public Class RelEImmagine : Inherits RelElemento
  Private ReadOnly m_img As RelImmagine
  Private ReadOnly m_did As New RelParti
  Public Sub New(ByVal nomeFile As String, ByVal formato As RelImmagine.RelImgFormato, ByVal dimensione As RelStileImm.RelDimImmagine, ByVal larghezza As Single, ByVal altezza As Single, ByVal rel As RelRelazione)
    MyBase.New(rel)
    m_img = New RelImmagine(nomeFile, formato, dimensione, larghezza, altezza)
  End Sub
  ''' <summary>
  ''' The picture is fitted inside larghezza by altezza cm.
  ''' </summary>
  Public Sub New(ByVal nomeFile As String, ByVal larghezza As Single, ByVal altezza As Single, ByVal rel As RelRelazione)
    Me.New(nomeFile, RelImmagine.RelImgFormato.Predefinito, RelStileImm.RelDimImmagine.Predefinito, larghezza, altezza, rel)
  End Sub
  Public ReadOnly Property Immagine() As RelImmagine
    Get
      Return m_img
    End Get
  End Property
  Friend ReadOnly Property Didascalia() As RelParti
    Get
      Return m_did
    End Get
  End Property
  ''' <summary>
  ''' Adds text to the caption; successive calls continue the same caption.
  ''' </summary>
  Public Sub DidInserisci(ByVal testo As String)
    m_did.Aggiungi(testo, Nothing)
  End Sub
  Public Sub DidInserisci(ByVal testo As String, ByVal stile As RelStileTes)
    m_did.Aggiungi(testo, stile)
  End Sub
End Class
