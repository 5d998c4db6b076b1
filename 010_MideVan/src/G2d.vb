'
'  Funzioni e tipi di uso generale per la geometria del piano
'
Public NotInheritable Class G2d

   '  Allineamento orizzontale di un testo o di un oggetto rispetto al suo punto di inserimento
   Public Enum AllinOriz
      Sinistra
      Centro
      Destra
      '  altri nomi con cui i programmi chiamano gli stessi valori
      Sin = Sinistra
      Sinistro = Sinistra
      Left = Sinistra
      Cen = Centro
      Centrale = Centro
      Centrato = Centro
      Center = Centro
      CentroX = Centro
      Medio = Centro
      Destro = Destra
   End Enum

   '  Allineamento verticale di un testo o di un oggetto rispetto al suo punto di inserimento
   Public Enum AllinVert
      Sopra
      Centro
      Sotto
      '  altri nomi con cui i programmi chiamano gli stessi valori
      Alto = Sopra
      Top = Sopra
      Cen = Centro
      Centrale = Centro
      Centrato = Centro
      CentroY = Centro
      Medio = Centro
      VMezzo = Centro
      Praticamentecetrato = Centro
      Basso = Sotto
      Down = Sotto
   End Enum

   '  Coppia di allineamenti orizzontale e verticale
   <Serializable()> Public Structure Allineamento
      Public Oriz As AllinOriz
      Public Vert As AllinVert

      Public Sub New(ByVal oriz As AllinOriz, ByVal vert As AllinVert)
         Me.Oriz = oriz
         Me.Vert = vert
      End Sub

      '  Allineamento orizzontale oriz, centrato in verticale
      Public Sub New(ByVal oriz As AllinOriz)
         Me.New(oriz, AllinVert.Centro)
      End Sub

      Public Shared ReadOnly Property Centrato As Allineamento
         Get
            Return New Allineamento(AllinOriz.Centro, AllinVert.Centro)
         End Get
      End Property
      Public Shared ReadOnly Property CentroSinistra As Allineamento
         Get
            Return New Allineamento(AllinOriz.Sinistra, AllinVert.Centro)
         End Get
      End Property
      Public Shared ReadOnly Property CentroDestra As Allineamento
         Get
            Return New Allineamento(AllinOriz.Destra, AllinVert.Centro)
         End Get
      End Property
      Public Shared ReadOnly Property SopraSinistra As Allineamento
         Get
            Return New Allineamento(AllinOriz.Sinistra, AllinVert.Sopra)
         End Get
      End Property
      Public Shared ReadOnly Property SopraCentro As Allineamento
         Get
            Return New Allineamento(AllinOriz.Centro, AllinVert.Sopra)
         End Get
      End Property
      Public Shared ReadOnly Property SopraDestra As Allineamento
         Get
            Return New Allineamento(AllinOriz.Destra, AllinVert.Sopra)
         End Get
      End Property
      Public Shared ReadOnly Property SottoSinistra As Allineamento
         Get
            Return New Allineamento(AllinOriz.Sinistra, AllinVert.Sotto)
         End Get
      End Property
      Public Shared ReadOnly Property SottoCentro As Allineamento
         Get
            Return New Allineamento(AllinOriz.Centro, AllinVert.Sotto)
         End Get
      End Property
      Public Shared ReadOnly Property SottoDestra As Allineamento
         Get
            Return New Allineamento(AllinOriz.Destra, AllinVert.Sotto)
         End Get
      End Property
   End Structure

   '  Margini di un rettangolo (per esempio attorno a un testo)
   <Serializable()> Public Structure MarginiRett
      Public Sinistro As Double
      Public Destro As Double
      Public Superiore As Double
      Public Inferiore As Double

      Public Sub New(ByVal sinistro As Double, ByVal destro As Double, ByVal superiore As Double, ByVal inferiore As Double)
         Me.Sinistro = sinistro
         Me.Destro = destro
         Me.Superiore = superiore
         Me.Inferiore = inferiore
      End Sub

      Public Shared ReadOnly Property Zero As MarginiRett
         Get
            Return New MarginiRett(0.0, 0.0, 0.0, 0.0)
         End Get
      End Property

      '  Tutti i margini uguali a m
      Public Shared Function Uguali(ByVal m As Double) As MarginiRett
         Return New MarginiRett(m, m, m, m)
      End Function

      '  Margini sinistro e destro uguali a mo, superiore e inferiore uguali a mv
      Public Shared Function ACoppie(ByVal mo As Double, ByVal mv As Double) As MarginiRett
         Return New MarginiRett(mo, mo, mv, mv)
      End Function
   End Structure

   Private Sub New()
   End Sub

   Public Shared Function DistanzaPuntoPunto(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto) As Double
      Return Math.Sqrt(DistanzaPuntoPunto2(p1, p2))
   End Function

   '  Quadrato della distanza
   Public Shared Function DistanzaPuntoPunto2(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto) As Double
      Dim dx As Double = p2.x - p1.x
      Dim dy As Double = p2.y - p1.y
      Return dx * dx + dy * dy
   End Function

   '  Punto del segmento p1-p2 alla frazione t della sua lunghezza a partire da p1 (0.5 = punto medio)
   Public Shared Function PuntoMedio(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, Optional ByVal t As Double = 0.5) As G2dPunto
      Return New G2dPunto(p1.x + t * (p2.x - p1.x), p1.y + t * (p2.y - p1.y))
   End Function

   '  Prodotto vettoriale (componente z) di v1 e v2
   Friend Shared Function ProdVett(ByVal v1 As G2dVettore, ByVal v2 As G2dVettore) As Double
      Return v1.u * v2.v - v1.v * v2.u
   End Function

   '
   '  Intersezione della retta per p1 con direzione v1 e della retta per p2 con direzione v2.
   '  Restituisce False (pint invariato) se le rette sono parallele.
   '
   Public Shared Function IntersecaRette(ByVal p1 As G2dPunto, ByVal v1 As G2dVettore, ByVal p2 As G2dPunto, ByVal v2 As G2dVettore, ByRef pint As G2dPunto) As Boolean
      Dim t As Double
      If Not ParametroIntersezione(p1, v1, p2, v2, t, Nothing) Then Return False
      pint = New G2dPunto(p1.x + t * v1.u, p1.y + t * v1.v)
      Return True
   End Function

   '  Parametri t1 (sulla prima retta) e t2 (sulla seconda) del punto d'incontro; False se parallele
   Private Shared Function ParametroIntersezione(ByVal p1 As G2dPunto, ByVal v1 As G2dVettore, ByVal p2 As G2dPunto, ByVal v2 As G2dVettore, ByRef t1 As Double, ByRef t2 As Double) As Boolean
      Dim den As Double = ProdVett(v1, v2)
      Dim scala As Double = v1.Modulo() * v2.Modulo()
      If scala = 0.0 OrElse Math.Abs(den) <= 0.000000000001 * scala Then Return False
      Dim d As G2dVettore = p2 - p1
      t1 = ProdVett(d, v2) / den
      t2 = ProdVett(d, v1) / den
      Return True
   End Function

   '
   '  Intersezione del segmento pA-pB con la retta per p0 di direzione v.
   '  Restituisce 0 se non si incontrano, 1 se si incontrano nel punto pint,
   '  2 se il segmento giace sulla retta (pint = pA).
   '
   Public Shared Function IntersecaSegmentoRetta(ByVal pA As G2dPunto, ByVal pB As G2dPunto, ByVal p0 As G2dPunto, ByVal v As G2dVettore, ByRef pint As G2dPunto) As Integer
      Return IntersecaSegmentoLinea(pA, pB, p0, v, False, pint, Nothing)
   End Function

   '
   '  Intersezione del segmento pA-pB con il raggio (semiretta) che parte da p0 con direzione v.
   '  Restituisce 0 se non si incontrano, 1 se si incontrano nel punto pint,
   '  2 se il segmento giace sul raggio: pint e pint2 sono gli estremi del tratto comune.
   '
   Public Shared Function IntersecaSegmentoRaggio(ByVal pA As G2dPunto, ByVal pB As G2dPunto, ByVal p0 As G2dPunto, ByVal v As G2dVettore, ByRef pint As G2dPunto, ByRef pint2 As G2dPunto) As Integer
      Return IntersecaSegmentoLinea(pA, pB, p0, v, True, pint, pint2)
   End Function

   Friend Shared Function IntersecaSegmentoLinea(ByVal pA As G2dPunto, ByVal pB As G2dPunto, ByVal p0 As G2dPunto, ByVal v As G2dVettore, ByVal raggio As Boolean, ByRef pint As G2dPunto, ByRef pint2 As G2dPunto) As Integer
      Const eps As Double = 0.000000001
      Dim ab As G2dVettore = pB - pA
      Dim ts, tl As Double
      If ParametroIntersezione(pA, ab, p0, v, ts, tl) Then
         If ts < -eps OrElse ts > 1.0 + eps Then Return 0
         If raggio AndAlso tl < -eps Then Return 0
         pint = New G2dPunto(pA.x + ts * ab.u, pA.y + ts * ab.v)
         Return 1
      End If
      '  paralleli: si incontrano solo se il segmento giace sulla linea
      Dim vm As Double = v.Modulo()
      If vm = 0.0 Then Return 0
      Dim vn As G2dVettore = v / vm
      If Math.Abs(ProdVett(vn, pA - p0)) > eps * Math.Max(1.0, ab.Modulo()) Then Return 0
      If Not raggio Then
         pint = pA
         pint2 = pB
         Return 2
      End If
      Dim sa As Double = vn * (pA - p0)
      Dim sb As Double = vn * (pB - p0)
      If sa < -eps AndAlso sb < -eps Then Return 0
      pint = If(sa >= 0.0, pA, p0)
      pint2 = If(sb >= 0.0, pB, p0)
      If pint = pint2 Then Return 1
      Return 2
   End Function

   '  Angolo (radianti, 0..pi) fra i vettori (u1, v1) e (u2, v2)
   Public Shared Function Angolo(ByVal u1 As Double, ByVal v1 As Double, ByVal u2 As Double, ByVal v2 As Double) As Double
      Return Math.Abs(Math.Atan2(u1 * v2 - v1 * u2, u1 * u2 + v1 * v2))
   End Function

   '  Angolo (radianti, 0..pi) nel vertice pv fra le direzioni verso p1 e verso p2
   Public Shared Function Angolo(ByVal pv As G2dPunto, ByVal p1 As G2dPunto, ByVal p2 As G2dPunto) As Double
      Return Angolo(p1.x - pv.x, p1.y - pv.y, p2.x - pv.x, p2.y - pv.y)
   End Function

   '  Posizione di p rispetto alla retta orientata da p1 a p2: 1 a sinistra, -1 a destra, 0 sulla retta
   Public Shared Function PosizionePuntoRetta(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal p As G2dPunto) As Integer
      Dim c As Double = ProdVett(p2 - p1, p - p1)
      Dim tol As Double = 0.000000001 * DistanzaPuntoPunto2(p1, p2)
      If c > tol Then Return 1
      If c < -tol Then Return -1
      Return 0
   End Function

   '  Area del cerchio di diametro d
   Public Shared Function AreaCerchio(ByVal d As Double) As Double
      Return Math.PI * d * d / 4.0
   End Function

   '  Momento d'inerzia baricentrico del cerchio di diametro d
   Public Shared Function MomJCerchio(ByVal d As Double) As Double
      Return Math.PI * d ^ 4 / 64.0
   End Function

   '  Area della corona circolare di diametro interno di e diametro esterno de
   Public Shared Function AreaCorona(ByVal di As Double, ByVal de As Double) As Double
      Return AreaCerchio(de) - AreaCerchio(di)
   End Function

   '  Momento d'inerzia baricentrico della corona circolare di diametri di (interno) e de (esterno)
   Public Shared Function MomJCorona(ByVal di As Double, ByVal de As Double) As Double
      Return MomJCerchio(de) - MomJCerchio(di)
   End Function
End Class
