''' <summary>
''' Standard style of the tables.
''' </summary>
Public Class RelStileTab : Inherits RelStileStandard
  ''' <summary>
  ''' Placement of the tables on the page.
  ''' </summary>
  Public Enum RelAllTabella
    Sinistra = 0
    Centrato = 1
    Centro_Centro = Centrato
    TuttoRigHaindTex = Centrato
  End Enum
  Private ReadOnly m_all As RelAllTabella
  Public Sub New(ByVal nome As String, ByVal carNome As String, ByVal carAltezza As Integer, ByVal allineamento As RelAllTabella)
    MyBase.New(nome, carNome, carAltezza)
    m_all = allineamento
  End Sub
  Public ReadOnly Property Allineamento() As RelAllTabella
    Get
      Return m_all
    End Get
  End Property
End Class
