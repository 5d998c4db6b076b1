''' <summary>
''' A cell of a table row, appended to the row it is built on. It holds text runs, line breaks and
''' pictures, and may span several columns.
''' </summary>
Partial Public Class RelTabCella
  Private ReadOnly m_par As New RelParti
  Private m_sti As RelStileCel
  Private m_int As Integer = 1
  Public Sub New(ByVal riga As RelRiga)
    riga.Celle.Add(Me)
  End Sub
  Friend ReadOnly Property Parti() As RelParti
    Get
      Return m_par
    End Get
  End Property
  ''' <summary>
  ''' Nothing until StileCrea: the cell then has all four borders, no background, text at the top
  ''' left.
  ''' </summary>
  Public Property Stile() As RelStileCel
    Get
      Return m_sti
    End Get
    Set(ByVal value As RelStileCel)
      m_sti = value
    End Set
  End Property
  Public Sub StileCrea()
    If m_sti Is Nothing Then m_sti = New RelStileCel
  End Sub
  ''' <summary>
  ''' Number of table columns the cell spans.
  ''' </summary>
  Public Property IntervalloColonne() As Integer
    Get
      Return m_int
    End Get
    Set(ByVal value As Integer)
      m_int = value
    End Set
  End Property
  Public Sub Inserisci(ByVal testo As String)
    m_par.Aggiungi(testo, Nothing)
  End Sub
  Public Sub Inserisci(ByVal testo As String, ByVal stile As RelStileTes)
    m_par.Aggiungi(testo, stile)
  End Sub
  Public Sub Inserisci(ByVal testo As String, ByVal pos As RelStileTes.RelPosTesto)
    m_par.Posizione(testo, pos)
  End Sub
  Public Sub Inserisci(ByVal testo As String, ByVal tip As RelStileTes.RelCarTipo)
    m_par.Tipo(testo, tip)
  End Sub
  Public Sub Inserisci(ByVal testo As RelTesto)
    m_par.Elenco.Add(testo)
  End Sub
  Public Sub ACapo()
    m_par.Elenco.Add(RelParti.ACapo)
  End Sub
  ''' <summary>
  ''' Puts the picture in file nomeFile into the cell, sized by dimensione from larghezza and
  ''' altezza in cm.
  ''' </summary>
  Public Sub Immagine(ByVal nomeFile As String, ByVal formato As RelImmagine.RelImgFormato, ByVal dimensione As RelStileImm.RelDimImmagine, ByVal larghezza As Single, ByVal altezza As Single)
    m_par.Elenco.Add(New RelImmagine(nomeFile, formato, dimensione, larghezza, altezza))
  End Sub
  ''' <summary>
  ''' Puts the picture in file nomeFile into the cell, fitted inside larghezza by altezza cm.
  ''' </summary>
  Public Sub Immagine(ByVal nomeFile As String, ByVal larghezza As Single, ByVal altezza As Single)
    Immagine(nomeFile, RelImmagine.RelImgFormato.Predefinito, RelStileImm.RelDimImmagine.Predefinito, larghezza, altezza)
  End Sub
End Class
