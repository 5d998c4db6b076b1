''' <summary>
''' A row of cells.
''' </summary>
Public Class RelRiga
  Private ReadOnly m_cel As New List(Of RelTabCella)
  Friend ReadOnly Property Celle() As List(Of RelTabCella)
    Get
      Return m_cel
    End Get
  End Property
End Class
