''' <summary>
''' Vector of strings.
''' </summary>
Public Class SDaVetStringhe
  Inherits SDaTVector(Of String)

  Public Sub New()
  End Sub

  Public Sub New(ByVal n As Integer)
    MyBase.New(n)
  End Sub

  ''' <summary>Takes out the last element; an empty vector stays empty.</summary>
  Public Sub Rimuovi()
    If Count > 0 Then RemoveAt(Count - 1)
  End Sub
End Class
