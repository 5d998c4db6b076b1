Imports System.Drawing.Drawing2D

'
'  Funzioni di disegno di Cad. I punti sono reali; tr_rf porta dal reale al foglio (mm), tr_fd dal
'  foglio al dispositivo (pixel). Le dimensioni degli stili si leggono secondo DimensioniStile.
'
Partial Public NotInheritable Class Cad

   '  Registratore attivo durante l'esportazione (le primitive tracciate vi sono annotate)
   <ThreadStatic()> Friend Shared Registratore As CadRegistratore

   '  Fattore di scala di una trasformazione (lunghezza trasformata di un segmento unitario)
   Friend Shared Function ScalaTr(ByVal tr As G2dTrasf) As Double
      ' Maps the unit x vector and returns its length, so only the scale along x is measured; a
      ' transform that scales by 2 returns 2.
      Return tr.Trasforma(New G2dVettore(1, 0)).Modulo
   End Function

   '  Dimensione v dello stile st, in pixel
   Friend Shared Function Px(ByVal st As CadStile, ByVal v As Double, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal opzd As OpzDisegno) As Single
      ' sfd is pixels per sheet millimetre, taken from the sheet-to-device transform.
      Dim sfd As Double = ScalaTr(tr_fd)
      ' A missing style is read as Riferimento.
      Dim ds As DimensioniStile = If(st Is Nothing, DimensioniStile.Riferimento, st.DimensioniStile)
      ' Examples at 4 px per mm: Riferimento v = 2 gives 8 px, and Assolute v = 2 real units at
      ' 0.5 mm per unit gives 4 px. PercentualeVista v = 5 of a 100 mm view gives 5 mm, which is
      ' 20 px. Grafica returns v unchanged, and without options the view counts as 100 mm.
      Select Case ds
         Case DimensioniStile.Assolute : Return CSng(v * ScalaTr(tr_rf) * sfd)
         Case DimensioniStile.PercentualeVista : Return CSng(v / 100.0 * If(opzd Is Nothing, 100.0, opzd.DimensioneVista) * sfd)
         Case DimensioniStile.Grafica : Return CSng(v)
         Case Else : Return CSng(v * sfd)
      End Select
   End Function

   Private Shared Function Penna(ByVal dt As CadDatiTratto, ByVal uda As Boolean, ByVal dar As CadDatiTinta, ByVal st As CadStile, ByVal colore As Color, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal opzd As OpzDisegno) As Pen
      ' sc is pixels per style unit, the scale handed to CadDatiTratto.Penna. When uda is set and
      ' the fill is not Nessuno, the pen takes the fill's representative colour instead of colore;
      ' with no stroke data it is a 1-pixel pen.
      Dim sc As Single = Px(st, 1.0, tr_rf, tr_fd, opzd)
      Dim c As Color = If(uda AndAlso dar.Tipo <> CadDatiTinta.TipoRetino.Nessuno, dar.ColoreMedio(), colore)
      If dt Is Nothing Then Return New Pen(c, 1)
      Return dt.Penna(c, sc)
   End Function
   Private Shared Function PennaTratto(ByVal sttr As CadStileTratto, ByVal colore As Color, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal opzd As OpzDisegno) As Pen
      ' With no line style, the result is a 1-pixel pen in the given colour.
      If sttr Is Nothing Then Return New Pen(colore, 1)
      Return Penna(sttr.Tratto, sttr.UsaRiempimento, sttr.Riempimento, sttr, colore, tr_rf, tr_fd, opzd)
   End Function
   Private Shared Function Limiti(ByVal pts() As PointF) As RectangleF
      ' Returns the bounding rectangle of the pixel points, used as a brush area. The array must
      ' not be empty, because Min and Max throw on empty sequences.
      Dim x0 = pts.Min(Function(q) q.X), x1 = pts.Max(Function(q) q.X)
      Dim y0 = pts.Min(Function(q) q.Y), y1 = pts.Max(Function(q) q.Y)
      Return RectangleF.FromLTRB(x0, y0, x1, y1)
   End Function

   '
   '  Linee, aree, cerchi, archi
   '
   Public Shared Sub DisegnaSegmento(ByVal dis As WGdiDisegnatore, ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal colore As Color, ByVal sttr As CadStileTratto, ByVal opzd As OpzDisegno)
      ' The pen is disposed as soon as the segment is drawn; its colour is also passed to the
      ' canvas.
      Dim t As New CadTela(dis, tr_rf, tr_fd)
      Using pn As Pen = PennaTratto(sttr, colore, tr_rf, tr_fd, opzd)
         t.Linee({t.P(p1), t.P(p2)}, False, pn, pn.Color)
      End Using
   End Sub

   Public Shared Sub DisegnaPolilinea(ByVal dis As WGdiDisegnatore, ByVal pl As G2dPolilinea, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal colore As Color, ByVal sttr As CadStileTratto, ByVal opzd As OpzDisegno)
      ' Fewer than two vertices draws nothing; a G2dPoligono is drawn closed.
      If pl Is Nothing OrElse pl.NumVertici < 2 Then Return
      Dim t As New CadTela(dis, tr_rf, tr_fd)
      Dim pts(pl.NumVertici - 1) As PointF
      For i = 0 To pts.Length - 1
         pts(i) = t.P(pl.Vertice(i))
      Next
      Using pn As Pen = PennaTratto(sttr, colore, tr_rf, tr_fd, opzd)
         t.Linee(pts, TypeOf pl Is G2dPoligono, pn, pn.Color)
      End Using
   End Sub

   Public Shared Sub DisegnaPoligono(ByVal dis As WGdiDisegnatore, ByVal pg As G2dPoligono, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal colore As Color, ByVal sttr As CadStileTratto, ByVal stre As CadStileRetino, ByVal opzd As OpzDisegno)
      If pg Is Nothing OrElse pg.NumVertici < 2 Then Return
      Dim t As New CadTela(dis, tr_rf, tr_fd)
      Dim pts(pg.NumVertici - 1) As PointF
      For i = 0 To pts.Length - 1
         pts(i) = t.P(pg.Vertice(i))
      Next
      ' A fill needs filling enabled, at least three points and, during export, a recorder that
      ' accepts hatches. It is drawn before the outline so the outline lies on top.
      If stre IsNot Nothing AndAlso stre.UsaRiempimento AndAlso pts.Length >= 3 AndAlso (Registratore Is Nothing OrElse Registratore.Retini) Then
         ' The brush spans the polygon's pixel bounds, so a gradient covers the whole shape.
         Using br As Brush = stre.Riempimento.Pennello(Limiti(pts), Px(stre, 1.0, tr_rf, tr_fd, opzd))
            t.Riempi(pts, br, stre.Riempimento.ColoreMedio())
         End Using
      End If
      ' An outline is drawn when a line style is given, or when there is no fill style either
      ' (then as a 1-pixel line in colore); a fill style alone gives no outline.
      If sttr IsNot Nothing OrElse stre Is Nothing Then
         Using pn As Pen = PennaTratto(sttr, colore, tr_rf, tr_fd, opzd)
            t.Linee(pts, True, pn, pn.Color)
         End Using
      End If
   End Sub

   Public Shared Sub DisegnaCerchio(ByVal dis As WGdiDisegnatore, ByVal c As G2dPunto, ByVal r As Double, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal colore As Color, ByVal sttr As CadStileTratto, ByVal stre As CadStileRetino, ByVal opzd As OpzDisegno)
      Dim t As New CadTela(dis, tr_rf, tr_fd)
      Dim pc As PointF = t.P(c)
      ' The radius is converted with the canvas's pixels-per-real-unit factor.
      Dim rp As Single = CSng(r * t.PxReale)
      Dim br As Brush = Nothing
      ' The fill brush spans the circle's bounding square. It stays Nothing without a fill or when
      ' the recorder refuses hatches, and is disposed after drawing.
      If stre IsNot Nothing AndAlso stre.UsaRiempimento AndAlso (Registratore Is Nothing OrElse Registratore.Retini) Then br = stre.Riempimento.Pennello(New RectangleF(pc.X - rp, pc.Y - rp, 2 * rp, 2 * rp), Px(stre, 1.0, tr_rf, tr_fd, opzd))
      Using pn As Pen = PennaTratto(sttr, colore, tr_rf, tr_fd, opzd)
         ' The fill colour passed to the canvas is colore when there is no fill style, otherwise
         ' the fill's representative colour.
         t.Cerchio(pc, rp, pn, br, pn.Color, If(stre Is Nothing, colore, stre.Riempimento.ColoreMedio()))
      End Using
      If br IsNot Nothing Then br.Dispose()
   End Sub

   '  Arco di centro c e raggio r da a0 ad a1 (radianti, antiorari)
   Public Shared Sub DisegnaArco(ByVal dis As WGdiDisegnatore, ByVal c As G2dPunto, ByVal r As Double, ByVal a0 As Double, ByVal a1 As Double, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal colore As Color, ByVal sttr As CadStileTratto, ByVal opzd As OpzDisegno)
      Dim t As New CadTela(dis, tr_rf, tr_fd)
      Using pn As Pen = PennaTratto(sttr, colore, tr_rf, tr_fd, opzd)
         ' The angles pass through unchanged in radians; only the centre and radius are converted.
         t.Arco(t.P(c), CSng(r * t.PxReale), a0, a1, pn, pn.Color)
      End Using
   End Sub

   '
   '  Testi
   '
   Private Shared Function PennelloTesto(ByVal uso As Boolean, ByVal dr As CadDatiTinta, ByVal colore As Color, ByVal rt As RectangleF, ByVal sc As Single) As Brush
      ' A fill that yields no brush (type Nessuno) falls back to a solid brush in colore, so text
      ' is always drawn.
      If uso Then
         Dim b As Brush = dr.Pennello(rt, sc)
         If b IsNot Nothing Then Return b
      End If
      Return New SolidBrush(colore)
   End Function

   Public Shared Sub DisegnaTesto(ByVal dis As WGdiDisegnatore, ByVal p As G2dPunto, ByVal testo As String, ByVal angolo As Double, ByVal all As G2d.Allineamento, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal colore As Color, ByVal stte As CadStileTesto, ByVal opzd As OpzDisegno)
      ' Empty text draws nothing, and a missing style is replaced by a default CadStileTesto.
      If String.IsNullOrEmpty(testo) Then Return
      If stte Is Nothing Then stte = New CadStileTesto
      Dim t As New CadTela(dis, tr_rf, tr_fd)
      Dim sc As Single = Px(stte, 1.0, tr_rf, tr_fd, opzd)
      Using fnt As Font = stte.Testo.Carattere(sc)
         Dim pa As PointF = t.P(p)
         ' This is the rectangle of the unrotated text at its anchor; it only lays out the text,
         ' background brushes.
         Dim rt As New RectangleF(pa, dis.Grafica.MeasureString(testo, fnt))
         Using br As Brush = PennelloTesto(stte.UsaRiempimentoTesto, stte.RiempimentoTesto, colore, rt, sc),
               bs As Brush = If(stte.UsaSfondo, stte.RiempimentoSfondo.Pennello(rt, sc), Nothing),
               pb As Pen = If(stte.UsaBordo, Penna(stte.TrattoBordo, True, stte.RiempimentoBordo, stte, colore, tr_rf, tr_fd, opzd), Nothing)
            t.Testo(testo, fnt, br, pa, all, angolo, colore, bs, pb, SizeF.Empty)
         End Using
      End Using
   End Sub

   '
   '  Casella di testo: rettangolo di base e altezza (reali) con il vertice in basso a sinistra in p,
   '  ruotato di angolo gradi attorno a p; il testo e' allineato nella casella secondo all, entro i
   '  margini (reali), e adattato secondo adt.
   '
   Public Shared Sub DisegnaCasellaTesto(ByVal dis As WGdiDisegnatore, ByVal p As G2dPunto, ByVal base As Double, ByVal altezza As Double, ByVal testo As String, ByVal angolo As Double, ByVal all As G2d.Allineamento, ByVal adt As MCAdattamento, ByVal mar As G2d.MarginiRett,
                                         ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal colore As Color, ByVal stte As CadStileTesto, ByVal opzd As OpzDisegno)
      ' Unlike DisegnaTesto, empty text still draws the box's background and border.
      If stte Is Nothing Then stte = New CadStileTesto
      Dim t As New CadTela(dis, tr_rf, tr_fd)
      Dim sc As Single = Px(stte, 1.0, tr_rf, tr_fd, opzd)
      Dim k As Double = t.PxReale
      Dim bw As Single = CSng(base * k), bh As Single = CSng(altezza * k)
      Dim pa As PointF = t.P(p)
      '  rettangolo della casella nel riferimento ruotato con origine in p (y verso il basso)
      Dim rc As New RectangleF(0, -bh, bw, bh)
      ' The inner rectangle is the box shrunk by the margins. For base 50 and height 20 at 2 px
      ' per unit, the box runs from (0,-40) to (100,0), and margins of 5 give an inner rectangle
      ' from (10,-30) to (90,-10).
      Dim ri As RectangleF = RectangleF.FromLTRB(CSng(mar.Sinistro * k), CSng(-bh + mar.Superiore * k), CSng(bw - mar.Destro * k), CSng(-mar.Inferiore * k))
      ' Margins that swallow the box are ignored, and the whole box is used.
      If ri.Width <= 0 OrElse ri.Height <= 0 Then ri = rc
      Dim fnt As Font = stte.Testo.Carattere(sc)
      Dim sz As SizeF
      ' This mode wraps at the inner width and cuts the height at the inner height; the font size
      ' is kept.
      If adt = MCAdattamento.DimensioniBaseAltezza Then
         sz = dis.Grafica.MeasureString(testo, fnt, CInt(Math.Max(ri.Width, 1)))
         sz = New SizeF(ri.Width, Math.Min(sz.Height, ri.Height))
      Else
         sz = dis.Grafica.MeasureString(testo, fnt)
         ' f is the factor that fits the measured text into the inner rectangle on both axes. An
         ' inner 80 by 20 with text 100 by 10 gives f = 0.8, so Riduci and Ridimensiona both
         ' shrink it. Text 40 by 10 gives f = 2, so only Ridimensiona enlarges it. Nessuno and its
         ' aliases never resize.
         Dim f As Single = Math.Min(ri.Width / Math.Max(sz.Width, 0.01F), ri.Height / Math.Max(sz.Height, 0.01F))
         If (adt = MCAdattamento.Ridimensiona OrElse (adt = MCAdattamento.Riduci AndAlso f < 1)) AndAlso f > 0 Then
            ' The 0.98 factor leaves a small allowance so the rescaled text stays inside. The size
            ' is kept at 0.5 pixel or more, and the replaced font is disposed.
            Dim nf As New Font(fnt.FontFamily, Math.Max(fnt.Size * f * 0.98F, 0.5F), fnt.Style, GraphicsUnit.Pixel)
            fnt.Dispose()
            fnt = nf
            sz = dis.Grafica.MeasureString(testo, fnt)
         End If
      End If
      '  punto d'ancoraggio del testo nella casella
      Dim ax As Single = If(all.Oriz = G2d.AllinOriz.Sinistra, ri.Left, If(all.Oriz = G2d.AllinOriz.Centro, (ri.Left + ri.Right) / 2, ri.Right))
      Dim ay As Single = If(all.Vert = G2d.AllinVert.Sopra, ri.Top, If(all.Vert = G2d.AllinVert.Centro, (ri.Top + ri.Bottom) / 2, ri.Bottom))
      ' The angle is negated because pixel y points down; rot turns box coordinates around p into
      ' device pixels.
      Dim ca As Double = Math.Cos(-angolo * Math.PI / 180), sa As Double = Math.Sin(-angolo * Math.PI / 180)
      Dim rot = Function(x As Single, y As Single) New PointF(CSng(pa.X + x * ca - y * sa), CSng(pa.Y + x * sa + y * ca))
      '  sfondo e bordo della casella
      Dim cas() As PointF = {rot(rc.Left, rc.Top), rot(rc.Right, rc.Top), rot(rc.Right, rc.Bottom), rot(rc.Left, rc.Bottom)}
      If stte.UsaSfondo Then
         Using bs As Brush = stte.RiempimentoSfondo.Pennello(Limiti(cas), sc)
            t.Riempi(cas, bs, stte.RiempimentoSfondo.ColoreMedio())
         End Using
      End If
      If stte.UsaBordo Then
         Using pb As Pen = Penna(stte.TrattoBordo, True, stte.RiempimentoBordo, stte, colore, tr_rf, tr_fd, opzd)
            t.Linee(cas, True, pb, pb.Color)
         End Using
      End If
      If Not String.IsNullOrEmpty(testo) Then
         ' The graphics state is saved and restored so the clip to the box applies only to this
         ' text.
         Dim st As GraphicsState = dis.Grafica.Save()
         Using clip As New GraphicsPath()
            clip.AddPolygon(cas)
            dis.Grafica.SetClip(clip, CombineMode.Intersect)
         End Using
         Using br As Brush = PennelloTesto(stte.UsaRiempimentoTesto, stte.RiempimentoTesto, colore, Limiti(cas), sc)
            ' Passing sz lets the canvas lay the text out in the measured or wrapped size.
            t.Testo(testo, fnt, br, rot(ax, ay), all, angolo, colore, Nothing, Nothing, sz)
         End Using
         dis.Grafica.Restore(st)
      End If
      ' fnt may have been replaced by a resized font; whichever one is current is disposed here.
      fnt.Dispose()
   End Sub

   '
   '  Punte di freccia: in pt (pixel), rivolta nella direzione dir (pixel, versore), lunga l pixel
   '
   Friend Shared Sub DisegnaPunta(ByVal t As CadTela, ByVal pt As PointF, ByVal dx As Double, ByVal dy As Double, ByVal l As Single, ByVal tipo As TipoPuntaFreccia, ByVal pn As Pen, ByVal col As Color)
      ' (nx, ny) is the normal to the direction. b lies l pixels back from the tip, and the wings
      ' a1 and a2 sit l/3 on either side of b. For tip (100,100), direction (1,0) and l = 12: b =
      ' (88,100), a1 = (88,104) and a2 = (88,96).
      Dim nx As Double = -dy, ny As Double = dx
      Dim b As New PointF(CSng(pt.X - dx * l), CSng(pt.Y - dy * l))
      Dim a1 As New PointF(CSng(b.X + nx * l / 3), CSng(b.Y + ny * l / 3))
      Dim a2 As New PointF(CSng(b.X - nx * l / 3), CSng(b.Y - ny * l / 3))
      Select Case tipo
         Case TipoPuntaFreccia.FrecciaPiena
            Using br As New SolidBrush(col)
               t.Riempi({pt, a1, a2}, br, col)
            End Using
         Case TipoPuntaFreccia.FrecciaVuota
            t.Linee({pt, a1, a2}, True, pn, col)
         Case TipoPuntaFreccia.PuntaLineaAperta
            t.Linee({a1, pt, a2}, False, pn, col)
         ' Dots have radius l/4 and are centred on the tip.
         Case TipoPuntaFreccia.Pallino
            Using br As New SolidBrush(col)
               t.Cerchio(pt, l / 4, Nothing, br, col, col)
            End Using
         Case TipoPuntaFreccia.PallinoVuoto
            t.Cerchio(pt, l / 4, pn, Nothing, col, col)
         Case TipoPuntaFreccia.Tacca
            ' The tick passes through the tip along direction plus normal, at 45 degrees to the
            ' line, reaching l/3 per axis each way; in the example above it runs from (104,104) to
            ' (96,96).
            Dim q1 As New PointF(CSng(pt.X + (dx + nx) * l / 3), CSng(pt.Y + (dy + ny) * l / 3))
            Dim q2 As New PointF(CSng(pt.X - (dx + nx) * l / 3), CSng(pt.Y - (dy + ny) * l / 3))
            t.Linee({q1, q2}, False, pn, col)
      End Select
   End Sub

   '
   '  Quote. La linea di quota misura p1-p2 (lungo la loro congiungente, o in orizzontale o in
   '  verticale) ed e' spostata fino a passare per p3.
   '
   Friend Shared Sub GeometriaQuota(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p3 As G2dPunto, ByVal tipo As TipoQuota, ByRef q1 As G2dPunto, ByRef q2 As G2dPunto, ByRef misura As Double)
      ' Orizzontale keeps the x of p1 and p2 at the y of p3, and Verticale keeps the y of p1 and
      ' p2 at the x of p3; the measure is the distance from q1 to q2.
      Select Case tipo
         Case TipoQuota.Orizzontale
            q1 = New G2dPunto(p1.x, p3.y) : q2 = New G2dPunto(p2.x, p3.y)
         Case TipoQuota.Verticale
            q1 = New G2dPunto(p3.x, p1.y) : q2 = New G2dPunto(p3.x, p2.y)
         Case Else
            Dim d As G2dVettore = p2 - p1
            Dim l As Double = d.Modulo
            If l > 0 Then
               ' n is the unit normal, o is the signed distance of p3 from line p1-p2, and both
               ' points move by o along n. For p1 (0,0), p2 (4,0) and p3 (1,3): n = (0,1), o = 3,
               ' so q1 = (0,3), q2 = (4,3) and the measure is 4.
               Dim n As New G2dVettore(-d.v / l, d.u / l)
               Dim o As Double = (p3.x - p1.x) * n.u + (p3.y - p1.y) * n.v
               q1 = p1 + New G2dVettore(n.u * o, n.v * o)
               q2 = p2 + New G2dVettore(n.u * o, n.v * o)
            Else
               ' Coincident points get no offset and measure 0.
               q1 = p1 : q2 = p2
            End If
      End Select
      misura = G2d.DistanzaPuntoPunto(q1, q2)
   End Sub

   '  Angolo (gradi) del testo lungo q1-q2, reso leggibile da sinistra a destra
   Private Shared Function AngoloLettura(ByVal q1 As G2dPunto, ByVal q2 As G2dPunto) As Double
      ' Folds the angle into about -90..90 so the text is never upside down; the small tolerance
      ' leaves exactly 90 and -90 unchanged. For example, 135 becomes -45.
      Dim a As Double = Math.Atan2(q2.y - q1.y, q2.x - q1.x) * 180 / Math.PI
      If a > 90.0001 Then a -= 180
      If a <= -90.0001 Then a += 180
      Return a
   End Function

   Public Shared Sub DisegnaQuota(ByVal dis As WGdiDisegnatore, ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p3 As G2dPunto, ByVal testo As String, ByVal tipo As TipoQuota, ByVal all As G2d.Allineamento,
                                  ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal colore As Color, ByVal stqu As CadStileQuota, ByVal opzd As OpzDisegno)
      If stqu Is Nothing Then stqu = New CadStileQuota
      Dim t As New CadTela(dis, tr_rf, tr_fd)
      Dim q1, q2 As G2dPunto, mis As Double
      GeometriaQuota(p1, p2, p3, tipo, q1, q2, mis)
      ' Without text, the measure is written with NumeroDecimali decimals in the current culture's
      ' format; 4 with 2 decimals gives "4.00" or "4,00".
      If String.IsNullOrEmpty(testo) Then testo = mis.ToString("F" & stqu.NumeroDecimali)
      Dim sc As Single = Px(stqu, 1.0, tr_rf, tr_fd, opzd)
      Dim a1 As PointF = t.P(q1), a2 As PointF = t.P(q2)
      ' lp is the dimension line's length in pixels; at half a pixel or less, no line or arrows
      ' are drawn.
      Dim lp As Double = Math.Sqrt((a2.X - a1.X) ^ 2 + (a2.Y - a1.Y) ^ 2)
      If Not stqu.DisegnaSoloTesto Then
         Using pn As Pen = Penna(stqu.Linea, stqu.UsaRiempimentoLinea, stqu.RiempimentoLinea, stqu, colore, tr_rf, tr_fd, opzd),
               pe As Pen = Penna(stqu.Estensione, stqu.UsaRiempimentoEstensione, stqu.RiempimentoEstensione, stqu, colore, tr_rf, tr_fd, opzd)
            '  linee di estensione dai punti quotati (staccate di DistanzaEstensione, lunghe al piu' LunghezzaMaxEstensione)
            For Each pp In {New Tuple(Of G2dPunto, PointF)(p1, a1), New Tuple(Of G2dPunto, PointF)(p2, a2)}
               ' Extension lines run from each measured point toward its end of the dimension
               ' line.
               Dim e0 As PointF = t.P(pp.Item1)
               Dim ex As Double = pp.Item2.X - e0.X, ey As Double = pp.Item2.Y - e0.Y
               Dim le As Double = Math.Sqrt(ex * ex + ey * ey)
               ' A point within half a pixel of the dimension line gets no extension.
               If le > 0.5 Then
                  ex /= le : ey /= le
                  Dim gap As Double = stqu.DistanzaEstensione * sc
                  Dim oltre As Double = stqu.DimensioniPuntaFreccia * sc / 2
                  Dim lmax As Double = stqu.LunghezzaMaxEstensione * sc
                  ' Each extension starts gap away from the point, or later so it never exceeds
                  ' lmax, and ends half an arrow size past the line. At 1 px per unit with gap 2,
                  ' arrow 3, maximum 20 and le = 50: s0 = max(2, 31.5), so the line runs from 31.5
                  ' to 51.5, 20 pixels long.
                  Dim s0 As Double = Math.Max(gap, le + oltre - lmax)
                  If s0 < le + oltre Then
                     t.Linee({New PointF(CSng(e0.X + ex * s0), CSng(e0.Y + ey * s0)), New PointF(CSng(e0.X + ex * (le + oltre)), CSng(e0.Y + ey * (le + oltre)))}, False, pe, pe.Color)
                  End If
               End If
            Next
            If lp > 0.5 Then
               t.Linee({a1, a2}, False, pn, pn.Color)
               Dim dx As Double = (a2.X - a1.X) / lp, dy As Double = (a2.Y - a1.Y) / lp
               Dim lf As Single = stqu.DimensioniPuntaFreccia * sc
               ' Both arrows point outward: the one at a2 along a1 to a2, the one at a1 in
               ' reverse.
               DisegnaPunta(t, a2, dx, dy, lf, stqu.StilePuntaFreccia, pn, pn.Color)
               DisegnaPunta(t, a1, -dx, -dy, lf, stqu.StilePuntaFreccia, pn, pn.Color)
            End If
         End Using
      End If
      '  testo al centro della linea, sopra o sotto secondo l'allineamento verticale
      Dim ang As Double = AngoloLettura(q1, q2)
      Dim fnt As Font = stqu.Testo.Carattere(sc)
      Dim sz As SizeF = dis.Grafica.MeasureString(testo, fnt)
      ' With AdattaTesto, a label wider than the line is shrunk to the line's length, to no less
      ' than 0.5 pixel; lines of 1 pixel or less are left alone.
      If stqu.AdattaTesto AndAlso sz.Width > lp AndAlso lp > 1 Then
         Dim nf As New Font(fnt.FontFamily, Math.Max(CSng(fnt.Size * lp / sz.Width), 0.5F), fnt.Style, GraphicsUnit.Pixel)
         fnt.Dispose() : fnt = nf
      End If
      Dim dt As Single = stqu.DistanzaTestoLinea * sc
      Dim ar As Double = ang * Math.PI / 180
      Dim nxp As Double = -Math.Sin(ar), nyp As Double = -Math.Cos(ar)   '  normale "sopra" in pixel
      Dim pm As New PointF((a1.X + a2.X) / 2, (a1.Y + a2.Y) / 2)
      Dim av As G2d.AllinVert = G2d.AllinVert.Centro
      ' When the text goes above, the anchor moves dt along the normal and takes the opposite
      ' vertical alignment, Sotto; below works the other way round, and Centro keeps the text on
      ' the line.
      If all.Vert = G2d.AllinVert.Sopra Then
         pm = New PointF(CSng(pm.X + nxp * dt), CSng(pm.Y + nyp * dt)) : av = G2d.AllinVert.Sotto
      ElseIf all.Vert = G2d.AllinVert.Sotto Then
         pm = New PointF(CSng(pm.X - nxp * dt), CSng(pm.Y - nyp * dt)) : av = G2d.AllinVert.Sopra
      End If
      Dim rt As New RectangleF(pm, sz)
      Using br As Brush = PennelloTesto(stqu.UsaRiempimentoTesto, stqu.RiempimentoTesto, colore, rt, sc),
            bs As Brush = If(stqu.UsaSfondoTesto, stqu.RiempimentoSfondoTesto.Pennello(rt, sc), Nothing),
            pb As Pen = If(stqu.UsaBordoTesto, Penna(stqu.TrattoBordoTesto, True, stqu.RiempimentoBordoTesto, stqu, colore, tr_rf, tr_fd, opzd), Nothing)
         t.Testo(testo, fnt, br, pm, New G2d.Allineamento(G2d.AllinOriz.Centro, av), ang, colore, bs, pb, SizeF.Empty)
      End Using
      fnt.Dispose()
   End Sub

   '  Limiti sul foglio (mm) di una quota
   Public Shared Function LimitiQuota(ByVal dis As WGdiDisegnatore, ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p3 As G2dPunto, ByVal tipo As TipoQuota, ByVal all As G2d.Allineamento, ByVal testo As String, ByVal tr_rf As G2dTrasf, ByVal stqu As CadStileQuota) As G2dRett
      ' Bounds are in sheet mm and computed without a device. They always include q1 and q2, and
      ' include the measured points only when the lines are drawn.
      If stqu Is Nothing Then stqu = New CadStileQuota
      Dim q1, q2 As G2dPunto, mis As Double
      GeometriaQuota(p1, p2, p3, tipo, q1, q2, mis)
      If String.IsNullOrEmpty(testo) Then testo = mis.ToString("F" & stqu.NumeroDecimali)
      Dim r As G2dRett = G2dRett.Nullo
      Dim f1 As G2dPunto = tr_rf.Trasforma(q1), f2 As G2dPunto = tr_rf.Trasforma(q2)
      r.Includi(f1) : r.Includi(f2)
      If Not stqu.DisegnaSoloTesto Then
         r.Includi(tr_rf.Trasforma(p1)) : r.Includi(tr_rf.Trasforma(p2))
      End If
      '  ingombro del testo (mm), come cerchio attorno al centro della linea
      Dim sc As Single = Px(stqu, 1.0, tr_rf, New G2dTrasf, Nothing)
      ' The font is sized with a default G2dTrasf in place of the device transform and no drawing
      ' options.
      Using fnt As Font = stqu.Testo.Carattere(sc)
         Dim sz As SizeF = dis.Grafica.MeasureString(testo, fnt)
         ' The text is bounded by a circle around the line's midpoint, with radius half the text
         ' diagonal plus the text gap, so the bounds hold at any text angle.
         Dim rr As Double = Math.Sqrt(sz.Width ^ 2 + sz.Height ^ 2) / 2 + stqu.DistanzaTestoLinea * sc
         Dim pm As G2dPunto = G2d.PuntoMedio(f1, f2, 0.5)
         r.Includi(pm.Traslato(-rr, -rr)) : r.Includi(pm.Traslato(rr, rr))
      End Using
      Return r
   End Function

   '
   '  Vettore: asta da p lungo v (lunga |v| per ScalaAstaDaModulo, in dimensioni stile, entro i
   '  limiti dello stile), punta in fondo e testo accanto alla meta' dell'asta
   '
   Public Shared Sub DisegnaVettore(ByVal dis As WGdiDisegnatore, ByVal p As G2dPunto, ByVal v As G2dVettore, ByVal inCoda As Boolean, ByVal testo As String, ByVal all As G2d.Allineamento,
                                    ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal colore As Color, ByVal stve As CadStileVettore, ByVal opzd As OpzDisegno)
      If stve Is Nothing Then stve = New CadStileVettore
      Dim t As New CadTela(dis, tr_rf, tr_fd)
      Dim sc As Single = Px(stve, 1.0, tr_rf, tr_fd, opzd)
      Dim m As Double = v.Modulo
      ' A zero-length vector draws nothing.
      If m <= 0 Then Return
      ' The shaft length in style units is the modulus times ScalaAstaDaModulo, then clamped by
      ' whichever limits are enabled; modulus 10, scale 0.5 and minimum 8 give 8.
      Dim la As Double = m * stve.ScalaAstaDaModulo
      If stve.UsaLunghezzaMinAsta Then la = Math.Max(la, stve.LunghezzaMinAsta)
      If stve.UsaLunghezzaMaxAsta Then la = Math.Min(la, stve.LunghezzaMaxAsta)
      Dim pa As PointF = t.P(p)
      ' The direction comes from passing v through both transforms, so it follows the on-screen
      ' orientation; only the direction is kept, and the length comes from la.
      Dim d As G2dVettore = tr_fd.Trasforma(tr_rf.Trasforma(v))
      Dim dm As Double = d.Modulo
      Dim dx As Double = d.u / dm, dy As Double = d.v / dm
      Dim lpx As Double = la * sc
      '  inCoda: il punto p e' la coda del vettore, altrimenti la punta
      Dim c0 As PointF = If(inCoda, pa, New PointF(CSng(pa.X - dx * lpx), CSng(pa.Y - dy * lpx)))
      Dim c1 As New PointF(CSng(c0.X + dx * lpx), CSng(c0.Y + dy * lpx))
      Using pn As Pen = Penna(stve.Asta, stve.UsaRiempimentoAsta, stve.RiempimentoAsta, stve, colore, tr_rf, tr_fd, opzd)
         t.Linee({c0, c1}, False, pn, pn.Color)
         ' The arrowhead sits at c1, the far end of the shaft, pointing along the vector.
         DisegnaPunta(t, c1, dx, dy, stve.DimensioniPuntaFreccia * sc, stve.StilePuntaFreccia, pn, pn.Color)
      End Using
      If String.IsNullOrEmpty(testo) Then Return
      Using fnt As Font = stve.Testo.Carattere(sc)
         Dim pm As New PointF((c0.X + c1.X) / 2, (c0.Y + c1.Y) / 2)
         Dim ang As Double = 0
         If stve.StileDisposizioneTesto <> TipoDisposizioneTesto.Orizzontale Then
            ' The text angle is the negated pixel angle because pixel y points down. Lettura folds
            ' it to stay readable, Parallelo keeps the shaft's direction, and Orizzontale stays at
            ' 0.
            ang = -Math.Atan2(dy, dx) * 180 / Math.PI
            If stve.StileDisposizioneTesto = TipoDisposizioneTesto.Lettura Then
               If ang > 90.0001 Then ang -= 180
               If ang <= -90.0001 Then ang += 180
            End If
         End If
         Dim rt As New RectangleF(pm, dis.Grafica.MeasureString(testo, fnt))
         Using br As Brush = PennelloTesto(stve.UsaRiempimentoTesto, stve.RiempimentoTesto, colore, rt, sc),
               bs As Brush = If(stve.UsaSfondoTesto, stve.RiempimentoSfondoTesto.Pennello(rt, sc), Nothing),
               pb As Pen = If(stve.UsaBordoTesto, Penna(stve.TrattoBordoTesto, True, stve.RiempimentoBordoTesto, stve, colore, tr_rf, tr_fd, opzd), Nothing)
            t.Testo(testo, fnt, br, pm, all, ang, colore, bs, pb, SizeF.Empty)
         End Using
      End Using
   End Sub

   '
   '  Immagine del disegno: il lato maggiore e' lungo dimpix pixel
   '
   Public Shared Function ImmagineBitmap(ByVal dis As ICadDisegno, ByVal dimpix As Integer) As Bitmap
      ' Delegates to the drawing's own ImmagineBitmap.
      Return dis.ImmagineBitmap(dimpix)
   End Function
End Class
