''' <summary>
''' A table of the report; its rows are RelTabRiga built on it.
''' </summary>
Public Class RelETabella : Inherits RelElemento
  Private ReadOnly m_rig As New List(Of RelRiga)
  Public Sub New()
    MyBase.New(Nothing)
  End Sub
  Public Sub New(ByVal rel As RelRelazione)
    MyBase.New(rel)
  End Sub
  Friend ReadOnly Property Righe() As List(Of RelRiga)
    Get
      Return m_rig
    End Get
  End Property
  Public ReadOnly Property NumeroRighe() As Integer
    Get
      Return m_rig.Count
    End Get
  End Property
End Class
