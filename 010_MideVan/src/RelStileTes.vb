Imports System.Drawing

''' <summary>
''' Text style of a piece of report text: weight, slant, colour, size in points, position on the
''' line and character set. A property left at its default takes the value of the surrounding
''' standard style.
''' </summary>
Public Class RelStileTes
  ''' <summary>
  ''' Position of the text on the line. The several names of each position are the ones the
  ''' report chapters use.
  ''' </summary>
  Public Enum RelPosTesto
    Normale = 0
    Apice = 1
    ApiceNumero = Apice
    ApiceSub = Apice
    InSopra = Apice
    Pedice = 2
    PedeSimbolo = Pedice
    Indice_I = Pedice
    Sottosesso = Pedice
    Intermedio = Pedice
  End Enum
  ''' <summary>
  ''' Character set: Latin letters typed in a Greek type are written as the Greek letters at the
  ''' same keys (m gives mu, s gives sigma, g gives gamma, j gives phi).
  ''' </summary>
  Public Enum RelCarTipo
    Normale = 0
    Corsiva = 1
    Greco = 2
    Lettera_Greca = Greco
    GreciaFlex = Greco
    Pedice = 3
  End Enum
  Private m_gra As Boolean
  Private m_cor As Boolean
  Private m_col As Color = Color.Empty
  Private m_alt As Single
  Private m_pos As RelPosTesto
  Private m_tip As RelCarTipo
  Public Sub New()
  End Sub
  Public Sub New(ByVal grassetto As Boolean, ByVal corsivo As Boolean)
    m_gra = grassetto
    m_cor = corsivo
  End Sub
  Public Sub New(ByVal colore As Color)
    m_col = colore
  End Sub
  Public Property Grassetto() As Boolean
    Get
      Return m_gra
    End Get
    Set(ByVal value As Boolean)
      m_gra = value
    End Set
  End Property
  Public Property Corsivo() As Boolean
    Get
      Return m_cor
    End Get
    Set(ByVal value As Boolean)
      m_cor = value
    End Set
  End Property
  ''' <summary>
  ''' Color.Empty keeps the colour of the standard style.
  ''' </summary>
  Public Property CarColore() As Color
    Get
      Return m_col
    End Get
    Set(ByVal value As Color)
      m_col = value
    End Set
  End Property
  ''' <summary>
  ''' Character height in points; 0 keeps the size of the standard style.
  ''' </summary>
  Public Property CarAltezza() As Single
    Get
      Return m_alt
    End Get
    Set(ByVal value As Single)
      m_alt = value
    End Set
  End Property
  Public Property Posizione() As RelPosTesto
    Get
      Return m_pos
    End Get
    Set(ByVal value As RelPosTesto)
      m_pos = value
    End Set
  End Property
  Public Property Tipo() As RelCarTipo
    Get
      Return m_tip
    End Get
    Set(ByVal value As RelCarTipo)
      m_tip = value
    End Set
  End Property
End Class
