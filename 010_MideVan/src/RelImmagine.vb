''' <summary>
''' A picture read from a file. The report embeds PNG and JPEG files as they are and any other
''' picture System.Drawing can read as PNG, whatever format the caller names.
''' </summary>
Public Class RelImmagine
  Public Enum RelImgFormato
    Predefinito = 0
    Max = 0
    Jpg = 1
    Jpeg = Jpg
    fmBmp = 2
    Emf = 3
    Metafile = Emf
    Svg = 4
  End Enum
  Private ReadOnly m_nf As String
  Private ReadOnly m_for As RelImgFormato
  Private ReadOnly m_sti As RelStileImm
  Public Sub New(ByVal nomeFile As String, ByVal formato As RelImgFormato, ByVal dimensione As RelStileImm.RelDimImmagine, ByVal larghezza As Single, ByVal altezza As Single)
    m_nf = nomeFile
    m_for = formato
    m_sti = New RelStileImm(dimensione, larghezza, altezza)
  End Sub
  Public ReadOnly Property NomeFile() As String
    Get
      Return m_nf
    End Get
  End Property
  Public ReadOnly Property Formato() As RelImgFormato
    Get
      Return m_for
    End Get
  End Property
  Public ReadOnly Property Stile() As RelStileImm
    Get
      Return m_sti
    End Get
  End Property
End Class
