''' <summary>
''' A calculation report: the ordered list of its elements, its standard styles and the options of
''' the writer. Rel.GeneraRtf writes it as an RTF document.
''' </summary>
Public Class RelRelazione
  ''' <summary>
  ''' Options of the writer: a table of contents after the cover, and a line of advertising at the
  ''' foot of every page.
  ''' </summary>
  Public Class RelOpzScrittore
    Public CreaSommario As Boolean
    Public InsPubblicita As Boolean
    Public Pubblicita As String = String.Empty
  End Class
  Private ReadOnly m_ele As New List(Of RelElemento)
  Private ReadOnly m_opz As New RelOpzScrittore
  Private m_par As New RelStilePar("Normale", "Times New Roman", 12, RelStilePar.RelAllTesto.Predefinito)
  Private m_tab As New RelStileTab("Tabella", "Times New Roman", 10, RelStileTab.RelAllTabella.Centrato)
  Private m_img As New RelStileImg("Immagine", "Times New Roman", 10, RelStileImg.RelAllImmagine.Centrato)
  Friend ReadOnly Property Elementi() As List(Of RelElemento)
    Get
      Return m_ele
    End Get
  End Property
  ''' <summary>
  ''' Appends an element at the end of the report.
  ''' </summary>
  Public Sub EleInserisci(ByVal ele As RelElemento)
    m_ele.Add(ele)
  End Sub
  Public ReadOnly Property OpzioniScrittore() As RelOpzScrittore
    Get
      Return m_opz
    End Get
  End Property
  Public Property StilePar() As RelStilePar
    Get
      Return m_par
    End Get
    Set(ByVal value As RelStilePar)
      m_par = value
    End Set
  End Property
  Public Property StileTab() As RelStileTab
    Get
      Return m_tab
    End Get
    Set(ByVal value As RelStileTab)
      m_tab = value
    End Set
  End Property
  Public Property StileImg() As RelStileImg
    Get
      Return m_img
    End Get
    Set(ByVal value As RelStileImg)
      m_img = value
    End Set
  End Property
End Class
