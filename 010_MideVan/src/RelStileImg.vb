''' <summary>
''' Standard style of the pictures on a line of their own and of their captions.
''' </summary>
Public Class RelStileImg : Inherits RelStileStandard
  ''' <summary>
  ''' Placement of the pictures and their captions on the page.
  ''' </summary>
  Public Enum RelAllImmagine
    Sinistra = 0
    Centrato = 1
    Centro = Centrato
    TuttoImmDidascalia = Centrato
  End Enum
  Private ReadOnly m_all As RelAllImmagine
  Public Sub New(ByVal nome As String, ByVal carNome As String, ByVal carAltezza As Integer, ByVal allineamento As RelAllImmagine)
    MyBase.New(nome, carNome, carAltezza)
    m_all = allineamento
  End Sub
  Public ReadOnly Property Allineamento() As RelAllImmagine
    Get
      Return m_all
    End Get
  End Property
End Class
