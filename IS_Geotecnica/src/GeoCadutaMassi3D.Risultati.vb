Partial Public Class GeoCadutaMassi3D

    ''' <summary>Raccolta di valori con minimo, massimo, media e percentili.</summary>
    <Serializable()> Public Class DatiStatistica
        ''' <summary>
        ''' Values are kept in the order they were added, so Valore(i) matches the i-th call to
        ''' Aggiungi. Percentile sorts a separate copy and leaves this order unchanged.
        ''' </summary>
        Private m_val As New List(Of Double)

        ''' <summary>
        ''' Returned by IndiciPosizione. All three fields stay 0 when the collection holds no
        ''' values.
        ''' </summary>
        Public Class DatiIndiciPosizione
            Public Minimo As Double
            Public Massimo As Double
            Public MediaAritmetica As Double
        End Class

        ''' <summary>
        ''' Duplicates are kept. Each call counts separately in the mean and in the percentile
        ''' ranks.
        ''' </summary>
        Public Sub Aggiungi(ByVal v As Double)
            m_val.Add(v)
        End Sub
        Public ReadOnly Property Numero As Integer
            Get
                Return m_val.Count
            End Get
        End Property
        ''' <summary>
        ''' The index runs from 0 to Numero - 1 in insertion order. An index outside that range
        ''' makes the List indexer throw.
        ''' </summary>
        Public ReadOnly Property Valore(ByVal i As Integer) As Double
            Get
                Return m_val(i)
            End Get
        End Property
        Public ReadOnly Property IndiciPosizione As DatiIndiciPosizione
            Get
                ' A new object is built and recomputed from the whole list on every read, so
                ' callers that read several fields should keep the returned instance.
                Dim ip As New DatiIndiciPosizione
                ' With no values, the object goes back with all zeros. LINQ Min, Max and Average
                ' would throw on an empty sequence.
                If m_val.Count = 0 Then Return ip
                ip.Minimo = m_val.Min : ip.Massimo = m_val.Max : ip.MediaAritmetica = m_val.Average
                Return ip
            End Get
        End Property
        ''' <summary>Percentile p (0..1) per interpolazione lineare dei valori ordinati; 0 se vuota.</summary>
        Public Function Percentile(ByVal p As Double) As Double
            If m_val.Count = 0 Then Return 0.0
            ' The values are sorted on every call, at a cost of n log n. StatEtr95, StatHpr95 and
            ' StatVel95 therefore sort again at each read.
            Dim s As List(Of Double) = m_val.OrderBy(Function(x) x).ToList()
            ' The rank r is fractional. For example, values 10, 20, 30, 40 with p = 0.95 give r =
            ' 0.95 * 3 = 2.85, i0 = 2, i1 = 3, and a result of 30 + 0.85 * (40 - 30) = 38.5. A
            ' single value gives r = 0 and returns that value.
            Dim r As Double = p * (s.Count - 1)
            Dim i0 As Integer = CInt(Math.Floor(r))
            ' The clamp matters when r falls exactly on the last index, as with p = 1. There i0 =
            ' n - 1 and s(i0 + 1) would be out of range. Clamped, the interpolation weight
            ' multiplies zero and the maximum comes back.
            Dim i1 As Integer = Math.Min(i0 + 1, s.Count - 1)
            Return s(i0) + (r - i0) * (s(i1) - s(i0))
        End Function
    End Class

    ''' <summary>
    ''' One event of a trajectory. The fields ending in 0 hold the state just before the event, and
    ''' those ending in 1 the state just after, which is where the next segment starts.
    ''' </summary>
    <Serializable()> Public Class DatiEvento
        Public Tipo As TipoEvento
        Public Tempo As Double
        ''' <summary>
        ''' This position is the start point of the segment that follows the event. For non-flight
        ''' segments it is also the target end point of the segment before.
        ''' </summary>
        Public Punto As MideVan.G3dPunto
        ''' <summary>Velocità prima e dopo l'evento.</summary>
        Public Velocita0 As MideVan.G3dVettore
        ''' <summary>
        ''' Velocita1 is the initial velocity that DatiAnalisi.PuntoSuTraiettoriaEvento uses to
        ''' interpolate the following segment.
        ''' </summary>
        Public Velocita1 As MideVan.G3dVettore
        Public Moto0 As TipoMoto
        Public Moto1 As TipoMoto
        ''' <summary>Triangolo (o barriera, sezione) dell'evento; IndiceB: zona o triangolo della barriera.</summary>
        Public IndiceA As Integer = -1
        Public IndiceB As Integer = -1
        ''' <summary>
        ''' The mass multiplies every kinetic energy computed from this event. The energies are 0
        ''' while it is left unset.
        ''' </summary>
        Public Massa As Double
        ''' <summary>Altezza del baricentro sul terreno.</summary>
        Public Altezza As Double
        Public ParamRn As Double
        Public ParamRt As Double
        Public ParamDelta1 As Double
        Public ParamSr As Double
        ''' <summary>Metri per unità di lunghezza (OpzioniCalcolo.UnitaLunghezza): le energie sono in J.</summary>
        Public UnitaLunghezza As Double = 1.0

        ''' <summary>
        ''' Velocita and Moto simply return the after-event values Velocita1 and Moto1.
        ''' </summary>
        Public ReadOnly Property Velocita As MideVan.G3dVettore
            Get
                Return Velocita1
            End Get
        End Property
        Public ReadOnly Property Moto As TipoMoto
            Get
                Return Moto1
            End Get
        End Property
        ''' <summary>Energia cinetica di traslazione prima e dopo l'evento.</summary>
        Public ReadOnly Property EnergiaTr0 As Double
            Get
                ' The velocity is in data length units per second, so squaring UnitaLunghezza
                ' converts its square to m²/s². For example, mass 2000, |v| = 500 units/s and
                ' UnitaLunghezza 0.01 give 0.5 * 2000 * 250000 * 0.0001 = 25000 J. This is the
                ' same as mass 2000 at 5 m/s with UnitaLunghezza 1.
                Return 0.5 * Massa * Velocita0.Modulo2() * UnitaLunghezza ^ 2
            End Get
        End Property
        Public ReadOnly Property EnergiaTr1 As Double
            Get
                Return 0.5 * Massa * Velocita1.Modulo2() * UnitaLunghezza ^ 2
            End Get
        End Property
        ''' <summary>
        ''' Alias of the after-event energy EnergiaTr1.
        ''' </summary>
        Public ReadOnly Property EnergiaTr As Double
            Get
                Return EnergiaTr1
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One boulder's trajectory as a sequence of events. The time methods of DatiAnalisi read
    ''' Eventi as ordered by Tempo, with the first event as the time origin.
    ''' </summary>
    <Serializable()> Public Class DatiTraiettoria
        Public Masso As DatiMasso
        Public Arresto As TipoArresto
        ''' <summary>
        ''' When set, the trajectory is skipped by TempoMassimo(True) and by the across-trajectory
        ''' extremes (Estremi). Queries on a single trajectory still answer for it.
        ''' </summary>
        Public Disattiva As Boolean
        ''' <summary>
        ''' This list is filled inside the assembly. Outside code only reads it, through
        ''' NumeroEventi and Evento.
        ''' </summary>
        Friend Eventi As New List(Of DatiEvento)
        Public ReadOnly Property NumeroEventi As Integer
            Get
                Return Eventi.Count
            End Get
        End Property
        Public ReadOnly Property Evento(ByVal i As Integer) As DatiEvento
            Get
                Return Eventi(i)
            End Get
        End Property
    End Class

    <Serializable()> Public Class DatiTraiettorie
        ''' <summary>
        ''' Trajectories are addressed by their index in this list. That index is the itr argument
        ''' of every DatiAnalisi method.
        ''' </summary>
        Friend Lista As New List(Of DatiTraiettoria)
        Public ReadOnly Property NumeroTraiettorie As Integer
            Get
                Return Lista.Count
            End Get
        End Property
        Public ReadOnly Property Traiettoria(ByVal i As Integer) As DatiTraiettoria
            Get
                Return Lista(i)
            End Get
        End Property
    End Class

    ''' <summary>Passaggi di massi in un triangolo, in una sezione o contro una barriera.</summary>
    <Serializable()> Public Class DatiPassaggi
        ''' <summary>
        ''' Empty by default. Nothing in this file sets it.
        ''' </summary>
        Public Nome As String = String.Empty
        ''' <summary>Massi transitati (per le barriere: massi intercettati).</summary>
        Public NumTr As Integer
        ''' <summary>Massi fermati.</summary>
        Public NumFe As Integer
        ''' <summary>
        ''' Registra adds to the three statistics together. Index i of StatEtr, StatVel and StatHpr
        ''' therefore describes the same passage.
        ''' </summary>
        Public StatEtr As New DatiStatistica
        Public StatVel As New DatiStatistica
        Public StatHpr As New DatiStatistica
        ''' <summary>
        ''' Each read recomputes minimum, maximum and mean over all recorded passages. The value is
        ''' 0 when nothing has been recorded.
        ''' </summary>
        Public ReadOnly Property MaxEcin As Double
            Get
                Return StatEtr.IndiciPosizione.Massimo
            End Get
        End Property
        Public ReadOnly Property MaxVtr As Double
            Get
                Return StatVel.IndiciPosizione.Massimo
            End Get
        End Property
        Public ReadOnly Property MaxHpr As Double
            Get
                Return StatHpr.IndiciPosizione.Massimo
            End Get
        End Property
        ''' <summary>
        ''' The 95th percentile by linear interpolation between sorted values. It is 0 with no
        ''' passages.
        ''' </summary>
        Public ReadOnly Property StatEtr95 As Double
            Get
                Return StatEtr.Percentile(0.95)
            End Get
        End Property
        Public ReadOnly Property StatHpr95 As Double
            Get
                Return StatHpr.Percentile(0.95)
            End Get
        End Property
        Public ReadOnly Property StatVel95 As Double
            Get
                Return StatVel.Percentile(0.95)
            End Get
        End Property
        ''' <summary>
        ''' Registra increases only NumTr. NumFe has to be set elsewhere. As long as NumTr changes
        ''' only here, it equals Numero of each of the three statistics.
        ''' </summary>
        Friend Sub Registra(ByVal ecin As Double, ByVal vel As Double, ByVal hpr As Double)
            NumTr += 1
            StatEtr.Aggiungi(ecin) : StatVel.Aggiungi(vel) : StatHpr.Aggiungi(hpr)
        End Sub
    End Class

    ''' <summary>Risultati per triangolo del versante.</summary>
    <Serializable()> Public Class DatiTriangolo : Inherits DatiPassaggi
        ''' <summary>Percentuale dei massi arrestati a valle o dentro il triangolo (zonazione di transito).</summary>
        Public ZlPcR As Double
        ''' <summary>Percentuale dei massi arrestati dentro il triangolo (zonazione di deposito).</summary>
        Public ZlPcD As Double
        ''' <summary>
        ''' The Tr-prefixed properties repeat the inherited values under other names. TrStatEtr,
        ''' TrStatVel and TrStatHpr return the live statistics objects themselves, not copies.
        ''' </summary>
        Public ReadOnly Property TrMaxEcin As Double
            Get
                Return MaxEcin
            End Get
        End Property
        Public ReadOnly Property TrMaxVtr As Double
            Get
                Return MaxVtr
            End Get
        End Property
        Public ReadOnly Property TrMaxHpr As Double
            Get
                Return MaxHpr
            End Get
        End Property
        Public ReadOnly Property TrStatEtr As DatiStatistica
            Get
                Return StatEtr
            End Get
        End Property
        Public ReadOnly Property TrStatVel As DatiStatistica
            Get
                Return StatVel
            End Get
        End Property
        Public ReadOnly Property TrStatHpr As DatiStatistica
            Get
                Return StatHpr
            End Get
        End Property
        Public ReadOnly Property TrStatEtr95 As Double
            Get
                Return StatEtr95
            End Get
        End Property
        Public ReadOnly Property TrStatHpr95 As Double
            Get
                Return StatHpr95
            End Get
        End Property
        Public ReadOnly Property TrStatVel95 As Double
            Get
                Return StatVel95
            End Get
        End Property
    End Class

    <Serializable()> Public Class DatiTriangoli
        ''' <summary>
        ''' Results for each triangle of the slope, read by TriangoloProfilo and by the Pro*
        ''' extremes.
        ''' </summary>
        Friend Tri As New List(Of DatiTriangolo)
        Friend Gruppi As New List(Of DatiPassaggi)
        ''' <summary>
        ''' The array holds seven lists, indices 0 to 6, with the meanings given in the comment
        ''' above the isoline properties. The lists are Nothing until assigned, so they must be
        ''' filled before any NumeroIsoProfilo* or IsoProfilo* property is read.
        ''' </summary>
        Friend Iso(6) As List(Of DatiIsolinea)

        Public ReadOnly Property NumeroTriangoli As Integer
            Get
                Return Tri.Count
            End Get
        End Property
        Public ReadOnly Property TriangoloProfilo(ByVal i As Integer) As DatiTriangolo
            Get
                Return Tri(i)
            End Get
        End Property
        ''' <summary>Passaggi raggruppati per terreno (uno per terreno).</summary>
        Public ReadOnly Property NumeroGruppiTerreno As Integer
            Get
                Return Gruppi.Count
            End Get
        End Property
        Public ReadOnly Property GruppoTerreno(ByVal i As Integer) As DatiPassaggi
            Get
                Return Gruppi(i)
            End Get
        End Property

        ''' <summary>
        ''' DefaultIfEmpty(0.0) makes Max and Min return 0 when there are no triangles, instead of
        ''' throwing on an empty sequence.
        ''' </summary>
        Private Function Vals(ByVal f As Func(Of DatiTriangolo, Double)) As IEnumerable(Of Double)
            Return Tri.Select(f).DefaultIfEmpty(0.0)
        End Function
        Private Function MinNon0(ByVal f As Func(Of DatiTriangolo, Double)) As Double
            ' Returns the smallest strictly positive value, so triangles never reached (value 0)
            ' are left out. For example, 0, 3, 7 give 3. All zeros, or no triangles, give 0.
            Return Tri.Select(f).Where(Function(v) v > 0.0).DefaultIfEmpty(0.0).Min()
        End Function
        Public ReadOnly Property ProMaxEcin As Double
            Get
                Return Vals(Function(t) t.MaxEcin).Max()
            End Get
        End Property
        Public ReadOnly Property ProMaxVtr As Double
            Get
                Return Vals(Function(t) t.MaxVtr).Max()
            End Get
        End Property
        Public ReadOnly Property ProMaxHpr As Double
            Get
                Return Vals(Function(t) t.MaxHpr).Max()
            End Get
        End Property
        ''' <summary>
        ''' The integer counts are widened to Double by the lambda, so the count extremes come back
        ''' as Double.
        ''' </summary>
        Public ReadOnly Property ProMaxNumTr As Double
            Get
                Return Vals(Function(t) t.NumTr).Max()
            End Get
        End Property
        Public ReadOnly Property ProMaxNumFe As Double
            Get
                Return Vals(Function(t) t.NumFe).Max()
            End Get
        End Property
        ''' <summary>
        ''' Triangles with no passages take part here with MaxEcin = 0. The result is therefore 0
        ''' whenever any triangle was never crossed. The ProMinNon0* properties skip those zeros.
        ''' </summary>
        Public ReadOnly Property ProMinEcin As Double
            Get
                Return Vals(Function(t) t.MaxEcin).Min()
            End Get
        End Property
        Public ReadOnly Property ProMinVtr As Double
            Get
                Return Vals(Function(t) t.MaxVtr).Min()
            End Get
        End Property
        Public ReadOnly Property ProMinHpr As Double
            Get
                Return Vals(Function(t) t.MaxHpr).Min()
            End Get
        End Property
        Public ReadOnly Property ProMinNumTr As Double
            Get
                Return Vals(Function(t) t.NumTr).Min()
            End Get
        End Property
        Public ReadOnly Property ProMinNumFe As Double
            Get
                Return Vals(Function(t) t.NumFe).Min()
            End Get
        End Property
        Public ReadOnly Property ProMinNon0Ecin As Double
            Get
                Return MinNon0(Function(t) t.MaxEcin)
            End Get
        End Property
        Public ReadOnly Property ProMinNon0Vtr As Double
            Get
                Return MinNon0(Function(t) t.MaxVtr)
            End Get
        End Property
        Public ReadOnly Property ProMinNon0Hpr As Double
            Get
                Return MinNon0(Function(t) t.MaxHpr)
            End Get
        End Property
        Public ReadOnly Property ProMinNon0NumTr As Double
            Get
                Return MinNon0(Function(t) t.NumTr)
            End Get
        End Property
        Public ReadOnly Property ProMinNon0NumFe As Double
            Get
                Return MinNon0(Function(t) t.NumFe)
            End Get
        End Property

        ' Isolinee dei risultati sul versante: 0 Ecin, 1 Vtr, 2 Hpr, 3 NumTr, 4 NumFe, 5 ZlR, 6 ZlD
        Public ReadOnly Property NumeroIsoProfiloEcin As Integer
            Get
                ' Index 0 is the kinetic-energy isolines. Each pair of properties below reads the
                ' slot named in the comment above.
                Return Iso(0).Count
            End Get
        End Property
        Public ReadOnly Property IsoProfiloEcin(ByVal i As Integer) As DatiIsolinea
            Get
                Return Iso(0)(i)
            End Get
        End Property
        Public ReadOnly Property NumeroIsoProfiloVtr As Integer
            Get
                Return Iso(1).Count
            End Get
        End Property
        Public ReadOnly Property IsoProfiloVtr(ByVal i As Integer) As DatiIsolinea
            Get
                Return Iso(1)(i)
            End Get
        End Property
        Public ReadOnly Property NumeroIsoProfiloHpr As Integer
            Get
                Return Iso(2).Count
            End Get
        End Property
        Public ReadOnly Property IsoProfiloHpr(ByVal i As Integer) As DatiIsolinea
            Get
                Return Iso(2)(i)
            End Get
        End Property
        Public ReadOnly Property NumeroIsoProfiloNumTr As Integer
            Get
                Return Iso(3).Count
            End Get
        End Property
        Public ReadOnly Property IsoProfiloNumTr(ByVal i As Integer) As DatiIsolinea
            Get
                Return Iso(3)(i)
            End Get
        End Property
        Public ReadOnly Property NumeroIsoProfiloNumFe As Integer
            Get
                Return Iso(4).Count
            End Get
        End Property
        Public ReadOnly Property IsoProfiloNumFe(ByVal i As Integer) As DatiIsolinea
            Get
                Return Iso(4)(i)
            End Get
        End Property
        Public ReadOnly Property NumeroIsoProfiloZlR As Integer
            Get
                Return Iso(5).Count
            End Get
        End Property
        Public ReadOnly Property IsoProfiloZlR(ByVal i As Integer) As DatiIsolinea
            Get
                Return Iso(5)(i)
            End Get
        End Property
        Public ReadOnly Property NumeroIsoProfiloZlD As Integer
            Get
                Return Iso(6).Count
            End Get
        End Property
        Public ReadOnly Property IsoProfiloZlD(ByVal i As Integer) As DatiIsolinea
            Get
                Return Iso(6)(i)
            End Get
        End Property
    End Class

    <Serializable()> Public Class DatiBarriere
        ''' <summary>
        ''' One DatiPassaggi per barrier. Here NumTr counts the boulders intercepted, which NumCo
        ''' exposes.
        ''' </summary>
        Friend Lista As New List(Of DatiPassaggi)
        Public ReadOnly Property NumeroBarriere As Integer
            Get
                Return Lista.Count
            End Get
        End Property
        Public ReadOnly Property Barriera(ByVal i As Integer) As DatiPassaggi
            Get
                Return Lista(i)
            End Get
        End Property
        ''' <summary>Numero di massi che hanno colpito la barriera i.</summary>
        Public ReadOnly Property NumCo(ByVal i As Integer) As Integer
            Get
                Return Lista(i).NumTr
            End Get
        End Property
        ''' <summary>
        ''' Per-barrier shortcuts to the same properties of Lista(i). An index out of range throws.
        ''' </summary>
        Public ReadOnly Property MaxEcin(ByVal i As Integer) As Double
            Get
                Return Lista(i).MaxEcin
            End Get
        End Property
        Public ReadOnly Property MaxVtr(ByVal i As Integer) As Double
            Get
                Return Lista(i).MaxVtr
            End Get
        End Property
        Public ReadOnly Property MaxHpr(ByVal i As Integer) As Double
            Get
                Return Lista(i).MaxHpr
            End Get
        End Property
        Public ReadOnly Property StatEtr(ByVal i As Integer) As DatiStatistica
            Get
                Return Lista(i).StatEtr
            End Get
        End Property
        Public ReadOnly Property StatEtr95(ByVal i As Integer) As Double
            Get
                Return Lista(i).StatEtr95
            End Get
        End Property
        Public ReadOnly Property StatHpr95(ByVal i As Integer) As Double
            Get
                Return Lista(i).StatHpr95
            End Get
        End Property
    End Class

    <Serializable()> Public Class DatiSezioni
        ''' <summary>
        ''' One DatiPassaggi per section, with the same counters and statistics used for triangles
        ''' and barriers.
        ''' </summary>
        Friend Lista As New List(Of DatiPassaggi)
        Public ReadOnly Property NumeroSezioni As Integer
            Get
                Return Lista.Count
            End Get
        End Property
        Public ReadOnly Property Sezione(ByVal i As Integer) As DatiPassaggi
            Get
                Return Lista(i)
            End Get
        End Property
    End Class

    ''' <summary>Risultati di un'analisi: traiettorie, triangoli, barriere, sezioni.</summary>
    <Serializable()> Public Class DatiAnalisi
        Public DatiTraiettorie As DatiTraiettorie
        Public DatiTriangoli As DatiTriangoli
        Public DatiBarriere As DatiBarriere
        Public DatiSezioni As DatiSezioni
        ''' <summary>
        ''' The acceleration of flight segments in PuntoSuTraiettoriaEvento. Because it is added
        ''' straight to positions, it must be in data length units per s².
        ''' </summary>
        Public Gravita As MideVan.G3dVettore
        ''' <summary>Metri per unità di lunghezza dei dati (OpzioniCalcolo.UnitaLunghezza).</summary>
        Public UnitaLunghezza As Double = 1.0
        ''' <summary>Terreno di ciascun triangolo del versante.</summary>
        Public TerrenoTriangolo As Integer()

        ''' <summary>Durata totale della traiettoria itr.</summary>
        Public Function TempoTraiettoria(ByVal itr As Integer) As Double
            ' The duration is the last event time minus the first, so it does not depend on where
            ' the time origin lies. It is 0 for one event or none.
            Dim tr As DatiTraiettoria = DatiTraiettorie.Traiettoria(itr)
            If tr.NumeroEventi = 0 Then Return 0.0
            Return tr.Evento(tr.NumeroEventi - 1).Tempo - tr.Evento(0).Tempo
        End Function

        ''' <summary>Durata del tratto che inizia con l'evento ie (0 per l'ultimo).</summary>
        Public Function TempoTraiettoria(ByVal itr As Integer, ByVal ie As Integer) As Double
            Dim tr As DatiTraiettoria = DatiTraiettorie.Traiettoria(itr)
            ' For example, event times 2.0, 2.5 and 4.0 give 0.5 for ie = 0, 1.5 for ie = 1, and 0
            ' for ie = 2, the last event. The test also returns 0 for any ie when there are no
            ' events.
            If ie >= tr.NumeroEventi - 1 Then Return 0.0
            Return tr.Evento(ie + 1).Tempo - tr.Evento(ie).Tempo
        End Function

        ''' <summary>Durata massima delle traiettorie (solo le attive se soloAttive).</summary>
        Public Function TempoMassimo(ByVal soloAttive As Boolean) As Double
            ' Starting from 0 makes the result 0 when no trajectory is counted.
            Dim tm As Double = 0.0
            For i As Integer = 0 To DatiTraiettorie.NumeroTraiettorie - 1
                ' Disabled trajectories are skipped only when soloAttive is True.
                If soloAttive AndAlso DatiTraiettorie.Traiettoria(i).Disattiva Then Continue For
                tm = Math.Max(tm, TempoTraiettoria(i))
            Next
            Return tm
        End Function

        ''' <summary>
        ''' Posizione, velocità ed energia cinetica al tempo t (dall'inizio dell'evento ie) nel tratto ie.
        ''' Il moto fra due eventi è uniformemente accelerato (in volo l'accelerazione è la gravità).
        ''' </summary>
        Public Sub PuntoSuTraiettoriaEvento(ByVal itr As Integer, ByVal ie As Integer, ByVal t As Double, ByRef p As MideVan.G3dPunto, ByRef v As MideVan.G3dVettore, ByRef ene As Double)
            Dim tr As DatiTraiettoria = DatiTraiettorie.Traiettoria(itr)
            Dim e0 As DatiEvento = tr.Evento(ie)
            Dim dt As Double = TempoTraiettoria(itr, ie)
            ' The zero-length case covers the last event and two events at the same time. The
            ' state just after e0 is returned whatever t is, with no interpolation.
            If dt <= 0.0 Then
                p = e0.Punto : v = e0.Velocita1 : ene = e0.EnergiaTr1
                Return
            End If
            Dim e1 As DatiEvento = tr.Evento(ie + 1)
            ' t is clamped to [0, dt], so points are never extrapolated beyond the ends of the
            ' segment.
            t = Math.Max(0.0, Math.Min(t, dt))
            Dim a As MideVan.G3dVettore
            ' In flight the path is a gravity parabola and e1.Punto is not used. In the other
            ' branch a comes from p1 = p0 + v0·dt + a·dt²/2, so the curve ends exactly at
            ' e1.Punto. For example, p0 = 0, p1 = 10, v0 = 4 and dt = 2 give a = 0.5 * (10 - 8) =
            ' 1, and at t = 2 the position is 8 + 2 = 10. The speed there is 6, which need not
            ' equal e1.Velocita0.
            If e0.Moto1 = TipoMoto.Volo Then
                a = Gravita
            Else
                ' accelerazione costante che porta da Punto0 a Punto1 nel tempo dt con velocità iniziale Velocita1
                a = 2.0 / (dt * dt) * (New MideVan.G3dVettore(e0.Punto, e1.Punto) - dt * e0.Velocita1)
            End If
            p = e0.Punto + (t * e0.Velocita1 + 0.5 * t * t * a)
            v = e0.Velocita1 + t * a
            ' The energy uses the same formula and units as DatiEvento.EnergiaTr1, with the mass
            ' of e0.
            ene = 0.5 * e0.Massa * v.Modulo2() * e0.UnitaLunghezza ^ 2
        End Sub

        ''' <summary>
        ''' Come PuntoSuTraiettoriaEvento con t dall'inizio della traiettoria; ie è l'evento del tratto.
        ''' Vero se al tempo t il masso è ancora in moto.
        ''' </summary>
        Public Function PuntoSuTraiettoria(ByVal itr As Integer, ByVal t As Double, ByRef p As MideVan.G3dPunto, ByRef v As MideVan.G3dVettore, ByRef ene As Double, ByRef ie As Integer) As Boolean
            ' The search starts from event 0, so each call scans forward from the beginning.
            Return PuntoSuTraiettoria(itr, 0, t, p, v, ene, ie)
        End Function

        ''' <summary>Come sopra, cercando il tratto a partire dall'evento ie0 (quello trovato l'ultima volta).</summary>
        Public Function PuntoSuTraiettoria(ByVal itr As Integer, ByVal ie0 As Integer, ByVal t As Double, ByRef p As MideVan.G3dPunto, ByRef v As MideVan.G3dVettore, ByRef ene As Double, ByRef ie As Integer) As Boolean
            Dim tr As DatiTraiettoria = DatiTraiettorie.Traiettoria(itr)
            If tr.NumeroEventi = 0 Then Return False
            ' t is measured from the first event, and tt converts it to the absolute time of the
            ' events.
            Dim tt As Double = tr.Evento(0).Tempo + t
            ' The hint ie0 is clamped to a valid index. It lets repeated calls with growing t
            ' resume where the last one stopped.
            ie = Math.Max(0, Math.Min(ie0, tr.NumeroEventi - 1))
            ' If the hint already lies after tt, for example because t went backwards, the search
            ' restarts from 0, since the loop below only moves forward.
            If tr.Evento(ie).Tempo > tt Then ie = 0
            ' The loop stops at NumeroEventi - 2, so ie always starts a segment that has a
            ' following event when there are at least two. For example, times 0, 1, 3 and tt = 2
            ' stop at ie = 1 with local time 1. Times past the end stay at the last segment, where
            ' the clamp gives its end point.
            While ie < tr.NumeroEventi - 2 AndAlso tr.Evento(ie + 1).Tempo <= tt
                ie += 1
            End While
            PuntoSuTraiettoriaEvento(itr, ie, tt - tr.Evento(ie).Tempo, p, v, ene)
            ' True only while tt is strictly before the last event time. At or after the end it is
            ' False. With no events it returns before this, leaving p, v, ene and ie unassigned.
            Return tt < tr.Evento(tr.NumeroEventi - 1).Tempo
        End Function

        ''' <summary>Punto al tempo t con modulo della velocità, energia cinetica, altezza sul versante e triangolo sottostante.</summary>
        Public Function PuntoSuTraiettoria(ByVal itr As Integer, ByVal t As Double, ByRef p As MideVan.G3dPunto, ByRef v As MideVan.G3dVettore, ByRef modulo As Double,
                                           ByRef energia As Double, ByRef altezza As Double, ByRef numTri As Integer) As Boolean
            Dim ie As Integer
            Dim inMoto As Boolean = PuntoSuTraiettoria(itr, 0, t, p, v, energia, ie)
            ' The speed is the modulus of the interpolated velocity, not of a stored event
            ' velocity.
            modulo = v.Modulo
            Dim e0 As DatiEvento = DatiTraiettorie.Traiettoria(itr).Evento(ie)
            ' The index is taken from the event that starts the current segment, not from where
            ' the point lies at time t.
            numTri = e0.IndiceA
            If ie + 1 < DatiTraiettorie.Traiettoria(itr).NumeroEventi Then
                Dim e1 As DatiEvento = DatiTraiettorie.Traiettoria(itr).Evento(ie + 1)
                Dim dt As Double = e1.Tempo - e0.Tempo
                ' s is the fraction of the segment already elapsed, using the same local time as
                ' the call above. The height is interpolated linearly between the two events'
                ' Altezza values, not taken from the parabola. For example, heights 0.5 and 2.5
                ' with s = 0.25 give 1.0.
                Dim s As Double = If(dt > 0.0, (t + DatiTraiettorie.Traiettoria(itr).Evento(0).Tempo - e0.Tempo) / dt, 0.0)
                altezza = e0.Altezza + Math.Max(0.0, Math.Min(1.0, s)) * (e1.Altezza - e0.Altezza)
            Else
                altezza = e0.Altezza
            End If
            Return inMoto
        End Function

        ''' <summary>Polilinea della traiettoria: ogni tratto diviso con passo dt, al più nmax punti per tratto.</summary>
        Public Function LineaTraiettoria(ByVal itr As Integer, ByVal dt As Double, ByVal nmax As Integer) As MideVan.G3dPolilinea
            Dim pol As New MideVan.G3dPolilinea
            Dim tr As DatiTraiettoria = DatiTraiettorie.Traiettoria(itr)
            If tr.NumeroEventi = 0 Then Return pol
            ' The first point is added once. Each segment then adds only its internal and end
            ' points, so shared joints are not repeated.
            pol.Aggiungi(tr.Evento(0).Punto)
            For ie As Integer = 0 To tr.NumeroEventi - 2
                Dim te As Double = TempoTraiettoria(itr, ie)
                ' For example, te = 1.25, dt = 0.5 and nmax = 10 give n = ceil(2.5) = 3, with
                ' points at local times 0.4167, 0.8333 and 1.25. A segment with te = 0 still gets
                ' n = 1 and adds e0.Punto again. A value of nmax below 1 is raised to 1.
                Dim n As Integer = Math.Max(1, Math.Min(nmax, CInt(Math.Ceiling(te / dt))))
                ' Non-flight segments get a single point at te. By construction of the
                ' acceleration that point is e1.Punto, so the segment is drawn as a straight
                ' chord.
                If tr.Evento(ie).Moto1 <> TipoMoto.Volo Then n = 1
                For k As Integer = 1 To n
                    Dim p As MideVan.G3dPunto, v As MideVan.G3dVettore, e As Double
                    PuntoSuTraiettoriaEvento(itr, ie, te * k / n, p, v, e)
                    pol.Aggiungi(p)
                Next
            Next
            Return pol
        End Function

        ''' <summary>
        ''' This is a linear scan over the events. m starts at 0, so non-positive values are never
        ''' selected and ie stays 0. Ties keep the first event. An empty trajectory returns 0 with
        ''' ie = 0.
        ''' </summary>
        Private Function Massimo(ByVal itr As Integer, ByVal f As Func(Of DatiTraiettoria, DatiEvento, Double), ByRef ie As Integer) As Double
            Dim tr As DatiTraiettoria = DatiTraiettorie.Traiettoria(itr)
            Dim m As Double = 0.0
            ie = 0
            For i As Integer = 0 To tr.NumeroEventi - 1
                Dim v As Double = f(tr, tr.Evento(i))
                If v > m Then m = v : ie = i
            Next
            Return m
        End Function

        ' Massimo e minimo, fra le traiettorie attive, del massimo di ciascuna
        Private Sub Estremi(ByVal f As Func(Of DatiTraiettoria, DatiEvento, Double), ByRef itrMax As Integer, ByRef ieMax As Integer, ByRef vMax As Double,
                            ByRef itrMin As Integer, ByRef ieMin As Integer, ByRef vMin As Double)
            ' Indices of -1 mean no active trajectory was found, and in that case both values stay
            ' 0.
            itrMax = -1 : ieMax = -1 : vMax = 0.0 : itrMin = -1 : ieMin = -1 : vMin = 0.0
            For i As Integer = 0 To DatiTraiettorie.NumeroTraiettorie - 1
                If DatiTraiettorie.Traiettoria(i).Disattiva Then Continue For
                Dim ie As Integer
                Dim v As Double = Massimo(i, f, ie)
                ' The itrMax < 0 and itrMin < 0 tests let the first active trajectory set both
                ' extremes. Without them, vMin, which starts at 0, would never be replaced by
                ' positive values. Ties keep the earliest trajectory.
                If itrMax < 0 OrElse v > vMax Then itrMax = i : ieMax = ie : vMax = v
                If itrMin < 0 OrElse v < vMin Then itrMin = i : ieMin = ie : vMin = v
            Next
        End Sub

        ''' <summary>
        ''' Per event, the larger of the before and after values, so a peak just before an impact is
        ''' not missed.
        ''' </summary>
        Private Shared ReadOnly FEne As Func(Of DatiTraiettoria, DatiEvento, Double) = Function(tr, e) Math.Max(e.EnergiaTr0, e.EnergiaTr1)
        Private Shared ReadOnly FVel As Func(Of DatiTraiettoria, DatiEvento, Double) = Function(tr, e) Math.Max(e.Velocita0.Modulo, e.Velocita1.Modulo)
        ''' <summary>
        ''' Horizontal distance from the first event's point, ignoring z. For example, an origin at
        ''' (0, 0, 100) and an event at (3, 4, 20) give 5.
        ''' </summary>
        Private Shared ReadOnly FDis As Func(Of DatiTraiettoria, DatiEvento, Double) = Function(tr, e) Math.Sqrt((e.Punto.x - tr.Evento(0).Punto.x) ^ 2 + (e.Punto.y - tr.Evento(0).Punto.y) ^ 2)
        ''' <summary>
        ''' Time since the first event. Over events ordered by time, its maximum equals
        ''' TempoTraiettoria(itr).
        ''' </summary>
        Private Shared ReadOnly FTem As Func(Of DatiTraiettoria, DatiEvento, Double) = Function(tr, e) e.Tempo - tr.Evento(0).Tempo

        Public Function TraiettoriaEmax(ByVal itr As Integer) As Double
            ' The literal 0 is passed to a ByRef parameter, so VB passes a temporary and the event
            ' index found is discarded.
            Return Massimo(itr, FEne, 0)
        End Function
        Public Function TraiettoriaVmax(ByVal itr As Integer) As Double
            Return Massimo(itr, FVel, 0)
        End Function
        ''' <summary>Distanza massima in pianta dall'origine.</summary>
        Public Function TraiettoriaDmax(ByVal itr As Integer) As Double
            Return Massimo(itr, FDis, 0)
        End Function
        Public Function TraiettoriaTmax(ByVal itr As Integer) As Double
            Return Massimo(itr, FTem, 0)
        End Function
        ''' <summary>
        ''' The Sub overloads scan all active trajectories through Estremi. They return the
        ''' trajectory and event of the highest and of the lowest per-trajectory maximum.
        ''' </summary>
        Public Sub TraiettoriaEmax(ByRef itrMax As Integer, ByRef ieMax As Integer, ByRef vMax As Double, ByRef itrMin As Integer, ByRef ieMin As Integer, ByRef vMin As Double)
            Estremi(FEne, itrMax, ieMax, vMax, itrMin, ieMin, vMin)
        End Sub
        Public Sub TraiettoriaVmax(ByRef itrMax As Integer, ByRef ieMax As Integer, ByRef vMax As Double, ByRef itrMin As Integer, ByRef ieMin As Integer, ByRef vMin As Double)
            Estremi(FVel, itrMax, ieMax, vMax, itrMin, ieMin, vMin)
        End Sub
        Public Sub TraiettoriaDmax(ByRef itrMax As Integer, ByRef ieMax As Integer, ByRef vMax As Double, ByRef itrMin As Integer, ByRef ieMin As Integer, ByRef vMin As Double)
            Estremi(FDis, itrMax, ieMax, vMax, itrMin, ieMin, vMin)
        End Sub
        Public Sub TraiettoriaTmax(ByRef itrMax As Integer, ByRef ieMax As Integer, ByRef vMax As Double, ByRef itrMin As Integer, ByRef ieMin As Integer, ByRef vMin As Double)
            Estremi(FTem, itrMax, ieMax, vMax, itrMin, ieMin, vMin)
        End Sub
    End Class

    ''' <summary>Salva i risultati nel file nf (formato binario .NET); False se non riesce.</summary>
    Public Shared Function SalvaFileBin(ByVal da As DatiAnalisi, ByVal nf As String) As Boolean
        Try
            ' File.Create overwrites any existing file. If serialization then fails, the file
            ' stays on disk incomplete while the function returns False.
            Using fs As IO.FileStream = IO.File.Create(nf)
                ' BinaryFormatter needs every object reachable from da to be serializable, which
                ' is why each results class carries <Serializable()>.
                Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                bf.Serialize(fs, da)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Legge i risultati salvati da SalvaFileBin; Nothing se il file non li contiene.</summary>
    Public Shared Function LeggiFileBin(ByVal nf As String) As DatiAnalisi
        ' A missing file, an unreadable format and any other exception all give Nothing, so a
        ' caller cannot tell these cases apart.
        Try
            Using fs As IO.FileStream = IO.File.OpenRead(nf)
                Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                ' TryCast turns a stream holding an object of another type into Nothing, without
                ' an exception.
                Return TryCast(bf.Deserialize(fs), DatiAnalisi)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
