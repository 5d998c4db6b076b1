'
'  Poligono del piano: polilinea chiusa dal lato che unisce l'ultimo vertice al primo
'  (il primo vertice non va ripetuto in fondo)
'
<Serializable()> Public Class G2dPoligono
   Inherits G2dPolilinea

   Public Sub New()
   End Sub

   Public Sub New(ByVal n As Integer)
      MyBase.New(n)
   End Sub

   Public Sub New(ByVal pts As IEnumerable(Of G2dPunto))
      MyBase.New(pts)
   End Sub

   Protected Overrides ReadOnly Property Chiusa As Boolean
      Get
         Return True
      End Get
   End Property

   Public Shadows Function Clone() As G2dPoligono
      Return CType(MyBase.Clone(), G2dPoligono)
   End Function

   '  Area con segno: positiva se i vertici girano in senso antiorario
   Public Function AreaConSegno() As Double
      Dim a As Double = 0.0
      Dim n As Integer = m_v.Count
      For i As Integer = 0 To n - 1
         Dim p0 As G2dPunto = m_v(i)
         Dim p1 As G2dPunto = m_v((i + 1) Mod n)
         a += p0.x * p1.y - p1.x * p0.y
      Next
      Return 0.5 * a
   End Function

   '  Area (sempre positiva, qualunque sia il verso dei vertici)
   Public Function Area() As Double
      Return Math.Abs(AreaConSegno())
   End Function

   '  True se i vertici girano in senso antiorario; impostandolo si inverte l'ordine se serve
   Public Property Antiorario As Boolean
      Get
         Return AreaConSegno() > 0.0
      End Get
      Set(ByVal value As Boolean)
         If m_v.Count > 2 AndAlso value <> Antiorario Then m_v.Reverse()
      End Set
   End Property

   '  Baricentro dell'area (media dei vertici se l'area e' nulla)
   Public Function Baricentro() As G2dPunto
      Dim n As Integer = m_v.Count
      If n = 0 Then Return G2dPunto.Zero
      Dim a As Double = AreaConSegno()
      Dim sx As Double = 0.0
      Dim sy As Double = 0.0
      If a = 0.0 Then
         For Each p As G2dPunto In m_v
            sx += p.x
            sy += p.y
         Next
         Return New G2dPunto(sx / n, sy / n)
      End If
      '  coordinate riferite al primo vertice per limitare gli errori di arrotondamento
      Dim o As G2dPunto = m_v(0)
      For i As Integer = 0 To n - 1
         Dim p0 As G2dPunto = m_v(i)
         Dim p1 As G2dPunto = m_v((i + 1) Mod n)
         Dim x0 As Double = p0.x - o.x, y0 As Double = p0.y - o.y
         Dim x1 As Double = p1.x - o.x, y1 As Double = p1.y - o.y
         Dim c As Double = x0 * y1 - x1 * y0
         sx += (x0 + x1) * c
         sy += (y0 + y1) * c
      Next
      Return New G2dPunto(o.x + sx / (6.0 * a), o.y + sy / (6.0 * a))
   End Function

   '  True se p e' interno al poligono o sul suo contorno
   Public Function Contiene(ByVal p As G2dPunto) As Boolean
      Dim n As Integer = m_v.Count
      If n = 0 Then Return False
      Dim dentro As Boolean = False
      Dim pp As G2dPunto
      For i As Integer = 0 To n - 1
         Dim p0 As G2dPunto = m_v(i)
         Dim p1 As G2dPunto = m_v((i + 1) Mod n)
         If DistanzaSegmento(p, p0, p1, pp) <= 0.000000001 Then Return True
         If (p0.y > p.y) <> (p1.y > p.y) Then
            Dim xi As Double = p0.x + (p.y - p0.y) * (p1.x - p0.x) / (p1.y - p0.y)
            If p.x < xi Then dentro = Not dentro
         End If
      Next
      Return dentro
   End Function

   '  Larghezza del rettangolo che contiene il poligono
   Public Function Larghezza() As Double
      Return Limiti().Base
   End Function

   '
   '  Poligono con i lati spostati parallelamente di d, verso la sinistra del verso di percorrenza
   '  se sinistra e' True, verso la destra altrimenti (per un poligono antiorario la sinistra e'
   '  l'interno). Ogni vertice nuovo e' l'incontro dei due lati spostati che vi concorrono.
   '
   Public Function Trasportato(ByVal d As Double, ByVal sinistra As Boolean) As G2dPoligono
      Dim n As Integer = m_v.Count
      Dim r As New G2dPoligono()
      If n < 2 Then
         r.m_v.AddRange(m_v)
         Return r
      End If
      Dim s As Double = If(sinistra, d, -d)
      '  normali a sinistra dei lati
      Dim nl(n - 1) As G2dVettore
      For i As Integer = 0 To n - 1
         nl(i) = (m_v((i + 1) Mod n) - m_v(i)).Versore().Ruotato90a() * s
      Next
      For i As Integer = 0 To n - 1
         Dim ip As Integer = (i + n - 1) Mod n
         Dim pa As G2dPunto = m_v(ip) + nl(ip)
         Dim pb As G2dPunto = m_v(i) + nl(i)
         Dim pint As G2dPunto
         If G2d.IntersecaRette(pa, m_v(i) - m_v(ip), pb, m_v((i + 1) Mod n) - m_v(i), pint) Then
            r.m_v.Add(pint)
         Else
            r.m_v.Add(pb)
         End If
      Next
      Return r
   End Function
End Class
