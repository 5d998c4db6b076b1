''' <summary>
''' Vector of whole numbers.
''' </summary>
Public Class SdaVetInteri
  Inherits SDaTVector(Of Integer)

  Public Sub New()
  End Sub

  Public Sub New(ByVal n As Integer)
    MyBase.New(n)
  End Sub

  ''' <summary>Sorts the elements in ascending order.</summary>
  Public Sub OrdCrescente()
    Sort()
  End Sub
End Class
