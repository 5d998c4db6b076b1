'
'  Funzioni di uso generale per la geometria dello spazio
'
Public NotInheritable Class G3d

   Private Const Eps As Double = 0.000000000001

   Private Sub New()
   End Sub

   Public Shared Function DistanzaPuntoPunto(ByVal p1 As G3dPunto, ByVal p2 As G3dPunto) As Double
      Return Math.Sqrt(DistanzaPuntoPunto2(p1, p2))
   End Function

   '  Quadrato della distanza
   Public Shared Function DistanzaPuntoPunto2(ByVal p1 As G3dPunto, ByVal p2 As G3dPunto) As Double
      Return (p2 - p1).Modulo2()
   End Function

   '  Punto del segmento p1-p2 alla frazione t della sua lunghezza a partire da p1 (0.5 = punto medio)
   Public Shared Function PuntoMedio(ByVal p1 As G3dPunto, ByVal p2 As G3dPunto, Optional ByVal t As Double = 0.5) As G3dPunto
      Return p1 + (p2 - p1) * t
   End Function

   '  Distanza del punto p dal segmento a-b
   Public Shared Function DistanzaPuntoSegmento(ByVal p As G3dPunto, ByVal a As G3dPunto, ByVal b As G3dPunto) As Double
      Dim ab As G3dVettore = b - a
      Dim l2 As Double = ab.Modulo2()
      Dim t As Double = 0.0
      If l2 > 0.0 Then t = Math.Max(0.0, Math.Min(1.0, ((p - a) * ab) / l2))
      Return DistanzaPuntoPunto(p, a + ab * t)
   End Function

   '
   '  Doppio dell'area del triangolo p0 p1 p2, col segno della componente z della normale
   '  (negativo se i vertici, visti dall'alto, girano in senso orario)
   '
   Public Shared Function AreaTriangolo2(ByVal p0 As G3dPunto, ByVal p1 As G3dPunto, ByVal p2 As G3dPunto) As Double
      Dim n As G3dVettore = (p1 - p0).ProdVett(p2 - p0)
      Return If(n.w < 0.0, -n.Modulo(), n.Modulo())
   End Function

   '  Posizione di p rispetto al piano per p0 con normale vn: positiva dalla parte verso cui punta vn
   Public Shared Function PosizionePuntoPiano(ByVal p0 As G3dPunto, ByVal p As G3dPunto, ByVal vn As G3dVettore) As Double
      Return (p - p0) * vn
   End Function

   '  Proiezione ortogonale di p sul piano per p0 con normale vn; False (pr invariato) se vn e' nullo
   Public Shared Function ProiettaPuntoSuPiano(ByVal p As G3dPunto, ByVal p0 As G3dPunto, ByVal vn As G3dVettore, ByRef pr As G3dPunto) As Boolean
      Dim n2 As Double = vn.Modulo2()
      If n2 = 0.0 Then Return False
      pr = p - vn * (((p - p0) * vn) / n2)
      Return True
   End Function

   '
   '  Intersezione della retta per p con direzione v e del piano per p0 con normale vn.
   '  Restituisce 1 con il punto in pint, 0 se sono paralleli, 2 se la retta giace sul piano.
   '
   Public Shared Function IntersecaRettaPiano(ByVal p As G3dPunto, ByVal v As G3dVettore, ByVal p0 As G3dPunto, ByVal vn As G3dVettore, ByRef pint As G3dPunto) As Integer
      Dim den As Double = v * vn
      Dim num As Double = (p0 - p) * vn
      If Math.Abs(den) <= Eps * Math.Sqrt(v.Modulo2() * vn.Modulo2()) Then
         If Math.Abs(num) <= Eps * Math.Max(1.0, Math.Sqrt(vn.Modulo2())) Then Return 2
         Return 0
      End If
      pint = p + v * (num / den)
      Return 1
   End Function

   '
   '  Intersezione del segmento pa-pb con il piano per p0 con normale vn.
   '  Restituisce 1 con il punto in pint, 0 se non si incontrano, 2 se il segmento giace sul piano.
   '
   Public Shared Function IntersecaSegmentoPiano(ByVal pa As G3dPunto, ByVal pb As G3dPunto, ByVal p0 As G3dPunto, ByVal vn As G3dVettore, ByRef pint As G3dPunto) As Integer
      Dim da As Double = PosizionePuntoPiano(p0, pa, vn)
      Dim db As Double = PosizionePuntoPiano(p0, pb, vn)
      If da = 0.0 AndAlso db = 0.0 Then Return 2
      If (da > 0.0 AndAlso db > 0.0) OrElse (da < 0.0 AndAlso db < 0.0) Then Return 0
      pint = pa + (pb - pa) * (da / (da - db))
      Return 1
   End Function

   '
   '  True se p, che si suppone sul piano del triangolo p0 p1 p2, e' interno al triangolo o sul
   '  suo contorno; tol e' la tolleranza sulle coordinate baricentriche.
   '
   Public Shared Function PuntoInTriangolo(ByVal p0 As G3dPunto, ByVal p1 As G3dPunto, ByVal p2 As G3dPunto, ByVal p As G3dPunto, ByVal tol As Double) As Boolean
      Dim e1 As G3dVettore = p1 - p0
      Dim e2 As G3dVettore = p2 - p0
      Dim q As G3dVettore = p - p0
      Dim d11 As Double = e1 * e1
      Dim d12 As Double = e1 * e2
      Dim d22 As Double = e2 * e2
      Dim den As Double = d11 * d22 - d12 * d12
      If den <= 0.0 Then Return False
      Dim q1 As Double = q * e1
      Dim q2 As Double = q * e2
      Dim b1 As Double = (d22 * q1 - d12 * q2) / den
      Dim b2 As Double = (d11 * q2 - d12 * q1) / den
      Return b1 >= -tol AndAlso b2 >= -tol AndAlso b1 + b2 <= 1.0 + tol
   End Function
End Class
