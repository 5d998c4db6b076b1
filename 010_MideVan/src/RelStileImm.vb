''' <summary>
''' Size of a picture in the report, from a width and a height in cm.
''' </summary>
Public Class RelStileImm
  ''' <summary>
  ''' Predefinito and its other names fit the picture inside width by height, keeping its
  ''' proportions; ScalaSuLarghezza gives it the width and the height that goes with it;
  ''' DimensAssoluta gives it exactly width by height.
  ''' </summary>
  Public Enum RelDimImmagine
    Predefinito = 0
    Adattabile = 0
    Schema = 0
    dmMedia = 0
    AltezzaFissata = 0
    ScalaSuLarghezza = 1
    CmlLarghezza = 1
    FixativoBase = 1
    DimensAssoluta = 2
    CM = 2
  End Enum
  Private m_dim As RelDimImmagine
  Private m_lar As Single
  Private m_alt As Single
  Public Sub New(ByVal dimensione As RelDimImmagine, ByVal larghezza As Single, ByVal altezza As Single)
    m_dim = dimensione
    m_lar = larghezza
    m_alt = altezza
  End Sub
  Public ReadOnly Property Dimensione() As RelDimImmagine
    Get
      Return m_dim
    End Get
  End Property
  ''' <summary>
  ''' Width in cm.
  ''' </summary>
  Public ReadOnly Property Larghezza() As Single
    Get
      Return m_lar
    End Get
  End Property
  ''' <summary>
  ''' Height in cm.
  ''' </summary>
  Public ReadOnly Property Altezza() As Single
    Get
      Return m_alt
    End Get
  End Property
End Class
