''' <summary>
''' Standard style of the paragraphs.
''' </summary>
Public Class RelStilePar : Inherits RelStileStandard
  ''' <summary>
  ''' Layout flags of the paragraphs, combined with Or. The written document sets paragraphs flush
  ''' left whatever the flags.
  ''' </summary>
  <Flags()> Public Enum RelAllTesto
    Predefinito = 0
    Nessuno = 0
    TuttoParMarChiPrima = 1
    IntSpezza = 2
    NumIndent = 4
    NumMargini = 8
  End Enum
  Private ReadOnly m_all As RelAllTesto
  Public Sub New(ByVal nome As String, ByVal carNome As String, ByVal carAltezza As Integer, ByVal allineamento As RelAllTesto)
    MyBase.New(nome, carNome, carAltezza)
    m_all = allineamento
  End Sub
  Public ReadOnly Property Allineamento() As RelAllTesto
    Get
      Return m_all
    End Get
  End Property
End Class
