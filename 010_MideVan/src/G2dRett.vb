'
'  Rettangolo con i lati paralleli agli assi, dato dai vertici PMin (in basso a sinistra) e PMax
'  (in alto a destra). Il rettangolo nullo non contiene nessun punto: il primo Includi lo
'  riduce al punto incluso.
'
<Serializable()> Public Structure G2dRett
   Public PMin As G2dPunto
   Public PMax As G2dPunto

   Public Sub New(ByVal xmin As Double, ByVal ymin As Double, ByVal xmax As Double, ByVal ymax As Double)
      PMin = New G2dPunto(Math.Min(xmin, xmax), Math.Min(ymin, ymax))
      PMax = New G2dPunto(Math.Max(xmin, xmax), Math.Max(ymin, ymax))
   End Sub

   Public Sub New(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto)
      Me.New(p0.x, p0.y, p1.x, p1.y)
   End Sub

   Public Shared ReadOnly Property Nullo As G2dRett
      Get
         Dim r As G2dRett
         r.PMin = New G2dPunto(Double.PositiveInfinity, Double.PositiveInfinity)
         r.PMax = New G2dPunto(Double.NegativeInfinity, Double.NegativeInfinity)
         Return r
      End Get
   End Property

   Public ReadOnly Property EsNullo As Boolean
      Get
         Return PMin.x > PMax.x OrElse PMin.y > PMax.y
      End Get
   End Property

   '  Larghezza (0 per il rettangolo nullo)
   Public ReadOnly Property Base As Double
      Get
         If EsNullo Then Return 0.0
         Return PMax.x - PMin.x
      End Get
   End Property

   '  Lunghezza della diagonale (0 per il rettangolo nullo)
   Public ReadOnly Property Diagonale As Double
      Get
         Return Math.Sqrt(Base * Base + Altezza * Altezza)
      End Get
   End Property

   '  Altezza (0 per il rettangolo nullo)
   Public ReadOnly Property Altezza As Double
      Get
         If EsNullo Then Return 0.0
         Return PMax.y - PMin.y
      End Get
   End Property

   '  Allarga il rettangolo fino a comprendere p
   Public Sub Includi(ByVal p As G2dPunto)
      PMin = New G2dPunto(Math.Min(PMin.x, p.x), Math.Min(PMin.y, p.y))
      PMax = New G2dPunto(Math.Max(PMax.x, p.x), Math.Max(PMax.y, p.y))
   End Sub

   '  Allarga il rettangolo fino a comprendere r
   Public Sub Includi(ByVal r As G2dRett)
      If r.EsNullo Then Return
      Includi(r.PMin)
      Includi(r.PMax)
   End Sub

   '  Sostituisce il rettangolo con quello che contiene i suoi quattro vertici trasformati
   Public Sub Trasforma(ByVal tr As G2dTrasf)
      If EsNullo Then Return
      Dim p0 As G2dPunto = PMin
      Dim p1 As G2dPunto = PMax
      Dim n As G2dRett = Nullo
      PMin = n.PMin
      PMax = n.PMax
      Includi(tr.Trasforma(p0))
      Includi(tr.Trasforma(p1))
      Includi(tr.Trasforma(New G2dPunto(p0.x, p1.y)))
      Includi(tr.Trasforma(New G2dPunto(p1.x, p0.y)))
   End Sub
End Structure
