'
' Proxy per la sezione dei muri
'
Friend MustInherit Class PrxSezione : Inherits MideVan.CadElemento

   '
   ' Dati membro
   '
   Protected m_psez As Integer
   ''' <summary>
   ''' When True, edge lengths and overall width and height are drawn and also counted in Limiti.
   ''' </summary>
   Protected m_dquo As Boolean
   ''' <summary>
   ''' When True, the data box with area, inertia and centroid is drawn to the right of the
   ''' section.
   ''' </summary>
   Protected m_ddat As Boolean

   '
   ' Inizializzazione
   '
   Friend Sub New(psez As Integer, dquo As Boolean, ddat As Boolean)
      m_psez = psez
      m_dquo = dquo
      m_ddat = ddat
   End Sub

   '
   ' Puntatore alla sezione
   '
   Friend ReadOnly Property Puntatore As Integer
      Get
         Return m_psez
      End Get
   End Property

   '
   ' Proprietà che restituisce la condizione indicante
   ' se disegnare le quote della sezione
   '
   Friend ReadOnly Property DisegnaQuote As Boolean
      Get
         Return m_dquo
      End Get
   End Property

   '
   ' Proprietà indicizzata che restituisce le coordinate del vertice
   ' di un contorno o di un foro, indicati con pcon e pver
   '
   '
   ' Vertice pver del contorno pcon, come punto di controllo
   '
   Friend Overloads ReadOnly Property PcVal(pcon As Integer, pver As Integer) As MideVan.G2dPunto
      Get
         Return Vertice(pcon, pver)
      End Get
   End Property

   Default Friend Property Vertice(pcon As Integer, pver As Integer) As MideVan.G2dPunto
      Get
         ' The section's z coordinate becomes x and its y coordinate becomes y. The same
         ' mapping is used wherever vertices are written back.
         Dim v As New MideVan.G2dPunto(se2_zver(m_psez, pcon, pver), se2_yver(m_psez, pcon, pver))
         Return v
      End Get
      Set(value As MideVan.G2dPunto)
         ' Writes straight into the section data, not into any cached copy. A subclass holding
         ' vertices will not see this change until it rereads them.
         se2_zver(m_psez, pcon, pver) = value.x
         se2_yver(m_psez, pcon, pver) = value.y
         ' Section limits are recomputed after every single-vertex change so that Ingombro and
         ' Limiti stay current. Setting many vertices this way recomputes once per vertex.
         se3_sezione_limiti(m_psez, String.Empty, "", 0)
      End Set
   End Property
   ''' <summary>
   ''' Overwrites the first v.Length vertices of contour pcon and recomputes the limits once at
   ''' the end. The contour's vertex count is not changed here.
   ''' </summary>
   Friend Sub ImpostaVertici(pcon As Integer, v() As MideVan.G2dPunto)
      For i = 0 To v.Length - 1
         se2_zver(m_psez, pcon, i) = v(i).x
         se2_yver(m_psez, pcon, i) = v(i).y
      Next
      se3_sezione_limiti(m_psez, String.Empty, "", 0)
   End Sub

   '
   ' Funzione che restituisce il rettangolo che include la sezione
   '
   Friend Function Ingombro() As MideVan.G2dRett
      ' Uses the section's stored limits, which are only up to date after se3_sezione_limiti
      ' has run.
      Dim rt As New MideVan.G2dRett(se2_zmiG(m_psez), se2_ymiG(m_psez), se2_zmaG(m_psez), se2_ymaG(m_psez))
      Return rt
   End Function

   '
   '  Imposta la geometria dello stile delle quote
   '  stqu   stile delle quote da impostare
   '
   Protected Sub CadImpostaStileQuota(stqu As MideVan.CadStileQuota)
      ' Text height scales with the section size. The mean of width and height is multiplied by
      ' a percentage parameter and never drops below 1.
      Dim sc As Single
      Dim dm As Double
      Dim rt As MideVan.G2dRett
      rt = Ingombro()
      dm = 0.5 * (rt.Base + rt.Altezza)
      ' Example: a 300 x 500 section gives dm = 400. With a parameter of 0.02 the text height
      ' is 8, and with 0.001 it is clamped to 1.
      sc = Math.Max(CType(g_dp.ParGlo(0).ParDouble(DPLAgliOpzioniRielaborazione.ppSezionePercDimensioneTestoQuote) * dm, Single), 1.0F)
      stqu.DimensioniStile = MideVan.Cad.DimensioniStile.Assolute
      stqu.DisegnaSoloTesto = True
      stqu.Testo.Altezza = sc
      stqu.AdattaTesto = g_dp.ParGlo(0).ParBoolean(DPLAgliOpzioniRielaborazione.ppSezioneQuotatureAutoAdattamentoTestiQuote)
      ' The arrowhead is 20% of the text height, and the extension lines are at most one text
      ' height long.
      stqu.DimensioniPuntaFreccia = stqu.Testo.Altezza * 0.2F
      stqu.StilePuntaFreccia = MideVan.Cad.TipoPuntaFreccia.PuntaLineaAperta
      stqu.LunghezzaMaxEstensione = stqu.Testo.Altezza
   End Sub

   '
   '  Imposta la geometria dello stile del tratto
   '  sttr   stile del tratto da impostare
   '
   Protected Sub CadImpostaStileTratto(sttr As MideVan.CadStileTratto)
      sttr.DimensioniStile = MideVan.Cad.DimensioniStile.Assolute
   End Sub

   '
   '  Imposta la geometria dello stile del retino per la sezione
   '  stre   stile del retino da impostare
   '
   Protected Sub CadImpostaStileRetinoSezione(stre As MideVan.CadStileRetino)
      stre.DimensioniStile = MideVan.Cad.DimensioniStile.Assolute
      stre.UsaRiempimento = True
      stre.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
      stre.Riempimento.Colore = g_dp.ParGlo(0).ParColor(DPLAgliOpzioniRielaborazione.ppSezioneColoreDisegno)
   End Sub

   '
   '  Imposta la geometria dello stile del testo per i dati
   '  stte   stile del testo da impostare
   '
   Protected Sub CadImpostaStileTestoDati(stte As MideVan.CadStileTesto)
      Dim sc As Single
      Dim dm As Double
      Dim rt As MideVan.G2dRett
      rt = Ingombro()
      dm = 0.5 * (rt.Base + rt.Altezza)
      ' Same scaling as the dimension text, but with its own percentage parameter.
      sc = Math.Max(CType(g_dp.ParGlo(0).ParDouble(DPLAgliOpzioniRielaborazione.ppSezionePercDimensioneTestoDati) * dm, Single), 1.0F)
      stte.Testo.Altezza = sc
      stte.Testo.NomeFont = "Arial"
      stte.DimensioniStile = MideVan.Cad.DimensioniStile.Assolute
      stte.UsaSfondo = True
      stte.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
      stte.RiempimentoSfondo.Colore = g_dp.ParGlo(0).ParColor(DPLAgliOpzioniRielaborazione.ppSezioneColoreSfondoTestoDati)
      stte.UsaBordo = True
      stte.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
      stte.RiempimentoBordo.Colore = Color.Black
   End Sub

   '
   '  Imposta la geometria dello stile del retino per i fori
   '  stre   stile del retino da impostare
   '
   Protected Sub CadImpostaStileRetinoForo(stre As MideVan.CadStileRetino)
      stre.UsaRiempimento = True
      stre.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
      stre.Riempimento.Colore = Color.White
   End Sub

   '
   '  Disegna il dato associato alla sezione
   '
   Protected Sub EseguiDisegnoDati(dis As MideVan.WGdiDisegnatore, tr_rf As MideVan.G2dTrasf, tr_fd As MideVan.G2dTrasf, ist As MideVan.CadInsStili, opzd As MideVan.Cad.OpzDisegno, dz As Double)
      ' The box geometry here must match LimitiDati, or the computed limits will not enclose
      ' the drawn box.
      Dim diba, dibu As Double
      Dim rt As MideVan.G2d.MarginiRett
      Dim po As MideVan.G2dPunto
      Dim dtx As System.Text.StringBuilder
      Dim ste As MideVan.CadStileTesto

      '  stile del testo dei dati
      ste = New MideVan.CadStileTesto
      CadImpostaStileTestoDati(ste)

      '  dimensioni dell'ingombro della sezione
      Dim ymaG As Double = se2_ymaG(m_psez)
      Dim ymiG As Double = se2_ymiG(m_psez)
      Dim zmaG As Double = se2_zmaG(m_psez)

      '  dimensione dell'area
      diba = (ymaG - ymiG) * 0.8
      ' The box is 80% of the section height tall and 75% of that wide. For a 500-high section
      ' it is 400 tall and 300 wide.
      dibu = 0.75 * diba

      '  punto in cui inserire la stringa
      po = New MideVan.G2dPunto(zmaG + dz, ymiG + 0.1 * (ymaG - ymiG))

      '  predispone la stringa
      dtx = New System.Text.StringBuilder
      ' The language code is compared case-insensitively. Any code other than English or French
      ' gets the Italian labels.
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
         ' The section number is shown one-based, while Nome shows the raw index.
         dtx.AppendFormat("Section n. {0}:", m_psez + 1)
         dtx.Append(Environment.NewLine)
         dtx.AppendFormat("Area [cm2]: {0:N1}", se2_AclG(m_psez))
      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
         dtx.AppendFormat("Section n. {0}:", m_psez + 1)
         dtx.Append(Environment.NewLine)
         dtx.AppendFormat("Surface [cm2]: {0:N1}", se2_AclG(m_psez))
      Else
         dtx.AppendFormat("Sezione n. {0}:", m_psez + 1)
         dtx.Append(Environment.NewLine)
         dtx.AppendFormat("Area [cm2]: {0:N1}", se2_AclG(m_psez))
      End If
      dtx.Append(Environment.NewLine)
      dtx.AppendFormat("Jz,g [cm4]: {0:N0}", se2_jzgclG(m_psez))
      dtx.Append(Environment.NewLine)
      dtx.AppendFormat("Jy,g [cm4]: {0:N0}", se2_jygclG(m_psez))
      dtx.Append(Environment.NewLine)
      dtx.AppendFormat("Zg [cm]: {0:N1}", se2_zbaG(m_psez))
      dtx.Append(Environment.NewLine)
      dtx.AppendFormat("Yg [cm]: {0:N1}", se2_ybaG(m_psez))

      '  disegnamento della stringa
      rt = MideVan.G2d.MarginiRett.Zero
      ' Each margin is 2.5% of the box width, which is 7.5 for a 300-wide box.
      rt.Sinistro = 0.025 * dibu
      rt.Destro = 0.025 * dibu
      rt.Superiore = 0.025 * dibu
      rt.Inferiore = 0.025 * dibu
      MideVan.Cad.DisegnaCasellaTesto(dis, po, dibu, diba, dtx.ToString(), 0, MideVan.G2d.Allineamento.SopraSinistra, MideVan.Cad.MCAdattamento.DimensioniBaseAltezza, rt, tr_rf, tr_fd, Color.Black, ste, opzd)

   End Sub

   '
   '  Determina i limiti dei dati associati alla sezione
   '
   Protected Sub LimitiDati(dis As MideVan.WGdiDisegnatore, tr_rf As MideVan.G2dTrasf, ist As MideVan.CadInsStili, ByRef lim As MideVan.G2dRett, dz As Double)
      ' Repeats the box size and position from EseguiDisegnoDati. Only the two opposite corners
      ' are added to lim, after transforming them with tr_rf.
      Dim diba, dibu As Double
      Dim p0, p1 As MideVan.G2dPunto

      '  dimensioni dell'ingombro della sezione
      Dim ymaG As Double = se2_ymaG(m_psez)
      Dim ymiG As Double = se2_ymiG(m_psez)
      Dim zmaG As Double = se2_zmaG(m_psez)

      '  dimensione dell'area
      diba = (ymaG - ymiG) * 0.8
      dibu = 0.75 * diba

      '  punto in cui inserire la stringa
      p0 = New MideVan.G2dPunto(zmaG + dz, ymiG + 0.1 * (ymaG - ymiG))
      ' The opposite corner of the box, dibu to the right and diba up from the insertion point.
      p1 = p0.Traslato(dibu, diba)

      '  aggiorna i limiti del testo sul disegno
      lim.Includi(tr_rf.Trasforma(p0))
      lim.Includi(tr_rf.Trasforma(p1))

   End Sub

#Region "Metodi dichiarati in CadElemento"

   Public Overrides Property Colore As Drawing.Color
      Get
         ' The colour is fixed to black and the setter ignores the value.
         Return Color.Black
      End Get
      Set(value As Drawing.Color)
      End Set
   End Property
   Public Overrides Property Allineamento As MideVan.G2d.Allineamento
      Get
         Return MideVan.G2d.Allineamento.Centrato
      End Get
      Set(value As MideVan.G2d.Allineamento)
      End Set
   End Property

   '
   '  Nome dell'elemento
   '
   Public Overrides ReadOnly Property Nome As String
      Get
         ' Uses the zero-based section index, unlike the data box.
         Return String.Format("Sezione {0} - {1}", m_psez, se2_tipo(m_psez))
      End Get
   End Property

   Public Overrides ReadOnly Property HaLimiti(fog As Boolean) As Boolean
      Get
         Return True
      End Get
   End Property
   Public Overrides Function StileUsa(ts As MideVan.CadStile.TipologiaStile, ind As Integer) As Boolean
      ' The styles are built locally on every draw, so the style set is never referenced and
      ' replacing or assigning styles has no effect.
      Return False  '  non usa alcun stile
   End Function
   Public Overrides Sub StileSostituisci(ts As MideVan.CadStile.TipologiaStile, ind As Integer, ind_nuovo As Integer)
   End Sub
   Public Overrides Sub StileAssegna(ts As MideVan.CadStile.TipologiaStile, ind As Integer)
   End Sub

   '
   '  Punti caratteristici per una rotazione
   '
   Public Overrides ReadOnly Property PtRot As MideVan.G2dPunto
      Get
         Return MideVan.G2dPunto.Zero
      End Get
   End Property
   Public Overrides ReadOnly Property PtRotAttivo As Boolean
      Get
         Return False ' non implementato
      End Get
   End Property
   Public Overrides Function PtRotImposta(p As MideVan.G2dPunto, pdef As Boolean) As Boolean
      Return False ' non implementato
   End Function

   '
   '  Punti caratteristici per una traslazione
   '
   Public Overrides ReadOnly Property PtTra As MideVan.G2dPunto
      Get
         Return MideVan.G2dPunto.Zero
      End Get
   End Property
   Public Overrides ReadOnly Property PtTraAttivo As Boolean
      Get
         Return False
      End Get
   End Property
   Public Overrides Function PtTraImposta(p As MideVan.G2dPunto, pdef As Boolean) As Boolean
      Return False ' non implementato
   End Function

   '
   '  Funzione che restituisce il rettangolo che include l'elemento
   '
   Public Overrides Function Limiti() As MideVan.G2dRett
      ' Only the section outline; dimensions and the data box are included only by the overload
      ' that takes a drawer.
      Dim rt As New MideVan.G2dRett(se2_zmiG(m_psez), se2_ymiG(m_psez), se2_zmaG(m_psez), se2_ymaG(m_psez))
      Return rt
   End Function

   '
   '  Verifica se la linea interseca l'elemento
   '
   Public Overrides Function Interseca(lin As MideVan.IG2dLinea) As Boolean
      Return False
   End Function
   '
   '  Verifica se la linea interseca l'elemento.
   '  Inserisce nella lista 'ip' i punti di intersezione.
   '
   Public Overrides Function Interseca(lin As MideVan.IG2dLinea, ip As MideVan.G2dInsPunti) As Integer
      Return 0
   End Function
   '
   '  Verifica se l'elemento interseca l'elemento
   '
   Public Overrides Function Interseca(ele As MideVan.CadElemento) As Boolean
      Return False
   End Function
   '
   '  Verifica se l'elemento interseca l'elemento.
   '  Inserisce nella lista 'ip' i punti di intersezione.
   '
   Public Overrides Function Interseca(ele As MideVan.CadElemento, ip As MideVan.G2dInsPunti) As Integer
      Return 0
   End Function

   '
   '  Verifica se l'elemento interseca segmento che collega p0 e p1.
   '
   Public Overrides Function Interseca(p0 As MideVan.G2dPunto, p1 As MideVan.G2dPunto, dis As MideVan.WGdiDisegnatore, tr As MideVan.G2dTrasf, ist As MideVan.CadInsStili) As Boolean
      Return False
   End Function
   '
   '  Verifica se l'elemento interseca il rettangolo che collega p0 e p1.
   '  Inserisce nella lista 'ip' i punti di intersezione.
   '
   Public Overrides Function Interseca(p0 As MideVan.G2dPunto, p1 As MideVan.G2dPunto, ip As MideVan.G2dInsPunti, dis As MideVan.WGdiDisegnatore, tr As MideVan.G2dTrasf, ist As MideVan.CadInsStili) As Integer
      Return 0
   End Function

   '
   '  Distanza minima dell'elemento da un punto
   '
   Public Overrides Function Distanza(p0 As MideVan.G2dPunto, dis As MideVan.WGdiDisegnatore, tr As MideVan.G2dTrasf, ist As MideVan.CadInsStili) As Double
      Return 0
   End Function

   '
   '  Proietta il punto sull'elemento
   '
   Public Overrides Function Proietta(p As MideVan.G2dPunto, ByRef ppr As MideVan.G2dPunto) As Boolean
      Return False
   End Function

   '
   '  Trasforma l'elemento con la trasformazione 'tr'
   '
   Public Overrides Sub Trasforma(tr As MideVan.G2dTrasf)
      '  non eseguito
   End Sub
#End Region

End Class

'
'  Proxy per la sezione poligonale
'
Friend Class PrxSezPoligonale : Inherits PrxSezione

   '
   '  Dati membro
   '  i primi indici indicano i contorni di cui si utilizzano i vertici
   '
   Private m_v()() As MideVan.G2dPunto

   '
   '  Inizializzazione
   '
   Friend Sub New(psez As Integer, dquo As Boolean, ddat As Boolean)
      MyBase.New(psez, dquo, ddat)
      ' Vertices are copied from the section data once at construction. Later edits go to m_v
      ' until they are written back.
      LeggiVertici()
   End Sub
   '
   '  Inizializzazione
   '
   Private Sub LeggiVertici()
      Dim ncon As Integer
      ' m_v can hold one contour fewer than the section. The last contour is left out when
      ' there is more than one and its material is CA, so it is never drawn, edited or written
      ' back here.
      ncon = se2_ncon(m_psez)
      '
      '  Evita di utilizzare come contorno l'ultimo foro in cls
      '
      If ncon > 1 AndAlso se2_pmat(m_psez, ncon - 1) = TipoMaterialeContorno.CA Then
         ncon -= 1
      End If
      '
      '  Ricava i vertici dalla sezione
      '
      If m_v Is Nothing OrElse m_v.Length <> ncon Then
         ' Arrays are reallocated only when a count has changed, and reallocation discards
         ' their contents. Every vertex is reread below regardless.
         ReDim m_v(ncon - 1)
      End If
      For i = 0 To m_v.Length - 1
         If m_v(i) Is Nothing OrElse m_v(i).Length <> se2_nver(m_psez, i) Then
            ReDim m_v(i)(se2_nver(m_psez, i) - 1)
         End If
         For j = 0 To m_v(i).Length - 1
            ' Reads through Vertice, so the cache always reflects the stored section data.
            m_v(i)(j) = Vertice(i, j)
         Next
      Next
   End Sub
   '
   '  Aggiorna i vertici della sezione
   '
   Private Sub ScriviVertici()
      ' Writes every cached vertex back into the section data, then recomputes the limits.
      For i = 0 To m_v.Length - 1
         For j = 0 To m_v(i).Length - 1
            se2_zver(m_psez, i, j) = m_v(i)(j).x
            se2_yver(m_psez, i, j) = m_v(i)(j).y
         Next
      Next
      se3_sezione_limiti(m_psez, String.Empty, "", 0)
      ' Rereads so that m_v matches the stored data again.
      LeggiVertici()
   End Sub
   '
   '  Restituisce il numero di vertici totali del poligono
   '
   Private Function NumeroVerticiTotali() As Integer
      ' Sum of vertices over the cached contours. Contours of 4 and 3 vertices give 7.
      NumeroVerticiTotali = 0
      For i = 0 To m_v.Length - 1
         NumeroVerticiTotali += m_v(i).Length
      Next
   End Function
   '
   '  Restituisce l'indice del contorno e del vertice dato l'indice del vertice assoluto
   '
   Private Sub ContornoDaVertice(i As Integer, ByRef icon As Integer, ByRef iver As Integer)
      ' Maps a flat vertex index to a contour and vertex. With contours of 4 and 3 vertices, i
      ' = 5 gives icon = 1 and iver = 1. A negative index or one of 7 or more leaves both at
      ' -1.
      icon = -1
      iver = -1
      Dim ni As Integer = 0
      For j = 0 To m_v.Length - 1
         If i >= ni AndAlso i < ni + m_v(j).Length Then
            icon = j
            iver = i - ni
            Exit Sub
         End If
         ni += m_v(j).Length
      Next
   End Sub

#Region "Metodi dichiarati in CadElemento"
   '
   '  Numero caratteristico per una traslazione o rotazione.
   '  Il numero dipende dall'elemento
   '
   Public Overrides ReadOnly Property PcNum As Integer
      Get
         ' One characteristic point per vertex, numbered across contours in order.
         Return NumeroVerticiTotali()
      End Get
   End Property

   '
   '  i-esimo punto caratteristico per una traslazione o rotazione
   '
   Default Public Overrides ReadOnly Property PcVal(i As Integer) As MideVan.G2dPunto
      Get
         Dim ic, iv As Integer
         ContornoDaVertice(i, ic, iv)
         If ic >= 0 Then
            ' Returns the stored vertex, not the cached one. After PcImposta with pdef False
            ' this still gives the old position.
            Return Vertice(ic, iv)
         End If
         Return MideVan.G2dPunto.Zero
      End Get
   End Property
   Public Overrides Function PcImposta(i As Integer, pc As MideVan.G2dPunto, pdef As Boolean) As Boolean
      Dim ic, iv As Integer
      ContornoDaVertice(i, ic, iv)
      If ic < 0 OrElse iv < 0 Then
         Return False '  non previsto
      End If
      ' The new point is rounded to 2 decimals and held only in m_v, which is what gets drawn.
      m_v(ic)(iv) = pc.Arrotondato(2)
      ' Only a definitive set writes all cached vertices back to the section and recomputes its
      ' limits.
      If pdef Then
         ScriviVertici()
      End If
      Return True
   End Function

   '
   '  Numero di punti medi
   '
   Public Overrides ReadOnly Property PmNum As Integer
      Get
         ' A closed contour has as many edges as vertices, so there is one midpoint per vertex.
         Return NumeroVerticiTotali()
      End Get
   End Property
   '
   '  i-esimo punto medio
   '
   Public Overrides ReadOnly Property PmVal(i As Integer) As MideVan.G2dPunto
      Get
         '
         '  Media dei punti estremi qualora non previsto nella poligonale del Muro
         '
         Dim ic, iv As Integer
         ContornoDaVertice(i, ic, iv)
         If ic < 0 OrElse iv < 0 Then
            Return MideVan.G2dPunto.Zero  '  non previsto
         End If
         If iv < m_v(ic).Length - 1 Then
            Return MideVan.G2d.PuntoMedio(m_v(ic)(iv), m_v(ic)(iv + 1), 0.5)
         End If
         ' The last vertex pairs with the first, closing the contour.
         Return MideVan.G2d.PuntoMedio(m_v(ic)(iv), m_v(ic)(0), 0.5)
      End Get
   End Property

   '
   '  limiti dell'elemento
   '
   Public Overrides Function Limiti(dis As MideVan.WGdiDisegnatore, tr_rf As MideVan.G2dTrasf, ist As MideVan.CadInsStili) As MideVan.G2dRett
      Dim dim_blo As Double
      Dim rtg As MideVan.G2dRett
      rtg = Ingombro()
      ' The offset for the overall dimensions is a quarter of the mean of width and height. A
      ' 300 x 500 section gives 50.
      dim_blo = 0.5 * (rtg.Base + rtg.Altezza) / 8
      '
      '  Verifica delle dimensioni
      '
      If dim_blo <= 0.0 Then
         ' A section with no extent yields no limits and DisegnaElemento draws nothing. Both
         ' must use the same check.
         Return MideVan.G2dRett.Nullo
      End If
      '
      '  Inizializza il rettangolo
      '
      Dim rt As MideVan.G2dRett
      Dim p0, p1 As MideVan.G2dPunto
      Dim stqu As New MideVan.CadStileQuota
      '
      '  Imposta la geometria degli stili
      '
      CadImpostaStileQuota(stqu)
      '
      '  Recupera i limiti della sezione
      '
      p0 = rtg.PMin
      p1 = rtg.PMax
      ' p0 and p1 keep section coordinates. rtg is transformed in place and then reused for
      ' each dimension's limits.
      rtg.Trasforma(tr_rf)
      rt = rtg
      If m_dquo Then
         '
         '  Quote esterne
         '
         Dim dis_qu As Double
         Dim tes_qu As String
         For ic = 0 To m_v.Length - 1
            For iv = 0 To m_v(ic).Length - 2
               dis_qu = Math.Sqrt(MideVan.G2d.DistanzaPuntoPunto2(m_v(ic)(iv), m_v(ic)(iv + 1)))
               ' Edges shorter than 20 get no dimension. The same threshold must be used in
               ' DisegnaElemento.
               If dis_qu < 20 Then
                  Continue For
               End If
               tes_qu = g_dp.UnitaMisura.TestoNumero(dis_qu, MideVan.UMisConvenzioni.Tipologia.Distanze, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
               rtg = MideVan.Cad.LimitiQuota(dis, m_v(ic)(iv), m_v(ic)(iv + 1), m_v(ic)(iv), MideVan.Cad.TipoQuota.Lineare, MideVan.G2d.Allineamento.SopraCentro, tes_qu, tr_rf, stqu)
               rt.Includi(rtg.PMin)
               rt.Includi(rtg.PMax)
            Next
            ' The closing edge from the last vertex back to the first is handled separately. A
            ' single-vertex contour has none.
            If m_v(ic).Length > 1 Then
               dis_qu = Math.Sqrt(MideVan.G2d.DistanzaPuntoPunto2(m_v(ic)(m_v(ic).Length - 1), m_v(ic)(0)))
               If dis_qu >= 20 Then
                  tes_qu = g_dp.UnitaMisura.TestoNumero(dis_qu, MideVan.UMisConvenzioni.Tipologia.Distanze, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                  rtg = MideVan.Cad.LimitiQuota(dis, m_v(ic)(m_v(ic).Length - 1), m_v(ic)(0), m_v(ic)(m_v(ic).Length - 1), MideVan.Cad.TipoQuota.Lineare, MideVan.G2d.Allineamento.SopraCentro, tes_qu, tr_rf, stqu)
                  rt.Includi(rtg.PMin)
                  rt.Includi(rtg.PMax)
               End If
            End If
         Next
         '
         '  Quote con distanze totali
         '
         stqu.DisegnaSoloTesto = False
         ' The overall dimensions are drawn with their lines, not text only. The flag is
         ' restored afterwards.
         dis_qu = p1.y - p0.y
         tes_qu = g_dp.UnitaMisura.TestoNumero(dis_qu, MideVan.UMisConvenzioni.Tipologia.Distanze, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
         rtg = MideVan.Cad.LimitiQuota(dis, p1, New MideVan.G2dPunto(p1.x, p0.y), p1.Traslato(dim_blo, 0.0), MideVan.Cad.TipoQuota.Verticale, MideVan.G2d.Allineamento.SopraCentro, tes_qu, tr_rf, stqu)
         rt.Includi(rtg.PMin)
         rt.Includi(rtg.PMax)


         dis_qu = p1.x - p0.x
         tes_qu = g_dp.UnitaMisura.TestoNumero(dis_qu, MideVan.UMisConvenzioni.Tipologia.Distanze, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
         rtg = MideVan.Cad.LimitiQuota(dis, p0, New MideVan.G2dPunto(p1.x, p0.y), p0.Traslato(0.0, -dim_blo), MideVan.Cad.TipoQuota.Orizzontale, MideVan.G2d.Allineamento.SopraCentro, tes_qu, tr_rf, stqu)
         rt.Includi(rtg.PMin)
         rt.Includi(rtg.PMax)

         stqu.DisegnaSoloTesto = True

      End If
      '
      '  Rappresentazione dei dati associati
      '
      If m_ddat Then
         ' The data box is placed beyond the vertical overall dimension plus two text heights.
         ' With dim_blo 50 and text height 8 the offset is 66.
         LimitiDati(dis, tr_rf, ist, rt, dim_blo + 2.0 * stqu.Testo.Altezza)
      End If
      Return rt
   End Function
   Protected Overrides Sub DisegnaElemento(dis As MideVan.WGdiDisegnatore, tr_rf As MideVan.G2dTrasf, tr_fd As MideVan.G2dTrasf, ist As MideVan.CadInsStili, opzd As MideVan.Cad.OpzDisegno)
      Dim dim_blo As Double
      Dim rtg As MideVan.G2dRett
      rtg = Ingombro()
      ' Same size rule and zero check as Limiti.
      dim_blo = 0.5 * (rtg.Base + rtg.Altezza) / 8
      '
      '  Verifica delle dimensioni
      '
      If dim_blo <= 0.0 Then
         Exit Sub
      End If

      '
      '  Disegna la sezione
      '

      '  Definisce gli stili di disegno
      Dim sttr As New MideVan.CadStileTratto
      CadImpostaStileTratto(sttr)
      Dim stre_con As New MideVan.CadStileRetino
      CadImpostaStileRetinoSezione(stre_con)
      Dim stre_for As New MideVan.CadStileRetino
      CadImpostaStileRetinoForo(stre_for)
      Dim stqu As New MideVan.CadStileQuota
      CadImpostaStileQuota(stqu)

      '  Definisce i vertici del poligono per ogni contorno
      Dim pg As MideVan.G2dPoligono
      ' Contours are drawn in order. A hole is filled white over what was drawn before it, so
      ' it shows as a hole only if it comes after the contour that encloses it.
      For ic = 0 To m_v.Length - 1
         pg = New MideVan.G2dPoligono(m_v(ic).Length)
         For iv = 0 To m_v(ic).Length - 1
            pg.Vertice(iv) = m_v(ic)(iv)
         Next
         '  disegna il contorno (riempimento in base al verso di percorrenza)
         If pg.Antiorario Then
            '  cavità
            MideVan.Cad.DisegnaPoligono(dis, pg, tr_rf, tr_fd, Color.Black, sttr, stre_for, opzd)
         Else
            ' Contours that are not counterclockwise are filled with the configured section
            ' colour.
            MideVan.Cad.DisegnaPoligono(dis, pg, tr_rf, tr_fd, Color.Black, sttr, stre_con, opzd)
         End If
      Next

      '
      '  Disegna le quote
      '

      Dim po0, po1 As MideVan.G2dPunto
      Dim deq As Double

      '  Recupera i limiti della sezione
      po0 = rtg.PMin
      po1 = rtg.PMax
      If m_dquo Then

         '  Definisce le quote esterne
         Dim dis_qu As Double
         Dim tes_qu As String
         For ic = 0 To m_v.Length - 1
            For iv = 0 To m_v(ic).Length - 2
               dis_qu = Math.Sqrt(MideVan.G2d.DistanzaPuntoPunto2(m_v(ic)(iv), m_v(ic)(iv + 1)))
               ' Uses the same filter and placement as Limiti, so the drawn dimensions fall
               ' within the computed limits.
               If dis_qu < 20 Then
                  Continue For
               End If
               tes_qu = g_dp.UnitaMisura.TestoNumero(dis_qu, MideVan.UMisConvenzioni.Tipologia.Distanze, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
               MideVan.Cad.DisegnaQuota(dis, m_v(ic)(iv), m_v(ic)(iv + 1), m_v(ic)(iv), tes_qu, MideVan.Cad.TipoQuota.Lineare, MideVan.G2d.Allineamento.SopraCentro, tr_rf, tr_fd, Color.Black, stqu, opzd)
            Next
            If m_v(ic).Length > 1 Then
               dis_qu = Math.Sqrt(MideVan.G2d.DistanzaPuntoPunto2(m_v(ic)(m_v(ic).Length - 1), m_v(ic)(0)))
               If dis_qu >= 20 Then
                  tes_qu = g_dp.UnitaMisura.TestoNumero(dis_qu, MideVan.UMisConvenzioni.Tipologia.Distanze, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                  MideVan.Cad.DisegnaQuota(dis, m_v(ic)(m_v(ic).Length - 1), m_v(ic)(0), m_v(ic)(m_v(ic).Length - 1), tes_qu, MideVan.Cad.TipoQuota.Lineare, MideVan.G2d.Allineamento.SopraCentro, tr_rf, tr_fd, Color.Black, stqu, opzd)
               End If
            End If
         Next

         '  Definisce le quote con distanze totali
         stqu.DisegnaSoloTesto = False
         deq = po1.y - po0.y
         tes_qu = g_dp.UnitaMisura.TestoNumero(deq, MideVan.UMisConvenzioni.Tipologia.Distanze, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
         MideVan.Cad.DisegnaQuota(dis, po1, New MideVan.G2dPunto(po1.x, po0.y), po1.Traslato(dim_blo, 0.0), tes_qu, MideVan.Cad.TipoQuota.Verticale, MideVan.G2d.Allineamento.SopraCentro, tr_rf, tr_fd, Color.Black, stqu, opzd)

         deq = po1.x - po0.x
         tes_qu = g_dp.UnitaMisura.TestoNumero(deq, MideVan.UMisConvenzioni.Tipologia.Distanze, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
         MideVan.Cad.DisegnaQuota(dis, po0, New MideVan.G2dPunto(po1.x, po0.y), po0.Traslato(0.0, -dim_blo), tes_qu, MideVan.Cad.TipoQuota.Orizzontale, MideVan.G2d.Allineamento.SopraCentro, tr_rf, tr_fd, Color.Black, stqu, opzd)

         stqu.DisegnaSoloTesto = True

      End If
      '
      '  Rappresentazione dei dati associati
      '
      If m_ddat Then
         ' Same offset as in Limiti, so the drawn box matches its limits.
         EseguiDisegnoDati(dis, tr_rf, tr_fd, ist, opzd, dim_blo + 2.0 * stqu.Testo.Altezza)
      End If

   End Sub


   '
   '  Restituisce una copia dell'elemento
   '
   Public Overrides Function Clone() As MideVan.CadElemento
      ' The copy rereads vertices from the section data, so edits still held only in m_v are
      ' not carried over.
      Return New PrxSezPoligonale(m_psez, m_dquo, m_ddat)
   End Function
#End Region

End Class
