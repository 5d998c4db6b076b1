''' <summary>
''' Vector of real numbers.
''' </summary>
Public Class SDaVetDouble
  Inherits SDaTVector(Of Double)

  Public Sub New()
  End Sub

  Public Sub New(ByVal n As Integer)
    MyBase.New(n)
  End Sub
End Class
