''' <summary>
''' A heading of the report; level 1 is a chapter, 2 a section and so on.
''' </summary>
Public Class RelETitolo : Inherits RelElemento
  Private ReadOnly m_tes As String
  Private ReadOnly m_liv As Integer
  Public Sub New(ByVal testo As String, ByVal livello As Integer, ByVal rel As RelRelazione)
    MyBase.New(rel)
    m_tes = testo
    m_liv = livello
  End Sub
  Public ReadOnly Property Testo() As String
    Get
      Return m_tes
    End Get
  End Property
  Public ReadOnly Property Livello() As Integer
    Get
      Return m_liv
    End Get
  End Property
End Class
