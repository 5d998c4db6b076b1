''' <summary>
''' Buffer of elements of type T that grows as elements are added.
''' </summary>
Public Class SDaTBuffer(Of T)
  Inherits List(Of T)

  Public Sub New()
  End Sub

  ''' <summary>An empty buffer with room for n elements.</summary>
  Public Sub New(ByVal n As Integer)
    MyBase.New(Math.Max(n, 0))
  End Sub

  Public ReadOnly Property Numero() As Integer
    Get
      Return Count
    End Get
  End Property

  Public Sub Aggiungi(ByVal v As T)
    Add(v)
  End Sub

  Public Sub Svuota()
    Clear()
  End Sub
End Class
