''' <summary>
''' Disegno CAD: elementi su livelli, stili, colore di sfondo e scala del foglio. Gli elementi si
''' aggiungono al livello attivo con gli stili attivi, salvo indicare l'indice dello stile.
''' </summary>
Public Interface ICadDisegno
   ''' <summary>
   ''' Shared style set; each new element takes its style indices from it. When a style changes, the
   ''' drawing raises Cambiato, through the handler attached in the constructor.
   ''' </summary>
   ReadOnly Property Stili As CadInsStili
   ReadOnly Property Livelli As CadLivelli
   Property ColoreSfondo As Color
   ''' <summary>
   ''' Elements are listed in insertion order, which is also the order in which Disegna draws them.
   ''' Callers cannot modify this list; they add elements through the Aggiungi methods and remove
   ''' them through Elimina or the Svuota methods.
   ''' </summary>
   ReadOnly Property Elementi As IList(Of CadElemento)

   Function AggiungiElemento(ByVal ele As CadElemento) As CadElemento
   ''' <summary>
   ''' For every Aggiungi method, a style index of -1 means the active style of that kind. A colour
   ''' left at its default Nothing becomes black.
   ''' </summary>
   Function AggiungiSegmento(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento
   Function AggiungiRetta(ByVal p As G2dPunto, ByVal direzione As G2dVettore, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento
   Function AggiungiPolilinea(ByVal pl As G2dPolilinea, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento
   Function AggiungiPoligono(ByVal pg As G2dPoligono, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1, Optional ByVal indRetino As Integer = -1) As CadElemento
   Function AggiungiCerchio(ByVal centro As G2dPunto, ByVal raggio As Double, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1, Optional ByVal indRetino As Integer = -1) As CadElemento
   Function AggiungiArco(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p3 As G2dPunto, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento
   Function AggiungiTesto(ByVal p As G2dPunto, ByVal testo As String, Optional ByVal angolo As Double = 0, Optional ByVal all As G2d.Allineamento = Nothing, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTesto As Integer = -1) As CadElemento
   Function AggiungiCasellaTesto(ByVal p As G2dPunto, ByVal base As Double, ByVal altezza As Double, ByVal testo As String, Optional ByVal angolo As Double = 0, Optional ByVal all As G2d.Allineamento = Nothing, Optional ByVal adt As Cad.MCAdattamento = Cad.MCAdattamento.Nessuno, Optional ByVal margini As G2d.MarginiRett = Nothing, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTesto As Integer = -1) As CadElemento
   Function AggiungiQuota(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p3 As G2dPunto, Optional ByVal tipo As Cad.TipoQuota = Cad.TipoQuota.Lineare, Optional ByVal all As G2d.Allineamento = Nothing, Optional ByVal testo As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indQuota As Integer = -1) As CadElemento
   Function AggiungiVettore(ByVal p As G2dPunto, ByVal v As G2dVettore, Optional ByVal inCoda As Boolean = True, Optional ByVal testo As String = "", Optional ByVal all As G2d.Allineamento = Nothing, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indVettore As Integer = -1) As CadElemento

   Function LunghezzaRealeDaStile(ByVal lunghezza As Double, ByVal ds As Cad.DimensioniStile) As Double
   Sub SvuotaLivelloAttivo()
   Sub SvuotaTutto()
   Function ImmagineBitmap(ByVal dimpix As Integer) As Bitmap
   Sub ScriviDxf(ByVal tw As IO.TextWriter, ByVal opz As Cad.OpzEsportaDxf)
End Interface

Public Class CadDisegno
   Implements ICadDisegno

   ''' <summary>
   ''' Element order matters: later elements are painted over earlier ones.
   ''' </summary>
   Private m_ele As New List(Of CadElemento)
   Private m_sti As New CadInsStili
   Private m_liv As New CadLivelli
   Private m_cos As Color = Color.White
   ''' <summary>
   ''' With scale 1 and origin zero, one real unit maps to one mm of sheet.
   ''' </summary>
   Private m_sca As Double = 1.0
   Private m_ori As G2dPunto = G2dPunto.Zero

   '  Il disegno e' cambiato (elementi o stili)
   Public Event Cambiato As EventHandler

   Public Sub New()
      ' Forwards any style change as a drawing change, so subscribers only need to listen to
      ' Cambiato.
      AddHandler m_sti.StileCambiato, Sub(s, e) RaiseEvent Cambiato(Me, EventArgs.Empty)
   End Sub

   Friend Sub SegnalaCambiato()
      RaiseEvent Cambiato(Me, EventArgs.Empty)
   End Sub

   Public ReadOnly Property Stili As CadInsStili Implements ICadDisegno.Stili
      Get
         Return m_sti
      End Get
   End Property
   Public ReadOnly Property Livelli As CadLivelli Implements ICadDisegno.Livelli
      Get
         Return m_liv
      End Get
   End Property
   Public Property ColoreSfondo As Color Implements ICadDisegno.ColoreSfondo
      Get
         Return m_cos
      End Get
      Set(ByVal value As Color)
         m_cos = value
         SegnalaCambiato()
      End Set
   End Property
   Public ReadOnly Property Elementi As IList(Of CadElemento) Implements ICadDisegno.Elementi
      Get
         ' The read-only wrapper is a view over m_ele, so it still reflects elements added after
         ' it was obtained.
         Return m_ele.AsReadOnly()
      End Get
   End Property

   '  Scala del foglio: mm del foglio per unita' reale, con l'origine reale (x0, y0) nell'origine del foglio
   Public Sub ImpostaScala(ByVal scala As Double, ByVal x0 As Double, ByVal y0 As Double)
      ' A zero or negative scale is ignored silently: nothing changes and no event is raised.
      If scala <= 0 Then Exit Sub
      m_sca = scala
      m_ori = New G2dPunto(x0, y0)
      SegnalaCambiato()
   End Sub
   Public ReadOnly Property Scala As Double
      Get
         Return m_sca
      End Get
   End Property
   Public Function TrasfRealeFoglio() As G2dTrasf
      ' Scales by m_sca and translates so the real point (x0, y0) lands on the sheet origin.
      ' Example: scale 0.01 and origin (1000, 500) send the real point (1500, 700) to sheet (5, 2)
      ' mm.
      Return New G2dTrasf(m_sca, 0, 0, m_sca, -m_sca * m_ori.x, -m_sca * m_ori.y)
   End Function

   '
   '  Aggiunta degli elementi
   '
   Public Function AggiungiElemento(ByVal ele As CadElemento) As CadElemento Implements ICadDisegno.AggiungiElemento
      ' Any level already set on ele is overwritten, so elements always land on the level active
      ' at the moment they are added.
      ele.Livello = m_liv.IndiceAttivo
      m_ele.Add(ele)
      SegnalaCambiato()
      Return ele
   End Function
   Private Function Aggiungi(ByVal ele As CadElemento, ByVal nome As String, ByVal colore As Color, ParamArray stili() As KeyValuePair(Of CadStile.TipologiaStile, Integer)) As CadElemento
      ele.Chiave = nome
      ' A Color left at its default value is Empty, so a caller that omits the colour gets black.
      ele.Colore = If(colore.IsEmpty, Color.Black, colore)
      For Each s In stili
         ' A negative index selects the active style of that kind at insertion time. Example:
         ' indTratto = -1 stores m_sti.IndiceAttivo(Tratteggio). Later changes to the active style
         ' do not affect the element.
         ele.StileAssegna(s.Key, If(s.Value >= 0, s.Value, m_sti.IndiceAttivo(s.Key)))
      Next
      Return AggiungiElemento(ele)
   End Function
   ''' <summary>
   ''' Pairs a style kind with an index so Aggiungi can take any number of styles through its
   ''' ParamArray.
   ''' </summary>
   Private Shared Function Sti(ByVal ts As CadStile.TipologiaStile, ByVal ind As Integer) As KeyValuePair(Of CadStile.TipologiaStile, Integer)
      Return New KeyValuePair(Of CadStile.TipologiaStile, Integer)(ts, ind)
   End Function
   Private Shared Function All(ByVal a As G2d.Allineamento) As G2d.Allineamento
      Return a
   End Function

   Public Function AggiungiSegmento(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiSegmento
      Return Aggiungi(New CadLinea(New G2dPolilinea({p1, p2})), nome, colore, Sti(CadStile.TipologiaStile.Tratteggio, indTratto))
   End Function
   '  Retta per p con la direzione data
   Public Function AggiungiRetta(ByVal p As G2dPunto, ByVal direzione As G2dVettore, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiRetta
      ' The line is stored as a two-point polyline from p to p + direzione, with the extra
      ' constructor flag set to True. The length of direzione only fixes where the second point
      ' lies.
      Return Aggiungi(New CadLinea(New G2dPolilinea({p, p + direzione}), True), nome, colore, Sti(CadStile.TipologiaStile.Tratteggio, indTratto))
   End Function
   Public Function AggiungiPolilinea(ByVal pl As G2dPolilinea, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiPolilinea
      Return Aggiungi(New CadLinea(pl.Clone()), nome, colore, Sti(CadStile.TipologiaStile.Tratteggio, indTratto))
   End Function
   Public Function AggiungiPoligono(ByVal pg As G2dPoligono, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1, Optional ByVal indRetino As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiPoligono
      ' Closed shapes receive two styles, a dash style and a hatch style, each resolved separately
      ' against the active styles.
      Return Aggiungi(New CadLinea(pg.Clone()), nome, colore, Sti(CadStile.TipologiaStile.Tratteggio, indTratto), Sti(CadStile.TipologiaStile.Retino, indRetino))
   End Function
   Public Function AggiungiCerchio(ByVal centro As G2dPunto, ByVal raggio As Double, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1, Optional ByVal indRetino As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiCerchio
      ' Like the polygon, the circle takes both a dash index and a hatch index.
      Return Aggiungi(New CadCerchio(centro, raggio), nome, colore, Sti(CadStile.TipologiaStile.Tratteggio, indTratto), Sti(CadStile.TipologiaStile.Retino, indRetino))
   End Function
   Public Function AggiungiArco(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p3 As G2dPunto, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTratto As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiArco
      Return Aggiungi(New CadArco(p1, p2, p3), nome, colore, Sti(CadStile.TipologiaStile.Tratteggio, indTratto))
   End Function
   Public Function AggiungiTesto(ByVal p As G2dPunto, ByVal testo As String, Optional ByVal angolo As Double = 0, Optional ByVal all As G2d.Allineamento = Nothing, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTesto As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiTesto
      Return Aggiungi(New CadTesto(p, testo, angolo, all), nome, colore, Sti(CadStile.TipologiaStile.Testo, indTesto))
   End Function
   Public Function AggiungiCasellaTesto(ByVal p As G2dPunto, ByVal base As Double, ByVal altezza As Double, ByVal testo As String, Optional ByVal angolo As Double = 0, Optional ByVal all As G2d.Allineamento = Nothing, Optional ByVal adt As Cad.MCAdattamento = Cad.MCAdattamento.Nessuno, Optional ByVal margini As G2d.MarginiRett = Nothing, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indTesto As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiCasellaTesto
      Return Aggiungi(New CadCasellaTesto(p, base, altezza, testo, angolo, all, adt, margini), nome, colore, Sti(CadStile.TipologiaStile.Testo, indTesto))
   End Function
   Public Function AggiungiQuota(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p3 As G2dPunto, Optional ByVal tipo As Cad.TipoQuota = Cad.TipoQuota.Lineare, Optional ByVal all As G2d.Allineamento = Nothing, Optional ByVal testo As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indQuota As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiQuota
      ' Dimensions take no name parameter; their key is always the empty string.
      Return Aggiungi(New CadQuota(p1, p2, p3, tipo, all, testo), String.Empty, colore, Sti(CadStile.TipologiaStile.Quota, indQuota))
   End Function
   Public Function AggiungiVettore(ByVal p As G2dPunto, ByVal v As G2dVettore, Optional ByVal inCoda As Boolean = True, Optional ByVal testo As String = "", Optional ByVal all As G2d.Allineamento = Nothing, Optional ByVal nome As String = "", Optional ByVal colore As Color = Nothing, Optional ByVal indVettore As Integer = -1) As CadElemento Implements ICadDisegno.AggiungiVettore
      Return Aggiungi(New CadVettore(p, v, inCoda, testo, all), nome, colore, Sti(CadStile.TipologiaStile.Vettore, indVettore))
   End Function

   '  Lunghezza reale che corrisponde alla lunghezza di uno stile con dimensioni ds (la vista e' il
   '  foglio che contiene tutto il disegno; le dimensioni grafiche valgono come mm del foglio)
   Public Function LunghezzaRealeDaStile(ByVal lunghezza As Double, ByVal ds As Cad.DimensioniStile) As Double Implements ICadDisegno.LunghezzaRealeDaStile
      ' Converts a size expressed in a style's units into real units, so callers can place
      ' geometry that matches what a style will draw.
      Select Case ds
         Case Cad.DimensioniStile.Assolute
            Return lunghezza
         Case Cad.DimensioniStile.PercentualeVista
            Dim rf As G2dRett
            ' A throwaway 1x1 bitmap provides a Graphics object for measuring. Only real geometry
            ' is measured, so style-drawn parts such as text do not enter the extents.
            Using bm As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bm)
               rf = LimitiFoglio(New WGdiDisegnatore(g), True)
            End Using
            If rf.EsNullo Then Return 0
            ' The value is read as a percentage of the sheet diagonal, then converted to real
            ' units. Example: extents of 300 x 400 mm give a 500 mm diagonal; lunghezza 2 gives 10
            ' mm, and at scale 0.01 that is 1000 real units.
            Return lunghezza / 100.0 * Math.Sqrt(rf.Base ^ 2 + rf.Altezza ^ 2) / m_sca
         Case Else
            ' Any other kind is treated as mm of sheet. Example: 5 mm at scale 0.02 gives 250 real
            ' units.
            Return lunghezza / m_sca
      End Select
   End Function

   '
   '  Svuotamento
   '
   Public Sub SvuotaLivelloAttivo() Implements ICadDisegno.SvuotaLivelloAttivo
      Dim la As Integer = m_liv.IndiceAttivo
      ' The active index is copied into a local before the lambda runs. Only elements are removed;
      ' the level itself remains.
      m_ele.RemoveAll(Function(e) e.Livello = la)
      SegnalaCambiato()
   End Sub
   Public Sub SvuotaTutto() Implements ICadDisegno.SvuotaTutto
      ' Clears elements, levels and every style. Compare SvuotaLivelliEStili, which keeps
      ' protected styles.
      m_ele.Clear()
      m_liv.Svuota()
      m_sti.Svuota()
      SegnalaCambiato()
   End Sub
   '  Elimina gli elementi dei livelli e gli stili non protetti, poi i livelli stessi
   Public Sub SvuotaLivelliEStili()
      m_ele.Clear()
      m_liv.Svuota()
      m_sti.EliminaNonProtetti()
      SegnalaCambiato()
   End Sub
   Public Sub Elimina(ByVal ele As CadElemento)
      ' If ele is not in the list, nothing is removed, but Cambiato is still raised.
      m_ele.Remove(ele)
      SegnalaCambiato()
   End Sub

   '
   '  Disegno
   '
   Friend Function Visibile(ByVal ele As CadElemento) As Boolean
      ' An element whose level index is beyond the current level count is treated as hidden rather
      ' than raising an error.
      Return ele.Livello < m_liv.Numero AndAlso m_liv(ele.Livello).Visibile
   End Function

   '  Limiti sul foglio (mm) degli elementi visibili; soloReali: senza le parti disegnate con gli stili
   Public Function LimitiFoglio(ByVal dis As WGdiDisegnatore, Optional ByVal soloReali As Boolean = False) As G2dRett
      ' Starts from the null rectangle and grows by inclusion. With no visible elements the result
      ' stays null, and callers check EsNullo.
      Dim r As G2dRett = G2dRett.Nullo
      Dim tr As G2dTrasf = TrasfRealeFoglio()
      For Each e In m_ele
         If Not Visibile(e) OrElse Not e.HaLimiti(True) Then Continue For
         Dim re As G2dRett
         If soloReali Then
            re = e.Limiti()
            ' Real extents are mapped to the sheet only when they exist; a null rectangle is left
            ' untouched.
            If Not re.EsNullo Then re.Trasforma(tr)
         Else
            ' The style-aware extents need the drawer to measure parts drawn with styles, such as
            ' text and arrowheads.
            re = e.Limiti(dis, tr, m_sti)
         End If
         If Not re.EsNullo Then r.Includi(re)
      Next
      Return r
   End Function

   '  Trasformazione dal foglio ai pixel che fa stare il rettangolo rf nel rettangolo rp
   Public Shared Function TrasfAdatta(ByVal rf As G2dRett, ByVal rp As Rectangle) As G2dTrasf
      ' The 1e-6 floor keeps a flat or point-sized rectangle from causing a division by zero.
      Dim b As Double = Math.Max(rf.Base, 0.000001), h As Double = Math.Max(rf.Altezza, 0.000001)
      ' One factor for both axes preserves proportions; the tighter axis decides. Example: a 200 x
      ' 100 mm sheet fitted into 400 x 400 px gives k = min(2, 4) = 2.
      Dim k As Double = Math.Min(rp.Width / b, rp.Height / h)
      Dim cx As Double = (rf.PMin.x + rf.PMax.x) / 2, cy As Double = (rf.PMin.y + rf.PMax.y) / 2
      ' The negative y factor turns sheet y-up into pixel y-down. The offsets put the centre of rf
      ' on the centre of rp; in the example above the sheet centre goes to pixel (200, 200).
      Return New G2dTrasf(k, 0, 0, -k, rp.X + rp.Width / 2.0 - k * cx, rp.Y + rp.Height / 2.0 + k * cy)
   End Function

   Public Sub Disegna(ByVal gr As Graphics, ByVal tr_fd As G2dTrasf, ByVal opzd As Cad.OpzDisegno)
      Dim dis As New WGdiDisegnatore(gr)
      Dim tr As G2dTrasf = TrasfRealeFoglio()
      gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
      gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
      ' Iterates over a copy, so changes made to the list while drawing do not break the
      ' enumeration.
      For Each e In m_ele.ToList()
         If Not Visibile(e) Then Continue For
         ' While an export is recording, each element is tagged with its level name before it is
         ' drawn.
         If Cad.Registratore IsNot Nothing Then Cad.Registratore.Livello = m_liv(e.Livello).Nome
         e.Disegna(dis, tr, tr_fd, m_sti, opzd)
      Next
   End Sub

   Public Function ImmagineBitmap(ByVal dimpix As Integer) As Bitmap Implements ICadDisegno.ImmagineBitmap
      ' The longest side of the image is never smaller than 16 pixels.
      dimpix = Math.Max(dimpix, 16)
      Dim rf As G2dRett
      Using bm0 As New Bitmap(1, 1), g0 As Graphics = Graphics.FromImage(bm0)
         rf = LimitiFoglio(New WGdiDisegnatore(g0))
      End Using
      ' An empty drawing still yields a blank bitmap of the background colour.
      If rf.EsNullo Then rf = New G2dRett(0, 0, 1, 1)
      Dim b As Double = Math.Max(rf.Base, 0.000001), h As Double = Math.Max(rf.Altezza, 0.000001)
      ' The longer side gets dimpix pixels and the other side is scaled proportionally, with a
      ' minimum of 1. Example: 300 x 100 mm at dimpix 600 gives 600 x 200 px.
      Dim w As Integer = If(b >= h, dimpix, Math.Max(CInt(dimpix * b / h), 1))
      Dim hp As Integer = If(b >= h, Math.Max(CInt(dimpix * h / b), 1), dimpix)
      Dim bm As New Bitmap(w, hp)
      Using g As Graphics = Graphics.FromImage(bm)
         g.Clear(m_cos)
         ' The view size is the diagonal of the sheet extents, in mm.
         Dim opzd As New Cad.OpzDisegno With {.DimensioneVista = Math.Sqrt(b * b + h * h)}
         ' Leaves a 2-pixel border on every side.
         Disegna(g, TrasfAdatta(rf, New Rectangle(2, 2, w - 4, hp - 4)), opzd)
      End Using
      Return bm
   End Function

   '  Esporta il disegno in DXF (coordinate reali)
   Public Sub ScriviDxf(ByVal tw As IO.TextWriter, ByVal opz As Cad.OpzEsportaDxf) Implements ICadDisegno.ScriviDxf
      ' Missing options fall back to a new default options object.
      If opz Is Nothing Then opz = New Cad.OpzEsportaDxf
      Dim reg As New CadRegistratore(opz.EsportaRetini)
      Dim ltr As G2dTrasf = TrasfRealeFoglio()
      Dim rf As G2dRett
      Using bm As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bm)
         rf = LimitiFoglio(New WGdiDisegnatore(g))
         ' When there is nothing to measure, a fixed view size of 100 is used instead of the
         ' diagonal.
         Dim opzd As New Cad.OpzDisegno With {.Esportazione = True, .DimensioneVista = If(rf.EsNullo, 100.0, Math.Sqrt(rf.Base ^ 2 + rf.Altezza ^ 2))}
         '  un pixel per mm di foglio, asse y verso il basso
         Cad.Registratore = reg
         ' Registratore is shared state read by Disegna. The Finally clears it even when drawing
         ' fails, so later screen drawing is not recorded.
         Try
            Disegna(g, New G2dTrasf(1, 0, 0, -1, 0, 0), opzd)
         Finally
            Cad.Registratore = Nothing
         End Try
      End Using
      Dim nomi As New List(Of String)
      ' Names are collected in index order, matching the level indices stored on the elements.
      For i = 0 To m_liv.Numero - 1
         nomi.Add(m_liv(i).Nome)
      Next
      ' Writes what the recorder captured during the drawing pass, together with the level names
      ' and options.
      DXFScrittore.Scrivi(tw, reg, nomi, opz)
   End Sub
   Public Sub SalvaDxf(ByVal nomefile As String, Optional ByVal opz As Cad.OpzEsportaDxf = Nothing)
      ' Overwrites any existing file and writes text in the system's default encoding.
      Using sw As New IO.StreamWriter(nomefile, False, Text.Encoding.Default)
         ScriviDxf(sw, opz)
      End Using
   End Sub
End Class
