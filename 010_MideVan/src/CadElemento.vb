''' <summary>
''' Base degli elementi di un disegno. Un elemento si disegna con le funzioni di Cad partendo dalle
''' coordinate reali: tr_rf porta dalle coordinate reali a quelle del foglio (mm), tr_fd dal foglio
''' al dispositivo (pixel). Le classi derivate ridefiniscono i membri che le riguardano; quelli
''' qui sotto valgono per un elemento senza punti caratteristici.
''' </summary>
<Serializable()> Public MustInherit Class CadElemento

   ''' <summary>
   ''' New elements are black and centred unless a setter or CopiaBase changes these values.
   ''' </summary>
   Private m_col As Color = Color.Black
   Private m_all As G2d.Allineamento = G2d.Allineamento.Centrato
   Private m_liv As Integer
   ''' <summary>
   ''' It starts empty, and the Chiave setter keeps it non-Nothing.
   ''' </summary>
   Private m_chi As String = String.Empty
   '  indici degli stili usati dall'elemento (-1: stile attivo)
   Private m_sti As New Dictionary(Of CadStile.TipologiaStile, Integer)

   '  Livello a cui appartiene l'elemento
   Public Property Livello As Integer
      Get
         Return m_liv
      End Get
      Set(ByVal value As Integer)
         m_liv = value
      End Set
   End Property

   '  Nome dato all'elemento quando e' stato aggiunto al disegno (le informazioni che lo identificano)
   Public Property Chiave As String
      Get
         Return m_chi
      End Get
      Set(ByVal value As String)
         ' Nothing is stored as an empty string, so Chiave never returns Nothing.
         m_chi = If(value, String.Empty)
      End Set
   End Property

   Public Overridable ReadOnly Property Nome As String
      Get
         ' The default name is the runtime class name. CadLinea overrides it.
         Return Me.GetType().Name
      End Get
   End Property
   Public Overridable Property Colore As Color
      Get
         Return m_col
      End Get
      Set(ByVal value As Color)
         m_col = value
      End Set
   End Property
   Public Overridable Property Allineamento As G2d.Allineamento
      Get
         Return m_all
      End Get
      Set(ByVal value As G2d.Allineamento)
         m_all = value
      End Set
   End Property

   '  Stabilisce se l'elemento ha limiti (nelle coordinate del foglio se fog)
   Public Overridable ReadOnly Property HaLimiti(ByVal fog As Boolean) As Boolean
      Get
         Return True
      End Get
   End Property

   '
   '  Stili
   '
   Public Overridable Function StileUsa(ByVal ts As CadStile.TipologiaStile, ByVal ind As Integer) As Boolean
      ' This is True only when an index is explicitly recorded for the tipologia and equals ind.
      ' An element with no entry never matches.
      Return m_sti.ContainsKey(ts) AndAlso m_sti(ts) = ind
   End Function
   Public Overridable Sub StileSostituisci(ByVal ts As CadStile.TipologiaStile, ByVal ind As Integer, ByVal ind_nuovo As Integer)
      ' Only elements that use exactly ind are redirected, so one call renumbers every user of a
      ' style without touching others.
      If StileUsa(ts, ind) Then m_sti(ts) = ind_nuovo
   End Sub
   Public Overridable Sub StileAssegna(ByVal ts As CadStile.TipologiaStile, ByVal ind As Integer)
      ' Recording -1 makes the element follow whatever style is active when it is drawn.
      m_sti(ts) = ind
   End Sub
   Protected Function IndiceStile(ByVal ts As CadStile.TipologiaStile) As Integer
      Dim i As Integer
      ' A missing entry also gives -1.
      If m_sti.TryGetValue(ts, i) Then Return i
      Return -1
   End Function
   '  Stile dell'elemento preso dall'insieme; Nothing se l'elemento non usa la tipologia
   Protected Function StileDa(ByVal ist As CadInsStili, ByVal ts As CadStile.TipologiaStile) As CadStile
      ' With no entry for the tipologia the result is Nothing, and the element draws without that
      ' style.
      If ist Is Nothing OrElse Not m_sti.ContainsKey(ts) Then Return Nothing
      ' CadInsStili.Stile resolves -1 and out-of-range indices to the active style of the
      ' tipologia.
      Dim s As CadStile = ist.Stile(ts, m_sti(ts))
      ' Hidden styles are returned as Nothing, so drawing code treats them as unassigned.
      If s IsNot Nothing AndAlso Not s.Visibile Then Return Nothing
      Return s
   End Function

   '
   '  Punti caratteristici: nodi (traslabili uno per uno), punti medi, punti di rotazione e traslazione
   '
   Public Overridable ReadOnly Property PcNum As Integer
      Get
         Return 0
      End Get
   End Property
   Public Overridable ReadOnly Property PcVal(ByVal i As Integer) As G2dPunto
      Get
         Return G2dPunto.Zero
      End Get
   End Property
   Public Overridable Function PcImposta(ByVal i As Integer, ByVal pc As G2dPunto, ByVal pdef As Boolean) As Boolean
      Return False
   End Function
   Public Overridable ReadOnly Property PmNum As Integer
      Get
         Return 0
      End Get
   End Property
   Public Overridable ReadOnly Property PmVal(ByVal i As Integer) As G2dPunto
      Get
         Return G2dPunto.Zero
      End Get
   End Property
   Public Overridable ReadOnly Property PtRot As G2dPunto
      Get
         Return G2dPunto.Zero
      End Get
   End Property
   Public Overridable ReadOnly Property PtRotAttivo As Boolean
      Get
         Return False
      End Get
   End Property
   Public Overridable Function PtRotImposta(ByVal p As G2dPunto, ByVal pdef As Boolean) As Boolean
      Return False
   End Function
   Public Overridable ReadOnly Property PtTra As G2dPunto
      Get
         ' The translation point defaults to the first node. Elements without nodes cannot be
         ' moved this way.
         If PcNum > 0 Then Return PcVal(0)
         Return G2dPunto.Zero
      End Get
   End Property
   Public Overridable ReadOnly Property PtTraAttivo As Boolean
      Get
         Return PcNum > 0
      End Get
   End Property
   '  Trasla l'elemento portando PtTra in p
   Public Overridable Function PtTraImposta(ByVal p As G2dPunto, ByVal pdef As Boolean) As Boolean
      If Not PtTraAttivo Then Return False
      ' The offset that carries the current translation point onto p.
      Dim d As G2dVettore = p - PtTra
      ' A pure translation by d, applied through Trasforma, so each derived class moves its own
      ' data.
      Trasforma(New G2dTrasf(1, 0, 0, 1, d.u, d.v))
      Return True
   End Function

   '
   '  Limiti: in coordinate reali, o sul foglio comprese le parti disegnate con gli stili
   '
   Public Overridable Function Limiti() As G2dRett
      ' The union of all nodes. An element with no nodes returns the null rectangle.
      Dim r As G2dRett = G2dRett.Nullo
      For i = 0 To PcNum - 1
         r.Includi(PcVal(i))
      Next
      Return r
   End Function
   Public Overridable Function Limiti(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal ist As CadInsStili) As G2dRett
      Dim r As G2dRett = Limiti()
      ' A null rectangle is returned untransformed, so callers can still test EsNullo.
      If Not r.EsNullo Then r.Trasforma(tr_rf)
      Return r
   End Function

   '
   '  Informazioni
   '
   Public Overridable ReadOnly Property InfoStringa As String
      Get
         Return Nome
      End Get
   End Property
   Public Overridable Function InfoStringaPunto(ByRef pf As G2dPunto, ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal ist As CadInsStili) As String
      Return InfoStringa
   End Function

   '
   '  Intersezioni, distanza, proiezione. Le linee dell'elemento sono quelle di Lati (se ne ha).
   '
   Protected Overridable Function Lati() As G2dPolilinea
      ' Nothing means the element has no lines. Interseca then returns 0, Distanza falls back to
      ' the nodes and Proietta returns False.
      Return Nothing
   End Function

   Public Overridable Function Interseca(ByVal lin As IG2dLinea) As Boolean
      Return Interseca(lin, New G2dInsPunti) > 0
   End Function
   Public Overridable Function Interseca(ByVal lin As IG2dLinea, ByVal ip As G2dInsPunti) As Integer
      Dim pl As G2dPolilinea = Lati()
      If pl Is Nothing Then Return 0
      Dim n As Integer = 0
      Dim seg As G2dSegmento = TryCast(lin, G2dSegmento)
      ' A segment is tested in one call.
      If seg IsNot Nothing Then Return pl.Interseca(seg.P1, seg.P2, ip)
      Dim pl2 As G2dPolilinea = TryCast(lin, G2dPolilinea)
      ' For a polyline, each pair of consecutive vertices of lin is tested and the counts are
      ' added. Other IG2dLinea kinds give 0.
      If pl2 IsNot Nothing Then
         For i = 0 To pl2.NumVertici - 2
            n += pl.Interseca(pl2.Vertice(i), pl2.Vertice(i + 1), ip)
         Next
      End If
      Return n
   End Function
   Public Overridable Function Interseca(ByVal ele As CadElemento) As Boolean
      Return Interseca(ele, New G2dInsPunti) > 0
   End Function
   Public Overridable Function Interseca(ByVal ele As CadElemento, ByVal ip As G2dInsPunti) As Integer
      ' The other element's lines are used. The cast selects the IG2dLinea overload instead of
      ' this one.
      Dim pl As G2dPolilinea = ele.Lati()
      If pl Is Nothing Then Return 0
      Return Interseca(CType(pl, IG2dLinea), ip)
   End Function
   Public Overridable Function Interseca(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto, ByVal dis As WGdiDisegnatore, ByVal tr As G2dTrasf, ByVal ist As CadInsStili) As Boolean
      Return Interseca(p0, p1, New G2dInsPunti, dis, tr, ist) > 0
   End Function
   Public Overridable Function Interseca(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto, ByVal ip As G2dInsPunti, ByVal dis As WGdiDisegnatore, ByVal tr As G2dTrasf, ByVal ist As CadInsStili) As Integer
      ' dis, tr and ist are not used here; overrides in derived classes receive them.
      Return Interseca(New G2dSegmento(p0, p1), ip)
   End Function
   '  Distanza (reale) del punto p0 dall'elemento
   Public Overridable Function Distanza(ByVal p0 As G2dPunto, ByVal dis As WGdiDisegnatore, ByVal tr As G2dTrasf, ByVal ist As CadInsStili) As Double
      Dim pl As G2dPolilinea = Lati()
      ' With no lines, the nearest node is used. An element with neither lines nor nodes returns
      ' Double.MaxValue.
      If pl IsNot Nothing Then Return pl.Distanza(p0)
      Dim d As Double = Double.MaxValue
      For i = 0 To PcNum - 1
         d = Math.Min(d, G2d.DistanzaPuntoPunto(p0, PcVal(i)))
      Next
      Return d
   End Function
   '  Punto dell'elemento piu' vicino a p
   Public Overridable Function Proietta(ByVal p As G2dPunto, ByRef ppr As G2dPunto) As Boolean
      Dim pl As G2dPolilinea = Lati()
      If pl Is Nothing OrElse pl.NumVertici < 2 Then Return False
      Dim i1, i2 As Integer
      Dim d As Double
      If Not pl.LatoVicino(p, i1, i2, d) Then Return False
      Dim a As G2dPunto = pl.Vertice(i1)
      Dim b As G2dPunto = pl.Vertice(i2)
      Dim ab As G2dVettore = b - a
      Dim l2 As Double = ab.u * ab.u + ab.v * ab.v
      Dim t As Double = 0
      ' The projection parameter on the nearest side is clamped to [0,1], so the point stays on
      ' the side. A zero-length side gives its first vertex. Example: a = (0,0), b = (10,0), p =
      ' (12,3) give t = 1.2, clamped to 1, so the result is (10,0).
      If l2 > 0 Then t = Math.Min(Math.Max(((p.x - a.x) * ab.u + (p.y - a.y) * ab.v) / l2, 0.0), 1.0)
      ppr = New G2dPunto(a.x + t * ab.u, a.y + t * ab.v)
      Return True
   End Function

   Public MustOverride Sub Trasforma(ByVal tr As G2dTrasf)
   Public MustOverride Function Clone() As CadElemento

   '  Disegno dell'elemento
   Protected MustOverride Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
   Friend Sub Disegna(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
      ' This Friend entry point is how the rest of the assembly draws an element. Each class
      ' supplies its drawing in DisegnaElemento.
      DisegnaElemento(dis, tr_rf, tr_fd, ist, opzd)
   End Sub

   '  Copia dei dati comuni (per Clone delle derivate)
   Protected Function CopiaBase(ByVal c As CadElemento) As CadElemento
      ' The fields of the new instance are set directly, since they are private to this class.
      c.m_col = m_col
      c.m_all = m_all
      c.m_liv = m_liv
      c.m_chi = m_chi
      ' The style map is copied, so changing a clone's styles leaves the original as it is.
      c.m_sti = New Dictionary(Of CadStile.TipologiaStile, Integer)(m_sti)
      Return c
   End Function
End Class
