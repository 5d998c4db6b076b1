'
'  Segmento del piano dal punto P1 al punto P2
'
<Serializable()> Public Class G2dSegmento
   Implements IG2dLinea

   Public P1 As G2dPunto
   Public P2 As G2dPunto

   Public Sub New()
   End Sub

   Public Sub New(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto)
      Me.P1 = p1
      Me.P2 = p2
   End Sub

   Public Function Lunghezza() As Double
      Return G2d.DistanzaPuntoPunto(P1, P2)
   End Function
End Class
