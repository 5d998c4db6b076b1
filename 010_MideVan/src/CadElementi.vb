'
'  Elementi di base del disegno: linee (segmenti, polilinee, poligoni, rette), cerchi, archi, testi,
'  caselle di testo, quote e vettori.
'

''' <summary>
''' Segmento, polilinea o poligono (chiuso e riempito con lo stile retino). Una retta e' un segmento
''' che si disegna esteso fino ai bordi della vista.
''' </summary>
<Serializable()> Public Class CadLinea
   Inherits CadElemento
   ''' <summary>
   ''' The polyline that holds every vertex. The element counts as closed only when this object is a
   ''' G2dPoligono. Linea returns this same reference, and Trasforma and PcImposta change it in
   ''' place.
   ''' </summary>
   Private m_pl As G2dPolilinea
   ''' <summary>
   ''' When True the element is drawn as an unbounded line through vertex 0 and vertex 1. HaLimiti
   ''' then reports that it has no limits.
   ''' </summary>
   Private m_ret As Boolean

   ''' <summary>
   ''' The polyline is kept as passed, not copied. Clone passes m_pl.Clone() so that a copy does not
   ''' share vertices with its source.
   ''' </summary>
   Public Sub New(ByVal pl As G2dPolilinea, Optional ByVal retta As Boolean = False)
      m_pl = pl
      m_ret = retta
   End Sub

   Public ReadOnly Property Linea As G2dPolilinea
      Get
         Return m_pl
      End Get
   End Property
   Public ReadOnly Property Chiusa As Boolean
      Get
         ' Closedness depends on the runtime type of the polyline, since the class stores no flag
         ' for it.
         Return TypeOf m_pl Is G2dPoligono
      End Get
   End Property
   Public ReadOnly Property Retta As Boolean
      Get
         Return m_ret
      End Get
   End Property
   Public Overrides ReadOnly Property Nome As String
      Get
         ' The order of these checks matters. The retta flag comes before closedness, and only an
         ' open polyline with exactly two vertices is named a segment.
         If m_ret Then Return "Retta"
         If Chiusa Then Return "Poligono"
         If m_pl.NumVertici = 2 Then Return "Segmento"
         Return "Polilinea"
      End Get
   End Property
   Public Overrides ReadOnly Property InfoStringa As String
      Get
         ' Closed shapes report the polygon area and open ones report the length. G6 prints up to
         ' six significant digits.
         If Chiusa Then Return String.Format("{0}: {1} vertici, area {2:G6}", Nome, m_pl.NumVertici, CType(m_pl, G2dPoligono).Area())
         Return String.Format("{0}: {1} vertici, lunghezza {2:G6}", Nome, m_pl.NumVertici, m_pl.Lunghezza())
      End Get
   End Property
   Public Overrides ReadOnly Property HaLimiti(ByVal fog As Boolean) As Boolean
      Get
         ' A retta is stretched to the edges of the current view when drawn, so it has no finite
         ' extent in either coordinate system.
         Return Not m_ret
      End Get
   End Property

   Public Overrides ReadOnly Property PcNum As Integer
      Get
         Return m_pl.NumVertici
      End Get
   End Property
   Public Overrides ReadOnly Property PcVal(ByVal i As Integer) As G2dPunto
      Get
         Return m_pl.Vertice(i)
      End Get
   End Property
   ''' <summary>
   ''' The index is checked against the current vertex count, and out-of-range indices are refused
   ''' with False. pdef plays no part here.
   ''' </summary>
   Public Overrides Function PcImposta(ByVal i As Integer, ByVal pc As G2dPunto, ByVal pdef As Boolean) As Boolean
      If i < 0 OrElse i >= m_pl.NumVertici Then Return False
      m_pl.Vertice(i) = pc
      Return True
   End Function
   Public Overrides ReadOnly Property PmNum As Integer
      Get
         ' A closed shape has one more side than the open polyline with the same vertices. With 4
         ' vertices that gives 4 midpoints when closed and 3 when open.
         Return If(Chiusa, m_pl.NumVertici, m_pl.NumVertici - 1)
      End Get
   End Property
   Public Overrides ReadOnly Property PmVal(ByVal i As Integer) As G2dPunto
      Get
         ' Mod wraps the closing side back to vertex 0. With 4 vertices, i = 3 gives the midpoint
         ' of vertex 3 and vertex 0. Open polylines stop at i = NumVertici - 2, so the wrap does
         ' not occur for them.
         Return G2d.PuntoMedio(m_pl.Vertice(i), m_pl.Vertice((i + 1) Mod m_pl.NumVertici), 0.5)
      End Get
   End Property
   ''' <summary>
   ''' The stored polyline is returned directly, so the base class intersection, distance and
   ''' projection work on the real vertices.
   ''' </summary>
   Protected Overrides Function Lati() As G2dPolilinea
      Return m_pl
   End Function
   Public Overrides Sub Trasforma(ByVal tr As G2dTrasf)
      m_pl.Trasforma(tr)
   End Sub
   Public Overrides Function Clone() As CadElemento
      Return CopiaBase(New CadLinea(m_pl.Clone(), m_ret))
   End Function

   Protected Overrides Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
      ' StileDa returns Nothing when no tratto style is recorded for the element or when that
      ' style is hidden.
      Dim sttr As CadStileTratto = CType(StileDa(ist, CadStile.TipologiaStile.Tratteggio), CadStileTratto)
      If m_ret Then
         '  retta: estesa ai limiti della zona visibile
         Dim tri As New G2dTrasf, tfi As New G2dTrasf
         ' The inverses take device pixels back to real coordinates. tfi first goes from device to
         ' sheet, then tri goes from sheet to real, so the calls must nest in this order.
         tr_rf.Inversa(tri) : tr_fd.Inversa(tfi)
         ' This is the visible clip rectangle of the Graphics, in device units.
         Dim vb As RectangleF = dis.Grafica.VisibleClipBounds
         ' The diagonal of the view, measured in real units. Extending the line by this length on
         ' each side of the view centre is enough for it to cross the whole view.
         Dim diag As Double = G2d.DistanzaPuntoPunto(tri.Trasforma(tfi.Trasforma(New G2dPunto(vb.Left, vb.Top))), tri.Trasforma(tfi.Trasforma(New G2dPunto(vb.Right, vb.Bottom))))
         ' The centre of the view in real coordinates. The drawn piece is centred on the point of
         ' the line nearest to it.
         Dim c As G2dPunto = tri.Trasforma(tfi.Trasforma(New G2dPunto(vb.Left + vb.Width / 2, vb.Top + vb.Height / 2)))
         Dim p0 As G2dPunto = m_pl.Vertice(0)
         Dim d As G2dVettore = m_pl.Vertice(1) - p0
         ' Coincident first and second vertices give no direction, so nothing is drawn.
         If d.Modulo = 0 Then Return
         d = d.Versore()
         ' tc is the signed distance along the unit direction from p0 to the projection of the
         ' view centre. Example: p0 = (0,0), d = (1,0), c = (5,3) gives tc = 5. With diag = 20 the
         ' ends become a = (-15,0) and b = (25,0).
         Dim tc As Double = (c.x - p0.x) * d.u + (c.y - p0.y) * d.v
         Dim a As G2dPunto = p0 + New G2dVettore(d.u * (tc - diag), d.v * (tc - diag))
         Dim b As G2dPunto = p0 + New G2dVettore(d.u * (tc + diag), d.v * (tc + diag))
         Cad.DisegnaSegmento(dis, a, b, tr_rf, tr_fd, Colore, sttr, opzd)
      ElseIf Chiusa Then
         ' Closed shapes also take the retino style for the fill. It may be Nothing, like the
         ' tratto style.
         Cad.DisegnaPoligono(dis, CType(m_pl, G2dPoligono), tr_rf, tr_fd, Colore, sttr, CType(StileDa(ist, CadStile.TipologiaStile.Retino), CadStileRetino), opzd)
      Else
         Cad.DisegnaPolilinea(dis, m_pl, tr_rf, tr_fd, Colore, sttr, opzd)
      End If
   End Sub
End Class

''' <summary>
''' Cerchio di centro e raggio dati, riempito con lo stile retino.
''' </summary>
<Serializable()> Public Class CadCerchio
   Inherits CadElemento
   ''' <summary>
   ''' Centre in real coordinates. It is the only node.
   ''' </summary>
   Private m_c As G2dPunto
   ''' <summary>
   ''' Radius in real units. Trasforma rescales it.
   ''' </summary>
   Private m_r As Double

   Public Sub New(ByVal centro As G2dPunto, ByVal raggio As Double)
      m_c = centro
      m_r = raggio
   End Sub
   Public ReadOnly Property Centro As G2dPunto
      Get
         Return m_c
      End Get
   End Property
   Public ReadOnly Property Raggio As Double
      Get
         Return m_r
      End Get
   End Property
   Public Overrides ReadOnly Property InfoStringa As String
      Get
         Return String.Format("Cerchio: centro {0}, raggio {1:G6}", m_c, m_r)
      End Get
   End Property
   Public Overrides ReadOnly Property PcNum As Integer
      Get
         Return 1
      End Get
   End Property
   Public Overrides ReadOnly Property PcVal(ByVal i As Integer) As G2dPunto
      Get
         Return m_c
      End Get
   End Property
   Public Overrides Function PcImposta(ByVal i As Integer, ByVal pc As G2dPunto, ByVal pdef As Boolean) As Boolean
      ' The node is the centre, so moving it translates the circle and leaves the radius as it is.
      m_c = pc
      Return True
   End Function
   Public Overrides Function Limiti() As G2dRett
      ' An axis-aligned square of side 2r around the centre. Example: centre (1,2) with r = 3
      ' gives (-2,-1)-(4,5).
      Return New G2dRett(m_c.x - m_r, m_c.y - m_r, m_c.x + m_r, m_c.y + m_r)
   End Function
   Protected Overrides Function Lati() As G2dPolilinea
      ' The lines used for intersections, distance and projection come from CadTela.Poligono over
      ' a full turn from 0 to 2π with a count of 72. The results are therefore approximate.
      Return New G2dPoligono(CadTela.Poligono(m_c, m_r, 0, 2 * Math.PI, 72))
   End Function
   Public Overrides Sub Trasforma(ByVal tr As G2dTrasf)
      m_c = tr.Trasforma(m_c)
      ' Moving the centre alone would not resize the circle, so the radius is multiplied by the
      ' scale factor that Cad.ScalaTr takes from the transform.
      m_r *= Cad.ScalaTr(tr)
   End Sub
   Public Overrides Function Clone() As CadElemento
      Return CopiaBase(New CadCerchio(m_c, m_r))
   End Function
   Protected Overrides Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
      Cad.DisegnaCerchio(dis, m_c, m_r, tr_rf, tr_fd, Colore, CType(StileDa(ist, CadStile.TipologiaStile.Tratteggio), CadStileTratto), CType(StileDa(ist, CadStile.TipologiaStile.Retino), CadStileRetino), opzd)
   End Sub
End Class

''' <summary>
''' Arco per tre punti: dal primo al terzo passando per il secondo.
''' </summary>
<Serializable()> Public Class CadArco
   Inherits CadElemento
   ''' <summary>
   ''' The start point, the point the arc passes through and the end point, in that order. Centre,
   ''' radius and angles are not stored; Geometria recomputes them from these points on each call.
   ''' </summary>
   Private m_p(2) As G2dPunto

   Public Sub New(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p3 As G2dPunto)
      m_p(0) = p1 : m_p(1) = p2 : m_p(2) = p3
   End Sub

   '  Centro, raggio e angoli (antiorari, da a0 ad a1) della circonferenza per i tre punti
   Public Function Geometria(ByRef c As G2dPunto, ByRef r As Double, ByRef a0 As Double, ByRef a1 As Double) As Boolean
      Dim ax = m_p(0).x, ay = m_p(0).y, bx = m_p(1).x, by = m_p(1).y, cx = m_p(2).x, cy = m_p(2).y
      ' Twice the signed area of the triangle formed by the three points. It is zero when the
      ' points are collinear or coincident.
      Dim d As Double = 2 * (ax * (by - cy) + bx * (cy - ay) + cx * (ay - by))
      ' Collinear points have no circumscribed circle. Callers then fall back to a polyline
      ' through the three points.
      If Math.Abs(d) < 1.0E-12 Then Return False
      ' The circumcentre formula. Example: (1,0), (0,1), (-1,0) give d = 4 and a numerator of 0
      ' for both ux and uy, so the centre is (0,0) and r = 1.
      Dim ux As Double = ((ax * ax + ay * ay) * (by - cy) + (bx * bx + by * by) * (cy - ay) + (cx * cx + cy * cy) * (ay - by)) / d
      Dim uy As Double = ((ax * ax + ay * ay) * (cx - bx) + (bx * bx + by * by) * (ax - cx) + (cx * cx + cy * cy) * (bx - ax)) / d
      c = New G2dPunto(ux, uy)
      r = G2d.DistanzaPuntoPunto(c, m_p(0))
      ' The polar angles of the start, middle and end points around the centre, each between -π
      ' and π.
      Dim t0 As Double = Math.Atan2(ay - uy, ax - ux), t1 As Double = Math.Atan2(by - uy, bx - ux), t2 As Double = Math.Atan2(cy - uy, cx - ux)
      ' This helper maps any angle into [0, 2π) by adding or removing whole turns.
      Dim norm = Function(a As Double) As Double
                    While a < 0 : a += 2 * Math.PI : End While
                    While a >= 2 * Math.PI : a -= 2 * Math.PI : End While
                    Return a
                 End Function
      '  verso antiorario se il punto medio sta fra il primo e il terzo girando in senso antiorario
      If norm(t1 - t0) <= norm(t2 - t0) Then
         ' Starting at the first point gives a counterclockwise sweep of norm(t2 - t0). a1 can
         ' exceed 2π; it is always greater than a0. Example: t0 = 0, t1 = π/2, t2 = π gives a0 = 0
         ' and a1 = π.
         a0 = t0 : a1 = t0 + norm(t2 - t0)
      Else
         ' The middle point lies on the other side, so the sweep runs counterclockwise from the
         ' third point to the first. Example: t0 = π, t1 = π/2, t2 = 0 gives a0 = 0 and a1 = π.
         a0 = t2 : a1 = t2 + norm(t0 - t2)
      End If
      Return True
   End Function

   Public Overrides ReadOnly Property PcNum As Integer
      Get
         Return 3
      End Get
   End Property
   Public Overrides ReadOnly Property PcVal(ByVal i As Integer) As G2dPunto
      Get
         Return m_p(i)
      End Get
   End Property
   Public Overrides Function PcImposta(ByVal i As Integer, ByVal pc As G2dPunto, ByVal pdef As Boolean) As Boolean
      If i < 0 OrElse i > 2 Then Return False
      m_p(i) = pc
      Return True
   End Function
   Protected Overrides Function Lati() As G2dPolilinea
      Dim c As G2dPunto, r, a0, a1 As Double
      ' For degenerate points the sides are the open polyline through the three points.
      If Not Geometria(c, r, a0, a1) Then Return New G2dPolilinea(m_p)
      Dim v As New List(Of G2dPunto)(CadTela.Poligono(c, r, a0, a1, 36))
      ' The point at angle a1 is appended explicitly so that the sampled list finishes at the end
      ' angle.
      v.Add(New G2dPunto(c.x + r * Math.Cos(a1), c.y + r * Math.Sin(a1)))
      Return New G2dPolilinea(v)
   End Function
   Public Overrides Function Limiti() As G2dRett
      ' The limits come from the sampled curve, so they include the bulge of the arc beyond the
      ' three points.
      Dim pl As G2dPolilinea = Lati()
      Return pl.Limiti()
   End Function
   Public Overrides Sub Trasforma(ByVal tr As G2dTrasf)
      ' Only the three points need transforming, because the circle is derived from them.
      For i = 0 To 2
         m_p(i) = tr.Trasforma(m_p(i))
      Next
   End Sub
   Public Overrides Function Clone() As CadElemento
      Return CopiaBase(New CadArco(m_p(0), m_p(1), m_p(2)))
   End Function
   Protected Overrides Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
      Dim c As G2dPunto, r, a0, a1 As Double
      Dim sttr As CadStileTratto = CType(StileDa(ist, CadStile.TipologiaStile.Tratteggio), CadStileTratto)
      If Geometria(c, r, a0, a1) Then
         Cad.DisegnaArco(dis, c, r, a0, a1, tr_rf, tr_fd, Colore, sttr, opzd)
      Else
         Cad.DisegnaPolilinea(dis, New G2dPolilinea(m_p), tr_rf, tr_fd, Colore, sttr, opzd)
      End If
   End Sub
End Class

''' <summary>
''' Testo posto in un punto con angolo (gradi) e allineamento.
''' </summary>
<Serializable()> Public Class CadTesto
   Inherits CadElemento
   ''' <summary>
   ''' These fields are Protected so that CadCasellaTesto can read the anchor, text and angle.
   ''' </summary>
   Protected m_p As G2dPunto
   Protected m_tes As String
   ''' <summary>
   ''' The angle in degrees. CadCasellaTesto.Limiti converts it with π/180.
   ''' </summary>
   Protected m_ang As Double

   Public Sub New(ByVal p As G2dPunto, ByVal testo As String, ByVal angolo As Double, ByVal all As G2d.Allineamento)
      m_p = p
      m_tes = testo
      m_ang = angolo
      Allineamento = all
   End Sub
   Public ReadOnly Property Testo As String
      Get
         Return m_tes
      End Get
   End Property
   Public Overrides ReadOnly Property InfoStringa As String
      Get
         Return "Testo: " & m_tes
      End Get
   End Property
   Public Overrides ReadOnly Property PcNum As Integer
      Get
         Return 1
      End Get
   End Property
   Public Overrides ReadOnly Property PcVal(ByVal i As Integer) As G2dPunto
      Get
         Return m_p
      End Get
   End Property
   Public Overrides Function PcImposta(ByVal i As Integer, ByVal pc As G2dPunto, ByVal pdef As Boolean) As Boolean
      m_p = pc
      Return True
   End Function
   Public Overrides Sub Trasforma(ByVal tr As G2dTrasf)
      ' Only the anchor moves. Angle and text size do not follow a rotation or scaling of the
      ' transform.
      m_p = tr.Trasforma(m_p)
   End Sub
   Public Overrides Function Clone() As CadElemento
      Return CopiaBase(New CadTesto(m_p, m_tes, m_ang, Allineamento))
   End Function
   Protected Overrides Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
      Cad.DisegnaTesto(dis, m_p, m_tes, m_ang, Allineamento, tr_rf, tr_fd, Colore, CType(StileDa(ist, CadStile.TipologiaStile.Testo), CadStileTesto), opzd)
   End Sub
End Class

''' <summary>
''' Casella di testo: rettangolo base x altezza con il vertice in basso a sinistra nel punto.
''' </summary>
<Serializable()> Public Class CadCasellaTesto
   Inherits CadTesto
   ''' <summary>
   ''' Box width and height in real units. Trasforma scales them together with the anchor.
   ''' </summary>
   Private m_bas, m_alt As Double
   Private m_adt As Cad.MCAdattamento
   Private m_mar As G2d.MarginiRett

   Public Sub New(ByVal p As G2dPunto, ByVal base As Double, ByVal altezza As Double, ByVal testo As String, ByVal angolo As Double, ByVal all As G2d.Allineamento, ByVal adt As Cad.MCAdattamento, ByVal mar As G2d.MarginiRett)
      MyBase.New(p, testo, angolo, all)
      m_bas = base : m_alt = altezza : m_adt = adt : m_mar = mar
   End Sub
   Public Overrides Function Limiti() As G2dRett
      ' The rectangle starts as G2dRett.Nullo, so the first Includi defines it.
      Dim r As G2dRett = G2dRett.Nullo
      Dim ca As Double = Math.Cos(m_ang * Math.PI / 180), sa As Double = Math.Sin(m_ang * Math.PI / 180)
      ' The box corners are rotated by m_ang degrees about m_p. Example: m_ang = 90, base 4 and
      ' height 2 give offsets (0,0), (0,4), (-2,4) and (-2,0).
      For Each q In {New G2dPunto(0, 0), New G2dPunto(m_bas, 0), New G2dPunto(m_bas, m_alt), New G2dPunto(0, m_alt)}
         r.Includi(New G2dPunto(m_p.x + q.x * ca - q.y * sa, m_p.y + q.x * sa + q.y * ca))
      Next
      Return r
   End Function
   Public Overrides Sub Trasforma(ByVal tr As G2dTrasf)
      MyBase.Trasforma(tr)
      ' The box sides use the same scale factor as CadCerchio's radius. The angle is left
      ' unchanged.
      Dim s As Double = Cad.ScalaTr(tr)
      m_bas *= s : m_alt *= s
   End Sub
   Public Overrides Function Clone() As CadElemento
      Return CopiaBase(New CadCasellaTesto(m_p, m_bas, m_alt, m_tes, m_ang, Allineamento, m_adt, m_mar))
   End Function
   Protected Overrides Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
      Cad.DisegnaCasellaTesto(dis, m_p, m_bas, m_alt, m_tes, m_ang, Allineamento, m_adt, m_mar, tr_rf, tr_fd, Colore, CType(StileDa(ist, CadStile.TipologiaStile.Testo), CadStileTesto), opzd)
   End Sub
End Class

''' <summary>
''' Quota della distanza fra due punti, con la linea di quota per un terzo punto.
''' </summary>
<Serializable()> Public Class CadQuota
   Inherits CadElemento
   ''' <summary>
   ''' All three points are passed to Cad.GeometriaQuota, Cad.LimitiQuota and Cad.DisegnaQuota. Per
   ''' the class summary, the third sets where the dimension line runs.
   ''' </summary>
   Private m_p(2) As G2dPunto
   Private m_tip As Cad.TipoQuota
   Private m_tes As String

   Public Sub New(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p3 As G2dPunto, ByVal tipo As Cad.TipoQuota, ByVal all As G2d.Allineamento, ByVal testo As String)
      m_p(0) = p1 : m_p(1) = p2 : m_p(2) = p3
      m_tip = tipo
      m_tes = testo
      Allineamento = all
   End Sub
   ''' <summary>
   ''' The value is computed on each read by Cad.GeometriaQuota from the three points and the type.
   ''' The two returned points are discarded.
   ''' </summary>
   Public ReadOnly Property Misura As Double
      Get
         Dim q1, q2 As G2dPunto, m As Double
         Cad.GeometriaQuota(m_p(0), m_p(1), m_p(2), m_tip, q1, q2, m)
         Return m
      End Get
   End Property
   Public Overrides ReadOnly Property InfoStringa As String
      Get
         Return String.Format("Quota: {0:G6}", Misura)
      End Get
   End Property
   Public Overrides ReadOnly Property PcNum As Integer
      Get
         Return 3
      End Get
   End Property
   Public Overrides ReadOnly Property PcVal(ByVal i As Integer) As G2dPunto
      Get
         Return m_p(i)
      End Get
   End Property
   Public Overrides Function PcImposta(ByVal i As Integer, ByVal pc As G2dPunto, ByVal pdef As Boolean) As Boolean
      If i < 0 OrElse i > 2 Then Return False
      m_p(i) = pc
      Return True
   End Function
   Public Overrides Function Limiti(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal ist As CadInsStili) As G2dRett
      ' The sheet limits come from Cad.LimitiQuota, which takes the drawer and the quota style, in
      ' place of the base class's node-only limits.
      Return Cad.LimitiQuota(dis, m_p(0), m_p(1), m_p(2), m_tip, Allineamento, m_tes, tr_rf, CType(StileDa(ist, CadStile.TipologiaStile.Quota), CadStileQuota))
   End Function
   Public Overrides Sub Trasforma(ByVal tr As G2dTrasf)
      For i = 0 To 2
         m_p(i) = tr.Trasforma(m_p(i))
      Next
   End Sub
   Public Overrides Function Clone() As CadElemento
      Return CopiaBase(New CadQuota(m_p(0), m_p(1), m_p(2), m_tip, Allineamento, m_tes))
   End Function
   Protected Overrides Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
      Cad.DisegnaQuota(dis, m_p(0), m_p(1), m_p(2), m_tes, m_tip, Allineamento, tr_rf, tr_fd, Colore, CType(StileDa(ist, CadStile.TipologiaStile.Quota), CadStileQuota), opzd)
   End Sub
End Class

''' <summary>
''' Vettore applicato in un punto (coda se inCoda, altrimenti punta), con un testo.
''' </summary>
<Serializable()> Public Class CadVettore
   Inherits CadElemento
   ''' <summary>
   ''' Application point. Per the class summary it is the tail when m_coda is True and otherwise the
   ''' tip.
   ''' </summary>
   Private m_p As G2dPunto
   ''' <summary>
   ''' The vector itself. Its modulus sets the shaft length in Limiti, and it is transformed along
   ''' with the point.
   ''' </summary>
   Private m_v As G2dVettore
   Private m_coda As Boolean
   Private m_tes As String

   Public Sub New(ByVal p As G2dPunto, ByVal v As G2dVettore, ByVal inCoda As Boolean, ByVal testo As String, ByVal all As G2d.Allineamento)
      m_p = p : m_v = v : m_coda = inCoda : m_tes = testo
      Allineamento = all
   End Sub
   Public Overrides ReadOnly Property PcNum As Integer
      Get
         Return 1
      End Get
   End Property
   Public Overrides ReadOnly Property PcVal(ByVal i As Integer) As G2dPunto
      Get
         Return m_p
      End Get
   End Property
   Public Overrides Function PcImposta(ByVal i As Integer, ByVal pc As G2dPunto, ByVal pdef As Boolean) As Boolean
      m_p = pc
      Return True
   End Function
   Public Overrides Sub Trasforma(ByVal tr As G2dTrasf)
      m_p = tr.Trasforma(m_p)
      ' The vector goes through the same transform as the point, so its direction and length stay
      ' consistent with it.
      m_v = tr.Trasforma(m_v)
   End Sub
   '  Limiti sul foglio: il punto d'applicazione e l'altro estremo dell'asta
   Public Overrides Function Limiti(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal ist As CadInsStili) As G2dRett
      ' The base limits are the application point, brought to the sheet.
      Dim r As G2dRett = MyBase.Limiti(dis, tr_rf, ist)
      Dim st As CadStileVettore = CType(StileDa(ist, CadStile.TipologiaStile.Vettore), CadStileVettore)
      ' With no visible vector style or a null vector, only the point counts.
      If st Is Nothing OrElse m_v.Modulo = 0 Then Return r
      ' Shaft length is the modulus times ScalaAstaDaModulo, then clamped where the style enables
      ' it. Example: modulus 10 and scale 2 give 20; an enabled maximum of 15 brings it to 15.
      Dim la As Double = m_v.Modulo * st.ScalaAstaDaModulo
      If st.UsaLunghezzaMinAsta Then la = Math.Max(la, st.LunghezzaMinAsta)
      If st.UsaLunghezzaMaxAsta Then la = Math.Min(la, st.LunghezzaMaxAsta)
      ' Cad.Px converts the length with tr_rf and an identity transform from sheet to device, so
      ' la ends up in the units of the sheet limits.
      la = Cad.Px(st, la, tr_rf, New G2dTrasf, Nothing)
      ' The direction is taken on the sheet and reduced to unit length, so the length applied is
      ' la.
      Dim d As G2dVettore = tr_rf.Trasforma(m_v).Versore()
      Dim pf As G2dPunto = tr_rf.Trasforma(m_p)
      ' When the point is the tail, the other end lies ahead along the direction; otherwise it
      ' lies behind.
      r.Includi(If(m_coda, pf + New G2dVettore(d.u * la, d.v * la), pf - New G2dVettore(d.u * la, d.v * la)))
      Return r
   End Function
   Public Overrides Function Clone() As CadElemento
      Return CopiaBase(New CadVettore(m_p, m_v, m_coda, m_tes, Allineamento))
   End Function
   Protected Overrides Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
      Cad.DisegnaVettore(dis, m_p, m_v, m_coda, m_tes, Allineamento, tr_rf, tr_fd, Colore, CType(StileDa(ist, CadStile.TipologiaStile.Vettore), CadStileVettore), opzd)
   End Sub
End Class
