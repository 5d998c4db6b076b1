''' <summary>
''' General helpers.
''' </summary>
Public NotInheritable Class Gen

  Private Sub New()
  End Sub

  ''' <summary>Swaps the values of a and b.</summary>
  Public Shared Sub Scambia(Of T)(ByRef a As T, ByRef b As T)
    Dim c As T = a
    a = b
    b = c
  End Sub

  ''' <summary>Typed choice: vt when cnd is true, else vf.</summary>
  Public Shared Function IIf(Of T)(ByVal cnd As Boolean, ByVal vt As T, ByVal vf As T) As T
    If cnd Then Return vt
    Return vf
  End Function
End Class
