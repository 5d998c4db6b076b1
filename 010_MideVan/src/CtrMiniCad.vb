Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' Controllo che mostra un disegno CAD (ICadDisegno) con GDI+: zoom con la rotella, trascinamento
''' col tasto centrale, adattamento alla finestra, trappole (aggancio del puntatore a nodi, punti
''' medi, intersezioni, griglia), nodi spostabili, ricerca delle informazioni e disegni temporanei
''' in coordinate della finestra. Gli eventi ISCadMouse* danno il punto del mouse, il punto reale e
''' il punto reale agganciato dalla trappola.
''' </summary>
Public Class CtrMiniCad
   Inherits UserControl
   Implements ISupportInitialize

   ''' <summary>
   ''' Only two distinct values exist: every alias equals Normali, so ZonaDisegno and OnPaint, which
   ''' test for Normali, treat ManualeFisicoChiusi, Tutti and OffsetXY exactly like Normali, with a
   ''' band of CadMarginiPixel on all four sides.
   ''' </summary>
   Public Enum ModoMargini
      Nessuno
      Normali
      '  altri nomi con cui i programmi chiamano gli stessi valori
      ManualeFisicoChiusi = Normali
      Tutti = Normali
      OffsetXY = Normali
   End Enum

   ''' <summary>
   ''' PuntoMouse is in client pixels and PuntoReale is the unsnapped real point. TrappolaPuntoReale
   ''' is the snapped point; it equals PuntoReale when no trap fires, because CadTrappolaPunto then
   ''' returns the unsnapped point.
   ''' </summary>
   Public Class ISCadMouseEventArgs
      Inherits EventArgs
      Public ReadOnly PuntoMouse As Point
      Public ReadOnly PuntoReale As G2dPunto
      Public ReadOnly TrappolaPuntoReale As G2dPunto
      Public ReadOnly Button As MouseButtons
      Public Sub New(ByVal pm As Point, ByVal pr As G2dPunto, ByVal ptr As G2dPunto, ByVal bt As MouseButtons)
         PuntoMouse = pm : PuntoReale = pr : TrappolaPuntoReale = ptr : Button = bt
      End Sub
   End Class

   ''' <summary>
   ''' Each raise builds its arguments through Argomenti, which also records the snap result that
   ''' OnPaint shows as the magenta marker.
   ''' </summary>
   Public Event ISCadMouseClick(ByVal sender As Object, ByVal e As ISCadMouseEventArgs)
   Public Event ISCadMouseMove(ByVal sender As Object, ByVal e As ISCadMouseEventArgs)
   Public Event ISCadMouseDoubleClick(ByVal sender As Object, ByVal e As ISCadMouseEventArgs)

   ''' <summary>
   ''' Declared WithEvents so that the drawing's Cambiato event reaches m_dis_Cambiato and drops the
   ''' cached bitmap. The CadDisegno property hands out this same instance.
   ''' </summary>
   Private WithEvents m_dis As New CadDisegno
   ''' <summary>
   ''' Together with m_cen this defines TrasfFoglioForm. It stays above zero: CadVistaScala rejects
   ''' non-positive, infinite and NaN values, and Adatta divides positive zone sizes by extents of
   ''' at least 0.000001.
   ''' </summary>
   Private m_zoom As Double = 1.0                  '  pixel per mm del foglio
   Private m_cen As New G2dPunto(0, 0)             '  punto del foglio al centro della zona di disegno
   ''' <summary>
   ''' While True, OnPaint only clears the background and Ridisegna discards the cache without
   ''' requesting a paint.
   ''' </summary>
   Private m_sosp As Boolean
   ''' <summary>
   ''' Client-sized bitmap holding the output of m_dis.Disegna. It is reused by every paint until
   ''' Ridisegna disposes it or the client size changes. Overlays are drawn on top at each paint, so
   ''' mouse moves never re-render the drawing.
   ''' </summary>
   Private m_img As Bitmap                          '  disegno in cache
   ''' <summary>
   ''' Actions in client pixel coordinates, replayed at every paint after nodes and selection and
   ''' kept until CadFormRidisegna. They capture the caller's Pen, Brush, Font and StringFormat
   ''' objects, which must therefore stay usable while listed.
   ''' </summary>
   Private m_form As New List(Of Action(Of Graphics))
   Private m_mod As ModoMargini = ModoMargini.Nessuno
   ''' <summary>
   ''' Margin sizes in pixels; the setters clamp them to zero or more.
   ''' </summary>
   Private m_mpx As Integer = 10
   Private m_mdpx As Integer = 8
   Private m_mtpx As Integer = 10
   Private m_mcol As Color = SystemColors.ControlLight
   Private m_dlim As Boolean
   ''' <summary>
   ''' Passed to LimitiFoglio both when fitting the view and when drawing the limits rectangle.
   ''' </summary>
   Private m_slim As Boolean
   '  trappole
   Private m_trap As New CadOpzTrappola
   ''' <summary>
   ''' Snap radius in pixels, converted to a real length at each query so the capture area stays the
   ''' same on screen at any zoom; it is also the side of the magenta marker.
   ''' </summary>
   Private m_tdist As Integer = 8
   ''' <summary>
   ''' Last snap point and whether a trap fired, written by Argomenti, drawn by OnPaint and hidden
   ''' by OnMouseLeave.
   ''' </summary>
   Private m_ptrap As G2dPunto
   Private m_htrap As Boolean
   '  nodi
   Private m_nodi As Boolean
   Private m_ndist As Integer = 6
   ''' <summary>
   ''' A HashSet, so each element is listed once however often it is added.
   ''' </summary>
   Private m_nodiEle As New HashSet(Of CadElemento)
   ''' <summary>
   ''' Pairs of element and node index. The order matters because NodiBloccatiPosizioni and
   ''' NodiBloccatiImposta walk this list and their position list in parallel.
   ''' </summary>
   Private m_bloc As New List(Of KeyValuePair(Of CadElemento, Integer))
   '  selezione
   Private m_sel As New List(Of CadElemento)
   '  trascinamento col tasto centrale
   Private m_pan As Boolean
   ''' <summary>
   ''' Mouse position at the previous pan step, updated at each move so every CadVistaTrasla call
   ''' applies only the last increment.
   ''' </summary>
   Private m_pan0 As Point

   Public Sub New()
      ' UserPaint with AllPaintingInWmPaint keeps all painting in OnPaint, double buffering keeps
      ' the overlays from flickering, and ResizeRedraw repaints on every resize.
      SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
      BackColor = Color.White
      m_trap.GriOrigine = G2dPunto.Zero
      m_trap.GriPassoX = 1
      m_trap.GriPassoY = 1
      m_trap.AttivaTipo(CadTipoTrappola.EleNodi, True)
      m_trap.AttivaTipo(CadTipoTrappola.ElePuntiMedi, True)
      m_trap.AttivaTipo(CadTipoTrappola.EleIntersezione, True)
   End Sub

   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      ' The cached bitmap is the only resource this class disposes itself.
      If disposing AndAlso m_img IsNot Nothing Then m_img.Dispose()
      MyBase.Dispose(disposing)
   End Sub

#Region "Disegno e stili"
   ''' <summary>
   ''' These properties return the live objects of m_dis, so changes made through them act directly
   ''' on the displayed drawing.
   ''' </summary>
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property CadDisegno As CadDisegno
      Get
         Return m_dis
      End Get
   End Property
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property CadLivelli As CadLivelli
      Get
         Return m_dis.Livelli
      End Get
   End Property
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property CadStili As CadInsStili
      Get
         Return m_dis.Stili
      End Get
   End Property
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property CadColoreSfondo As Color
      Get
         Return m_dis.ColoreSfondo
      End Get
      Set(ByVal value As Color)
         m_dis.ColoreSfondo = value
      End Set
   End Property
   Public Sub CadImpostaScala(ByVal scala As Double, ByVal x0 As Double, ByVal y0 As Double)
      m_dis.ImpostaScala(scala, x0, y0)
   End Sub

   '  Sospende il ridisegno (per aggiungere molti elementi); tornando False il disegno si aggiorna
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property CadSospendiDisegno As Boolean
      Get
         Return m_sosp
      End Get
      Set(ByVal value As Boolean)
         ' Setting the same value again does nothing. Turning suspension off calls Ridisegna,
         ' which rebuilds and repaints the drawing.
         If m_sosp = value Then Exit Property
         m_sosp = value
         WinApi.SospendiRidisegno(Me, value)
         If Not value Then Ridisegna()
      End Set
   End Property

   Private Sub m_dis_Cambiato(ByVal sender As Object, ByVal e As EventArgs) Handles m_dis.Cambiato
      ' Any change reported by the drawing discards the cached image.
      Ridisegna()
   End Sub
   ''' <summary>
   ''' Ridisegna is the way to force a re-render. OnPaint rebuilds the bitmap only when it is
   ''' missing or the wrong size, so without this disposal a plain Invalidate would show the stale
   ''' image. While suspended the cache is still dropped, but no paint is requested.
   ''' </summary>
   Private Sub Ridisegna()
      If m_img IsNot Nothing Then
         m_img.Dispose()
         m_img = Nothing
      End If
      If Not m_sosp Then Invalidate()
   End Sub

   ''' <summary>
   ''' The add methods forward to m_dis and call no Ridisegna here. The image is refreshed through
   ''' m_dis_Cambiato, or through any later call that runs Ridisegna.
   ''' </summary>
   Public Function CadAggiungiSegmento(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento
      Return m_dis.AggiungiSegmento(p1, p2, nome, colore, indTratto)
   End Function
   Public Function CadAggiungiRetta(ByVal p As G2dPunto, ByVal direzione As G2dVettore, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento
      Return m_dis.AggiungiRetta(p, direzione, nome, colore, indTratto)
   End Function
   Public Function CadAggiungiPolilinea(ByVal pl As G2dPolilinea, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento
      Return m_dis.AggiungiPolilinea(pl, nome, colore, indTratto)
   End Function
   Public Function CadAggiungiPoligono(ByVal pg As G2dPoligono, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1, Optional ByVal indRetino As Integer = -1) As CadElemento
      Return m_dis.AggiungiPoligono(pg, nome, colore, indTratto, indRetino)
   End Function
   Public Function CadAggiungiCerchio(ByVal centro As G2dPunto, ByVal raggio As Double, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1, Optional ByVal indRetino As Integer = -1) As CadElemento
      Return m_dis.AggiungiCerchio(centro, raggio, nome, colore, indTratto, indRetino)
   End Function
   Public Function CadAggiungiTesto(ByVal p As G2dPunto, ByVal testo As String, Optional ByVal angolo As Double = 0, Optional ByVal all As G2d.Allineamento = Nothing, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTesto As Integer = -1) As CadElemento
      Return m_dis.AggiungiTesto(p, testo, angolo, all, nome, colore, indTesto)
   End Function

   Public Sub CadSvuotaLivelloAttivo()
      ' Nodes, locks and selection are all emptied in full, even for elements on other layers, so
      ' none of them keeps elements that the drawing no longer holds.
      m_nodiEle.Clear() : m_bloc.Clear() : m_sel.Clear()
      m_dis.SvuotaLivelloAttivo()
   End Sub
   Public Sub CadSvuotaTutto(Optional ByVal ridisegna As Boolean = True)
      m_nodiEle.Clear() : m_bloc.Clear() : m_sel.Clear()
      m_dis.SvuotaTutto()
      ' The view is refitted through CadVistaOttimizza; Adatta leaves zoom and centre unchanged
      ' when the bounds it receives are null.
      If ridisegna Then CadVistaOttimizza()
   End Sub
   Public Sub CadSvuotaLivelliEStili()
      m_nodiEle.Clear() : m_bloc.Clear() : m_sel.Clear()
      m_dis.SvuotaLivelliEStili()
   End Sub

   Public Function CadImmagineBitmap(ByVal dimpix As Integer) As Bitmap
      Return m_dis.ImmagineBitmap(dimpix)
   End Function
   Public Sub CadAppuntiCopiaTutto()
      ' The bitmap side is twice the larger control side: 800 for a 400x300 control. The bitmap is
      ' disposed right after the clipboard copy.
      Using bm As Bitmap = CadImmagineBitmap(Math.Max(Width, Height) * 2)
         Clipboard.SetImage(bm)
      End Using
   End Sub

   '
   '  Dispone in fila, lungo dir, i gruppi di elementi del livello liv la cui chiave contiene nomi(i),
   '  lasciando dist fra l'uno e l'altro; restituisce la traslazione data a ogni gruppo.
   '  inverso: la fila parte dall'ultimo gruppo.
   '
   Public Function CadDisponiElementi(ByVal nomi() As String, ByVal inverso As Boolean, ByVal liv As Integer, ByVal dir As G2dVettore, ByVal dist As Double) As G2dVettore()
      ' Results are indexed by position in nomi, not by processing order. Entries for groups that
      ' are not found or have no bounds keep their initial array value.
      Dim res(nomi.Length - 1) As G2dVettore
      ' A zero-length direction gives no way to order the groups, so nothing is moved.
      If dir.Modulo = 0 Then Return res
      Dim d As G2dVettore = dir.Versore()
      Dim ordine As IEnumerable(Of Integer) = Enumerable.Range(0, nomi.Length)
      ' With inverso the last name is placed first and stays put, and the earlier names are lined
      ' up after it.
      If inverso Then ordine = ordine.Reverse()
      ' NaN marks that no group has been placed yet.
      Dim fine As Double = Double.NaN
      For Each i In ordine
         ' A name matches any element on layer liv whose key contains it as a substring.
         Dim gr As List(Of CadElemento) = m_dis.Elementi.Where(Function(e) e.Livello = liv AndAlso e.Chiave.Contains(nomi(i))).ToList()
         If gr.Count = 0 Then Continue For
         '  estensione del gruppo lungo d
         Dim smin As Double = Double.MaxValue, smax As Double = Double.MinValue
         For Each e In gr
            Dim r As G2dRett = e.Limiti()
            If r.EsNullo Then Continue For
            ' The group's extent along d is found by projecting the four corners of each element's
            ' bounding box onto the unit vector, a dot product. For d=(1,0) this is simply the x
            ' range.
            For Each q In {r.PMin, r.PMax, New G2dPunto(r.PMin.x, r.PMax.y), New G2dPunto(r.PMax.x, r.PMin.y)}
               Dim s As Double = q.x * d.u + q.y * d.v
               smin = Math.Min(smin, s) : smax = Math.Max(smax, s)
            Next
         Next
         ' smin stays above smax only when every element of the group had null bounds. Such a
         ' group is skipped: it is not moved and does not change fine.
         If smin > smax Then Continue For
         Dim sh As Double = 0
         ' The first placed group is not moved. Each later group is shifted so that its lowest
         ' projection lies dist past the previous group's highest. With d=(1,0), group A spanning
         ' 0..10, group B spanning 3..8 and dist 2, B shifts by 10+2-3=9 and ends at 12..17.
         If Not Double.IsNaN(fine) Then sh = fine + dist - smin
         res(i) = New G2dVettore(d.u * sh, d.v * sh)
         If sh <> 0 Then
            For Each e In gr
               ' The transform has an identity linear part and res(i) as offset, the same argument
               ' layout TrasfFoglioForm uses, so each element is only translated.
               e.Trasforma(New G2dTrasf(1, 0, 0, 1, res(i).u, res(i).v))
            Next
         End If
         ' The shifted end is stored (17 in the example), so the next group starts after it.
         fine = smax + sh
      Next
      ' The elements were transformed in place, so the cached image is discarded.
      Ridisegna()
      Return res
   End Function
#End Region

#Region "Margini e aspetto"
   <DefaultValue(GetType(ModoMargini), "Nessuno")> Public Property CadModoMargini As ModoMargini
      Get
         Return m_mod
      End Get
      Set(ByVal value As ModoMargini)
         m_mod = value : Invalidate()
      End Set
   End Property
   '  Larghezza della fascia dei margini
   Public Property CadMarginiPixel As Integer
      Get
         Return m_mpx
      End Get
      Set(ByVal value As Integer)
         m_mpx = Math.Max(value, 0) : Invalidate()
      End Set
   End Property
   '  Distanza fra il disegno e il bordo della zona di disegno quando si adatta la vista
   Public Property CadMarginiDisegnoPixel As Integer
      Get
         Return m_mdpx
      End Get
      Set(ByVal value As Integer)
         ' Only read when the view is fitted, so changing it requests no repaint.
         m_mdpx = Math.Max(value, 0)
      End Set
   End Property
   '  Distanza dei testi (coordinate) dal bordo della fascia dei margini
   Public Property CadMarginiTestoPixel As Integer
      Get
         Return m_mtpx
      End Get
      Set(ByVal value As Integer)
         m_mtpx = Math.Max(value, 0) : Invalidate()
      End Set
   End Property
   Public Property CadMarginiColoreSfondo As Color
      Get
         Return m_mcol
      End Get
      Set(ByVal value As Color)
         m_mcol = value : Invalidate()
      End Set
   End Property
   '  Disegna il rettangolo dei limiti del disegno
   <DefaultValue(False)> Public Property CadDisegnaLimiti As Boolean
      Get
         Return m_dlim
      End Get
      Set(ByVal value As Boolean)
         m_dlim = value : Invalidate()
      End Set
   End Property
   '  L'adattamento della vista considera solo la geometria degli elementi (non testi e quote)
   <DefaultValue(False)> Public Property CadSoloLimitiTZ As Boolean
      Get
         Return m_slim
      End Get
      Set(ByVal value As Boolean)
         m_slim = value
      End Set
   End Property

   ''' <summary>
   ''' Client area less the margin band when margins are on. A 400x300 control with 10-pixel margins
   ''' gives 10,10,380,280. The result can have zero or negative size, and callers check Width and
   ''' Height before using it.
   ''' </summary>
   Private Function ZonaDisegno() As Rectangle
      Dim r As Rectangle = ClientRectangle
      If m_mod = ModoMargini.Normali Then r.Inflate(-m_mpx, -m_mpx)
      Return r
   End Function
#End Region

#Region "Vista"
   '  Trasformazione dal foglio alla finestra
   Public Function TrasfFoglioForm() As G2dTrasf
      Dim z As Rectangle = ZonaDisegno()
      ' The form point is x = zoom*x_sheet + zone centre x - zoom*cen.x and y = -zoom*y_sheet +
      ' zone centre y + zoom*cen.y. Y is flipped because sheet y grows upward and screen y
      ' downward. With zone centre (200,150), zoom 2 and cen (50,20), sheet (60,20) maps to
      ' (220,150).
      Return New G2dTrasf(m_zoom, 0, 0, -m_zoom, z.X + z.Width / 2.0 - m_zoom * m_cen.x, z.Y + z.Height / 2.0 + m_zoom * m_cen.y)
   End Function
   Private Function FoglioDaForm(ByVal x As Double, ByVal y As Double) As G2dPunto
      ' The inverse is rebuilt at every call, so it always matches the current zoom and centre.
      Dim tri As New G2dTrasf
      TrasfFoglioForm().Inversa(tri)
      Return tri.Trasforma(New G2dPunto(x, y))
   End Function

   Public Function CadPuntoRealeDaForm(ByVal x As Double, ByVal y As Double) As G2dPunto
      ' Form to sheet through FoglioDaForm, then sheet to real through the inverse of the
      ' drawing's real-to-sheet transform.
      Return CadPuntoRealeDaFoglio(FoglioDaForm(x, y).x, FoglioDaForm(x, y).y)
   End Function
   Public Function CadPuntoRealeDaFoglio(ByVal x As Double, ByVal y As Double) As G2dPunto
      Dim tri As New G2dTrasf
      m_dis.TrasfRealeFoglio().Inversa(tri)
      Return tri.Trasforma(New G2dPunto(x, y))
   End Function
   Public Function CadPuntoFormDaReale(ByVal x As Double, ByVal y As Double) As Point
      Dim p As G2dPunto = TrasfFoglioForm().Trasforma(m_dis.TrasfRealeFoglio().Trasforma(New G2dPunto(x, y)))
      ' Real to sheet to form, rounded to the nearest pixel.
      Return New Point(CInt(Math.Round(p.x)), CInt(Math.Round(p.y)))
   End Function
   Public Function CadPuntoFormDaReale(ByVal p As G2dPunto) As Point
      Return CadPuntoFormDaReale(p.x, p.y)
   End Function
   Public Function CadLunghezzaRealeDaForm(ByVal px As Double) As Double
      ' Pixels divided by zoom and by the drawing's Scala. For example, 8 pixels at zoom 2 and
      ' Scala 0.5 give 8 real units.
      Return px / (m_zoom * m_dis.Scala)
   End Function

   '  Zoom: pixel per mm del foglio
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property CadZoom As Double
      Get
         Return m_zoom
      End Get
   End Property
   '  Porta lo zoom a zoom tenendo fermo il punto (x, y) della finestra
   Public Sub CadVistaScala(ByVal x As Integer, ByVal y As Integer, ByVal zoom As Double)
      ' Non-positive, infinite or NaN zoom factors are ignored, keeping m_zoom usable as a
      ' divisor.
      If zoom <= 0 OrElse Double.IsInfinity(zoom) OrElse Double.IsNaN(zoom) Then Exit Sub
      Dim pf As G2dPunto = FoglioDaForm(x, y)
      m_zoom = zoom
      Dim pf2 As G2dPunto = FoglioDaForm(x, y)
      ' The sheet point under (x,y) is computed before and after the change, and the centre is
      ' moved by the difference, so the point under the cursor stays fixed while the view zooms
      ' around it.
      m_cen = New G2dPunto(m_cen.x + pf.x - pf2.x, m_cen.y + pf.y - pf2.y)
      Ridisegna()
   End Sub
   '  Trasla la vista di dx, dy pixel
   Public Sub CadVistaTrasla(ByVal dx As Integer, ByVal dy As Integer)
      ' Moving the mouse right by dx moves the content right, so the centre moves left by dx/zoom.
      ' The y sign is reversed for the screen's downward y. At zoom 2, dx=10 shifts cen.x by -5.
      m_cen = New G2dPunto(m_cen.x - dx / m_zoom, m_cen.y + dy / m_zoom)
      Ridisegna()
   End Sub
   '  Centra la vista sul punto reale p
   Public Sub CadVistaCentra(ByVal p As G2dPunto)
      ' m_cen is kept in sheet coordinates, so the real point is converted first.
      m_cen = m_dis.TrasfRealeFoglio().Trasforma(p)
      Ridisegna()
   End Sub
   ''' <summary>
   ''' The zone is shrunk by margine on each side, and zoom is the smaller of the two ratios so that
   ''' both dimensions fit. A 380x280 zone with margin 8 becomes 364x264; for a 100x50 rectangle
   ''' zoom = min(3.64, 5.28) = 3.64, centred on the rectangle's midpoint.
   ''' </summary>
   Private Sub Adatta(ByVal rf As G2dRett, ByVal margine As Integer)
      Dim z As Rectangle = ZonaDisegno()
      z.Inflate(-margine, -margine)
      If rf.EsNullo OrElse z.Width <= 0 OrElse z.Height <= 0 Then Return
      ' A flat rectangle gets a tiny extent in that direction, so its ratio becomes huge and the
      ' min picks the other direction. A single point gets 1x1 instead.
      Dim b As Double = Math.Max(rf.Base, 0.000001), h As Double = Math.Max(rf.Altezza, 0.000001)
      If rf.Base <= 0 AndAlso rf.Altezza <= 0 Then b = 1 : h = 1
      m_zoom = Math.Min(z.Width / b, z.Height / h)
      m_cen = New G2dPunto((rf.PMin.x + rf.PMax.x) / 2, (rf.PMin.y + rf.PMax.y) / 2)
      Ridisegna()
   End Sub
   '  Adatta la vista a tutto il disegno
   Public Sub CadVistaOttimizza()
      CadVistaOttimizza(m_mdpx)
   End Sub
   Public Sub CadVistaOttimizza(ByVal marginePixel As Integer)
      ' A temporary Graphics of the control is wrapped in a WGdiDisegnatore for LimitiFoglio and
      ' disposed right after.
      Using g As Graphics = CreateGraphics()
         Adatta(m_dis.LimitiFoglio(New WGdiDisegnatore(g), m_slim), marginePixel)
      End Using
   End Sub
   '  Adatta la vista alla finestra reale x1-x2, y1-y2
   Public Sub CadVistaOttimizza(ByVal x1 As Double, ByVal x2 As Double, ByVal y1 As Double, ByVal y2 As Double)
      ' The corners may come in any order; they are normalised to min and max before fitting.
      CadVistaFinestra(Math.Min(x1, x2), Math.Min(y1, y2), Math.Max(x1, x2), Math.Max(y1, y2))
   End Sub
   Public Sub CadVistaFinestra(ByVal xmin As Double, ByVal ymin As Double, ByVal xmax As Double, ByVal ymax As Double)
      Dim r As New G2dRett(xmin, ymin, xmax, ymax)
      ' The real window is converted to sheet coordinates, which is what Adatta and m_cen use.
      r.Trasforma(m_dis.TrasfRealeFoglio())
      Adatta(r, m_mdpx)
   End Sub
#End Region

#Region "Disegni temporanei nella finestra"
   '  Cancella i disegni temporanei
   Public Sub CadFormRidisegna()
      ' Removes only the temporary drawings; the cached drawing is left as it is.
      m_form.Clear()
      Invalidate()
   End Sub
   Private Sub AggiungiForm(ByVal a As Action(Of Graphics))
      ' Each addition requests a paint, which reuses the cached drawing and replays all actions.
      m_form.Add(a)
      Invalidate()
   End Sub
   Public Sub CadFormLinea(ByVal p0 As Point, ByVal p1 As Point, ByVal pn As Pen)
      AggiungiForm(Sub(g) g.DrawLine(pn, p0, p1))
   End Sub
   Public Sub CadFormRettangolo(ByVal p0 As Point, ByVal p1 As Point, ByVal pn As Pen)
      AggiungiForm(Sub(g) g.DrawRectangle(pn, Math.Min(p0.X, p1.X), Math.Min(p0.Y, p1.Y), Math.Abs(p1.X - p0.X), Math.Abs(p1.Y - p0.Y)))
   End Sub
   Public Sub CadFormPoliLinea(ByVal pts As IEnumerable(Of Point), ByVal pn As Pen)
      Dim a() As Point = pts.ToArray()
      ' Fewer than two points add nothing.
      If a.Length >= 2 Then AggiungiForm(Sub(g) g.DrawLines(pn, a))
   End Sub
   Public Sub CadFormPoligono(ByVal pts As IEnumerable(Of Point), ByVal pn As Pen, ByVal br As Brush)
      Dim a() As Point = pts.ToArray()
      ' Fewer than three points add nothing. Either pn or br may be Nothing, so the polygon can be
      ' only filled or only outlined.
      If a.Length < 3 Then Return
      AggiungiForm(Sub(g)
                      If br IsNot Nothing Then g.FillPolygon(br, a)
                      If pn IsNot Nothing Then g.DrawPolygon(pn, a)
                   End Sub)
   End Sub
   Public Sub CadFormTesto(ByVal s As String, ByVal fnt As Font, ByVal br As Brush, ByVal p As PointF, Optional ByVal sf As StringFormat = Nothing)
      AggiungiForm(Sub(g)
                      If sf Is Nothing Then
                         g.DrawString(s, fnt, br, p)
                      Else
                         g.DrawString(s, fnt, br, p, sf)
                      End If
                   End Sub)
   End Sub
#End Region

#Region "Pittura"
   ''' <summary>
   ''' Layers are painted bottom to top: background, cached drawing, limits rectangle, margin band,
   ''' active nodes, locked nodes, selection, temporary drawings and snap marker. The margin band
   ''' therefore covers the limits rectangle outside the zone, while nodes, selection, temporary
   ''' drawings and the marker stay visible over the band.
   ''' </summary>
   Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
      Dim g As Graphics = e.Graphics
      ' Uses the drawing's background colour, or the control's BackColor when that colour is
      ' Empty.
      g.Clear(If(m_dis.ColoreSfondo.IsEmpty, BackColor, m_dis.ColoreSfondo))
      If m_sosp Then Return
      Dim z As Rectangle = ZonaDisegno()
      If z.Width > 0 AndAlso z.Height > 0 Then
         ' The cache is rebuilt only when it is missing or the client size changed. Its size is at
         ' least 1x1, so a zero-size client still yields a valid bitmap.
         If m_img Is Nothing OrElse m_img.Size <> ClientSize Then
            If m_img IsNot Nothing Then m_img.Dispose()
            m_img = New Bitmap(Math.Max(ClientSize.Width, 1), Math.Max(ClientSize.Height, 1))
            Using gi As Graphics = Graphics.FromImage(m_img)
               ' A transparent clear lets the background painted above show through, and the clip
               ' keeps the drawing out of the margin band.
               gi.Clear(Color.Transparent)
               gi.SetClip(z)
               ' DimensioneVista is the zone diagonal in sheet units: a 380x280 zone at zoom 2
               ' gives about 472/2 = 236.
               Dim opzd As New Cad.OpzDisegno With {.DimensioneVista = Math.Sqrt(z.Width ^ 2 + z.Height ^ 2) / m_zoom}
               m_dis.Disegna(gi, TrasfFoglioForm(), opzd)
            End Using
         End If
         g.DrawImageUnscaled(m_img, 0, 0)
      End If
      Dim trf As G2dTrasf = m_dis.TrasfRealeFoglio()
      Dim tfd As G2dTrasf = TrasfFoglioForm()
      If m_dlim Then
         Dim r As G2dRett = m_dis.LimitiFoglio(New WGdiDisegnatore(g), m_slim)
         If Not r.EsNullo Then
            ' Both corners are transformed and re-ordered because the y flip sends PMin to the
            ' lower edge on screen.
            Dim a As G2dPunto = tfd.Trasforma(r.PMin), b As G2dPunto = tfd.Trasforma(r.PMax)
            Using pn As New Pen(Color.Gray) With {.DashStyle = DashStyle.Dash}
               g.DrawRectangle(pn, CSng(Math.Min(a.x, b.x)), CSng(Math.Min(a.y, b.y)), CSng(Math.Abs(b.x - a.x)), CSng(Math.Abs(b.y - a.y)))
            End Using
         End If
      End If
      If m_mod = ModoMargini.Normali Then
         ' The region is the client area less the zone, so only the band is filled.
         Using br As New SolidBrush(m_mcol), rg As New Region(ClientRectangle)
            rg.Exclude(z)
            g.FillRegion(br, rg)
         End Using
      End If
      '  nodi attivi e bloccati, selezione
      If m_nodi Then
         For Each el In m_nodiEle
            For i = 0 To el.PcNum - 1
               Dim p As Point = CadPuntoFormDaReale(el.PcVal(i))
               g.DrawRectangle(Pens.Blue, p.X - 3, p.Y - 3, 6, 6)
            Next
         Next
         For Each kv In m_bloc
            Dim p As Point = CadPuntoFormDaReale(kv.Key.PcVal(kv.Value))
            g.FillRectangle(Brushes.Red, p.X - 3, p.Y - 3, 7, 7)
         Next
      End If
      ' The selection is shown in orange whether node mode is on or not.
      For Each el In m_sel
         For i = 0 To el.PcNum - 1
            Dim p As Point = CadPuntoFormDaReale(el.PcVal(i))
            g.FillRectangle(Brushes.Orange, p.X - 3, p.Y - 3, 7, 7)
         Next
      Next
      ' Temporary drawings run in the order they were added, over everything except the snap
      ' marker.
      For Each a In m_form
         a(g)
      Next
      If m_htrap Then
         ' The marker is a square of side m_tdist centred on the snapped point.
         Dim p As Point = CadPuntoFormDaReale(m_ptrap)
         g.DrawRectangle(Pens.Magenta, p.X - m_tdist \ 2, p.Y - m_tdist \ 2, m_tdist, m_tdist)
      End If
   End Sub

   Protected Overrides Sub OnResize(ByVal e As EventArgs)
      MyBase.OnResize(e)
      ' The zone size depends on the client size, so the cached image is discarded and rebuilt at
      ' the next paint.
      Ridisegna()
   End Sub
#End Region

#Region "Trappole"
   Public Property CadTrappolaAttiva As Boolean
      Get
         ' When off, CadTrappolaPunto returns the unsnapped point with trovato False.
         Return m_trap.Attiva
      End Get
      Set(ByVal value As Boolean)
         m_trap.Attiva = value
      End Set
   End Property
   Public Sub CadTrappolaAttivaTutti(ByVal att As Boolean)
      m_trap.AttivaTutti(att)
   End Sub
   Public Sub CadTrappolaAttivaTipo(ByVal tipo As CadTipoTrappola, ByVal att As Boolean)
      m_trap.AttivaTipo(tipo, att)
   End Sub
   Public Function CadTrappolaTipoAttivo(ByVal tipo As CadTipoTrappola) As Boolean
      Return m_trap.TipoAttivo(tipo)
   End Function
   '  Distanza (pixel) entro cui il puntatore e' agganciato
   <DefaultValue(8)> Public Property CadTrappolaDistanza As Integer
      Get
         Return m_tdist
      End Get
      Set(ByVal value As Integer)
         ' Kept at one pixel or more.
         m_tdist = Math.Max(value, 1)
      End Set
   End Property
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property CadTrappolaGrigliaOrigine As G2dPunto
      Get
         Return m_trap.GriOrigine
      End Get
      Set(ByVal value As G2dPunto)
         m_trap.GriOrigine = value
      End Set
   End Property
   Public Property CadTrappolaGrigliaPassoX As Double
      Get
         Return m_trap.GriPassoX
      End Get
      Set(ByVal value As Double)
         m_trap.GriPassoX = value
      End Set
   End Property
   Public Property CadTrappolaGrigliaPassoY As Double
      Get
         Return m_trap.GriPassoY
      End Get
      Set(ByVal value As Double)
         m_trap.GriPassoY = value
      End Set
   End Property
   '  Punto di riferimento delle trappole ortogonali
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property CadTrappolaPuntoChiave As G2dPunto
      Get
         Return m_trap.PuntoChiave
      End Get
      Set(ByVal value As G2dPunto)
         m_trap.PuntoChiave = value
      End Set
   End Property

   Private Function LivelloIntrappolabile(ByVal e As CadElemento) As Boolean
      ' Elements are candidates for snapping only when visible and on a layer marked
      ' Intrappolabile.
      Return m_dis.Visibile(e) AndAlso m_dis.Livelli(e.Livello).Intrappolabile
   End Function

   '  Punto reale agganciato vicino al punto (x, y) della finestra; pr se nessuna trappola scatta
   Public Function CadTrappolaPunto(ByVal x As Integer, ByVal y As Integer, ByRef trovato As Boolean) As G2dPunto
      ' trovato starts False and becomes True only when some trap fires; otherwise the unsnapped
      ' real point is returned.
      Dim pr As G2dPunto = CadPuntoRealeDaForm(x, y)
      trovato = False
      If Not m_trap.Attiva Then Return pr
      Dim trv As Boolean = False
      ' The pixel radius becomes a real length for the current zoom and scale.
      Dim tol As Double = CadLunghezzaRealeDaForm(m_tdist)
      Dim best As G2dPunto = pr
      ' Starting dbest at tol accepts only candidates within the radius. The <= test lets a later
      ' candidate at equal distance win.
      Dim dbest As Double = tol
      Dim prova = Sub(q As G2dPunto)
                     Dim d As Double = G2d.DistanzaPuntoPunto(pr, q)
                     If d <= dbest Then dbest = d : best = q : trv = True
                  End Sub
      Dim vicini As New List(Of CadElemento)
      For Each e In m_dis.Elementi
         If Not LivelloIntrappolabile(e) Then Continue For
         Dim r As G2dRett = e.Limiti()
         ' A cheap pre-filter keeps only elements whose bounds, grown by tol, contain the point.
         ' Elements with null bounds are always kept.
         If Not r.EsNullo AndAlso (pr.x < r.PMin.x - tol OrElse pr.x > r.PMax.x + tol OrElse pr.y < r.PMin.y - tol OrElse pr.y > r.PMax.y + tol) Then Continue For
         vicini.Add(e)
      Next
      '  in ordine di priorita': nodi, punti medi, intersezioni, griglia, punto vicino
      If m_trap.TipoAttivo(CadTipoTrappola.EleNodi) Then
         For Each e In vicini
            For i = 0 To e.PcNum - 1 : prova(e.PcVal(i)) : Next
         Next
      End If
      ' Each later stage runs only when no earlier stage found a candidate, so a node always beats
      ' a closer midpoint.
      If Not trv AndAlso m_trap.TipoAttivo(CadTipoTrappola.ElePuntiMedi) Then
         For Each e In vicini
            For i = 0 To e.PmNum - 1 : prova(e.PmVal(i)) : Next
         Next
      End If
      If Not trv AndAlso m_trap.TipoAttivo(CadTipoTrappola.EleIntersezione) Then
         ' Intersections are tried for every unordered pair of nearby elements, which is quadratic
         ' in the number of nearby elements.
         For i = 0 To vicini.Count - 1
            For j = i + 1 To vicini.Count - 1
               Dim ip As New G2dInsPunti
               vicini(i).Interseca(vicini(j), ip)
               For k = 0 To ip.Numero - 1 : prova(ip.Punto(k)) : Next
            Next
         Next
      End If
      ' The point is rounded to the nearest grid node and accepted only within tol. With origin 0
      ' and step 1, (2.4, 3.6) gives (2, 4). Non-positive steps skip the grid.
      If Not trv AndAlso m_trap.TipoAttivo(CadTipoTrappola.Griglia) AndAlso m_trap.GriPassoX > 0 AndAlso m_trap.GriPassoY > 0 Then
         Dim o As G2dPunto = m_trap.GriOrigine
         prova(New G2dPunto(o.x + Math.Round((pr.x - o.x) / m_trap.GriPassoX) * m_trap.GriPassoX, o.y + Math.Round((pr.y - o.y) / m_trap.GriPassoY) * m_trap.GriPassoY))
      End If
      If Not trv AndAlso m_trap.TipoAttivo(CadTipoTrappola.EleVicino) Then
         For Each e In vicini
            Dim q As G2dPunto
            If e.Proietta(pr, q) Then prova(q)
         Next
      End If
      If Not trv AndAlso m_trap.TipoAttivo(CadTipoTrappola.Ortogonale) Then
         Dim k As G2dPunto = m_trap.PuntoChiave
         ' Always fires when enabled, with no tolerance. The point is moved onto the axis through
         ' PuntoChiave that is nearer: with key (0,0) and point (3,10), |3| < |10| gives (0,10).
         best = If(Math.Abs(pr.x - k.x) < Math.Abs(pr.y - k.y), New G2dPunto(k.x, pr.y), New G2dPunto(pr.x, k.y))
         trv = True
      End If
      trovato = trv
      Return best
   End Function
#End Region

#Region "Nodi e selezione"
   '  Mostra i nodi degli elementi che li hanno attivi e consente di bloccarli
   <DefaultValue(False)> Public Property CadNodiAttivi As Boolean
      Get
         Return m_nodi
      End Get
      Set(ByVal value As Boolean)
         m_nodi = value : Invalidate()
      End Set
   End Property
   <DefaultValue(6)> Public Property CadNodiDistanza As Integer
      Get
         Return m_ndist
      End Get
      Set(ByVal value As Integer)
         m_ndist = Math.Max(value, 1)
      End Set
   End Property
   '  Attiva i nodi di tutti gli elementi dei livelli selezionabili
   Public Sub CadNodiAttivaTutti()
      ' The list is rebuilt from visible elements on selectable layers that have at least one
      ' node; the locked pairs are left as they are.
      m_nodiEle.Clear()
      For Each e In m_dis.Elementi
         If m_dis.Visibile(e) AndAlso m_dis.Livelli(e.Livello).Selezionabile AndAlso e.PcNum > 0 Then m_nodiEle.Add(e)
      Next
      Invalidate()
   End Sub
   Public Sub CadNodiAttivaNessuno()
      m_nodiEle.Clear() : m_bloc.Clear()
      Invalidate()
   End Sub
   '  Blocca i nodi attivi vicini (entro CadNodiDistanza pixel) al punto reale p; restituisce il piu' vicino
   Public Function CadNodiBlocca(ByVal p As G2dPunto) As G2dPunto
      ' Previous locks are discarded. Every active node within the radius is locked, not only the
      ' nearest, so coincident nodes of adjacent elements move together. The nearest node is
      ' returned, or p when node mode is off or nothing is close.
      m_bloc.Clear()
      Dim tol As Double = CadLunghezzaRealeDaForm(m_ndist)
      Dim best As G2dPunto = p, dbest As Double = Double.MaxValue
      If m_nodi Then
         For Each e In m_nodiEle
            For i = 0 To e.PcNum - 1
               Dim d As Double = G2d.DistanzaPuntoPunto(p, e.PcVal(i))
               If d <= tol Then
                  m_bloc.Add(New KeyValuePair(Of CadElemento, Integer)(e, i))
                  If d < dbest Then dbest = d : best = e.PcVal(i)
               End If
            Next
         Next
      End If
      Invalidate()
      Return best
   End Function
   <Browsable(False)> Public ReadOnly Property CadNodiBloccati As Integer
      Get
         Return m_bloc.Count
      End Get
   End Property
   '  Sposta i nodi bloccati della traslazione d rispetto alle posizioni date (definitivo: pdef)
   Friend Function NodiBloccatiPosizioni() As List(Of G2dPunto)
      ' Snapshot of the locked nodes' positions, taken before a drag starts.
      Return m_bloc.Select(Function(kv) kv.Key.PcVal(kv.Value)).ToList()
   End Function
   ''' <summary>
   ''' Each node is set to its snapshot position plus d, so passing the same snapshot with the total
   ''' displacement at every move never accumulates error. pos must be parallel to m_bloc. A
   ''' definitive set also clears the locks, and afterwards m_dis is asked to signal the change.
   ''' </summary>
   Friend Sub NodiBloccatiImposta(ByVal pos As List(Of G2dPunto), ByVal d As G2dVettore, ByVal pdef As Boolean)
      For i = 0 To m_bloc.Count - 1
         m_bloc(i).Key.PcImposta(m_bloc(i).Value, pos(i) + d, pdef)
      Next
      If pdef Then m_bloc.Clear()
      m_dis.SegnalaCambiato()
   End Sub

   '  Seleziona l'elemento piu' vicino al punto reale (x, y) entro tol; restituisce quanti ne ha selezionati
   Public Function CadSelCreaUno(ByVal x As Double, ByVal y As Double, ByVal tol As Double) As Integer
      ' Here tol is a real length, unlike CadRicercaInfo, which takes pixels. Elements are only
      ' added, never removed, and one already selected is not added twice.
      Dim e As CadElemento = ElementoVicino(New G2dPunto(x, y), tol, False)
      If e Is Nothing Then Return 0
      If Not m_sel.Contains(e) Then m_sel.Add(e)
      Invalidate()
      Return 1
   End Function
   Public Sub CadSelNessuno()
      m_sel.Clear()
      Invalidate()
   End Sub
   <Browsable(False)> Public ReadOnly Property CadSelezione As IList(Of CadElemento)
      Get
         ' A read-only wrapper over the live list, so it reflects later selection changes.
         Return m_sel.AsReadOnly()
      End Get
   End Property

   ''' <summary>
   ''' leggibili picks which layer flag filters candidates: Leggibile for information lookup,
   ''' Selezionabile for selection. The nearest element with distance up to tol wins, and ties go to
   ''' the later element.
   ''' </summary>
   Private Function ElementoVicino(ByVal p As G2dPunto, ByVal tol As Double, ByVal leggibili As Boolean) As CadElemento
      Dim best As CadElemento = Nothing, dbest As Double = tol
      Using g As Graphics = CreateGraphics()
         Dim dis As New WGdiDisegnatore(g)
         Dim tr As G2dTrasf = m_dis.TrasfRealeFoglio()
         For Each e In m_dis.Elementi
            If Not m_dis.Visibile(e) Then Continue For
            Dim lv As CadLivelli.Livello = m_dis.Livelli(e.Livello)
            If If(leggibili, Not lv.Leggibile, Not lv.Selezionabile) Then Continue For
            Dim d As Double = e.Distanza(p, dis, tr, m_dis.Stili)
            If d <= dbest Then dbest = d : best = e
         Next
      End Using
      Return best
   End Function

   '
   '  Informazioni sull'elemento piu' vicino al punto (x, y) della finestra, entro r pixel:
   '  nome dell'elemento, sua chiave, informazioni sul punto e punto (sul foglio) piu' vicino.
   '  Restituisce False se non c'e' alcun elemento.
   '
   Public Function CadRicercaInfo(ByVal x As Integer, ByVal y As Integer, ByVal r As Integer, ByRef nome As String, ByRef chiave As String, Optional ByRef info As String = Nothing, Optional ByRef punto As G2dPunto = Nothing) As Boolean
      Dim pr As G2dPunto = CadPuntoRealeDaForm(x, y)
      Dim e As CadElemento = ElementoVicino(pr, CadLunghezzaRealeDaForm(r), True)
      ' The outputs are reset first, so on False the caller gets empty strings and punto holds the
      ' cursor position in sheet coordinates.
      nome = String.Empty : chiave = String.Empty : info = String.Empty
      punto = m_dis.TrasfRealeFoglio().Trasforma(pr)
      If e Is Nothing Then Return False
      nome = e.Nome
      chiave = e.Chiave
      Dim pf As G2dPunto = pr
      Using g As Graphics = CreateGraphics()
         ' The info is computed at the cursor point itself, before projection.
         info = e.InfoStringaPunto(pf, New WGdiDisegnatore(g), m_dis.TrasfRealeFoglio(), m_dis.Stili)
      End Using
      Dim q As G2dPunto
      ' When the element can project the point, punto becomes the nearest point on the element,
      ' again in sheet coordinates.
      If e.Proietta(pr, q) Then pf = q
      punto = m_dis.TrasfRealeFoglio().Trasforma(pf)
      Return True
   End Function
#End Region

#Region "Mouse"
   ''' <summary>
   ''' Besides building the event arguments, this stores the snap result that OnPaint draws.
   ''' </summary>
   Private Function Argomenti(ByVal e As MouseEventArgs) As ISCadMouseEventArgs
      Dim trovato As Boolean
      Dim pt As G2dPunto = CadTrappolaPunto(e.X, e.Y, trovato)
      m_ptrap = pt
      m_htrap = trovato
      Return New ISCadMouseEventArgs(e.Location, CadPuntoRealeDaForm(e.X, e.Y), pt, e.Button)
   End Function

   Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
      MyBase.OnMouseDown(e)
      ' Taking focus lets mouse wheel events reach this control.
      Focus()
      If e.Button = MouseButtons.Middle Then
         m_pan = True
         m_pan0 = e.Location
      End If
   End Sub
   Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
      MyBase.OnMouseUp(e)
      If e.Button = MouseButtons.Middle Then m_pan = False
   End Sub
   Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
      MyBase.OnMouseMove(e)
      ' While panning, no snapping is done and ISCadMouseMove is not raised.
      If m_pan Then
         CadVistaTrasla(e.X - m_pan0.X, e.Y - m_pan0.Y)
         m_pan0 = e.Location
         Return
      End If
      Dim a As ISCadMouseEventArgs = Argomenti(e)
      ' Repaints so the snap marker follows the mouse; this is cheap because the drawing is
      ' cached.
      Invalidate()
      RaiseEvent ISCadMouseMove(Me, a)
   End Sub
   Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
      MyBase.OnMouseClick(e)
      ' The middle button is reserved for panning and view fitting.
      If e.Button = MouseButtons.Middle Then Return
      RaiseEvent ISCadMouseClick(Me, Argomenti(e))
   End Sub
   Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
      MyBase.OnMouseDoubleClick(e)
      If e.Button = MouseButtons.Middle Then
         CadVistaOttimizza()
         Return
      End If
      RaiseEvent ISCadMouseDoubleClick(Me, Argomenti(e))
   End Sub
   Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
      MyBase.OnMouseWheel(e)
      ' Each notch zooms by 1.25 up or 0.8 down around the cursor, and 0.8 is 1/1.25, so zoom 2
      ' goes to 2.5 and back to 2.
      CadVistaScala(e.X, e.Y, m_zoom * If(e.Delta > 0, 1.25, 0.8))
   End Sub
   Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
      MyBase.OnMouseLeave(e)
      ' The snap marker is hidden when the pointer leaves the control.
      m_htrap = False
      Invalidate()
   End Sub
#End Region

   ' I moduli creati dal progettista delle finestre aprono e chiudono l'inizializzazione.
   Public Sub BeginInit() Implements ISupportInitialize.BeginInit
   End Sub
   ''' <summary>
   ''' Both ISupportInitialize members do nothing, so properties set between them take effect at
   ''' once.
   ''' </summary>
   Public Sub EndInit() Implements ISupportInitialize.EndInit
   End Sub

End Class
