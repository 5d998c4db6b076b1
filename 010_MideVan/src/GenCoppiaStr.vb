''' <summary>
''' A pair of values.
''' </summary>
Public Structure GenCoppiaStr(Of T1, T2)
  Public Ele1 As T1
  Public Ele2 As T2

  Public Sub New(ByVal e1 As T1, ByVal e2 As T2)
    Ele1 = e1
    Ele2 = e2
  End Sub

  ''' <summary>Orders pairs by their second element, largest first.</summary>
  Public Class ConfrontaPerEle2Decr
    Implements IComparer(Of GenCoppiaStr(Of T1, T2))

    Public Function Compare(ByVal x As GenCoppiaStr(Of T1, T2), ByVal y As GenCoppiaStr(Of T1, T2)) As Integer Implements IComparer(Of GenCoppiaStr(Of T1, T2)).Compare
      Return Comparer(Of T2).Default.Compare(y.Ele2, x.Ele2)
    End Function
  End Class
End Structure
