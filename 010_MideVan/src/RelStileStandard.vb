''' <summary>
''' A named standard style of the report: the font and the character height in points that the
''' text of its kind takes where its own style says nothing. The name goes into the style sheet of
''' the written document.
''' </summary>
Public MustInherit Class RelStileStandard
  Private ReadOnly m_nom As String
  Private ReadOnly m_car As String
  Private ReadOnly m_alt As Integer
  Protected Sub New(ByVal nome As String, ByVal carNome As String, ByVal carAltezza As Integer)
    m_nom = nome
    m_car = carNome
    m_alt = carAltezza
  End Sub
  Public ReadOnly Property Nome() As String
    Get
      Return m_nom
    End Get
  End Property
  Public ReadOnly Property CarNome() As String
    Get
      Return m_car
    End Get
  End Property
  Public ReadOnly Property CarAltezza() As Integer
    Get
      Return m_alt
    End Get
  End Property
End Class
