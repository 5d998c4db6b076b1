Imports MideVan.Geo

''' <summary>
''' Stabilita' di un pendio nel piano con il metodo delle strisce su superfici circolari: strati
''' come poligoni (c, fi, peso secco e saturo), falde come poligoni, carichi distribuiti e
''' concentrati, sisma pseudostatico, tiranti e pali che attraversano la superficie. Le superfici
''' nascono da una maglia di centri, ciascuno con una serie di raggi; quelle che tagliano un
''' segmento vietato non si analizzano. Metodi: Fellenius, Bishop semplificato e rapporto delle
''' tensioni tangenziali medie. Asse y verso l'alto; forze per unita' di profondita'.
''' </summary>
Public Class GeoStabilitaPendioStrisce

    ''' <summary>
    ''' Strisce tags the strip polygons only as Terreno or TerrenoAcqua; Terreno and
    ''' TerrenoPrincipale share the value 0, so they compare equal.
    ''' </summary>
    Public Enum MaterialePoligono
        Terreno = 0
        TerrenoPrincipale = 0
        ''' <summary>Terreno sotto il pelo libero della falda.</summary>
        TerrenoAcqua = 1
        Acqua = 2
        TerrenoAggiunto = 3
        Ancoraggio = 4
    End Enum

    ''' <summary>
    ''' Ok, Applicabile and Valida all equal 0, so FsMinMax accepts a result set with any of the
    ''' three; NonApplicabile also marks surfaces that cross a forbidden segment or have no positive
    ''' driving moment.
    ''' </summary>
    Public Enum EsitoAnalisiSuperficie
        Ok = 0
        Applicabile = 0
        Valida = 0
        NonApplicabile = 1
        NonConvergente = 2
    End Enum

    ''' <summary>
    ''' All three names carry the value 0; for this origin OrigineInd1 and OrigineInd2 are the loop
    ''' indices of centre and radius in CalcolaFattoriSicurezza.
    ''' </summary>
    Public Enum OrigineSuperficie
        ''' <summary>Superficie circolare di un centro della maglia (OrigineInd1 = centro, OrigineInd2 = raggio).</summary>
        MagliaCentri = 0
        CentroCirconferenza = 0
        InizializzazioneStruttura = 0
    End Enum

#Region "Dati"

    ''' <summary>
    ''' Coe is multiplied by the base length and Fi (degrees) enters through its tangent. Gd weighs
    ''' every area, and for the part under the water level only Gt - Gd is added on top, so Gt acts
    ''' as the full saturated weight there.
    ''' </summary>
    Public Class DatiStrato
        Public Property Coe As Double
        Public Property Fi As Double
        Public Property Gd As Double
        Public Property Gt As Double
        Public Property PoligonoStrato As G2dPoligono
    End Class

    ''' <summary>
    ''' Only the upper edge of the polygon is read, through QuotaSuperiore in QuotaFalda; the unit
    ''' weight of every falda comes from PesoAcqua, which takes Gw of the first active one.
    ''' </summary>
    Public Class DatiFalda
        Public Property Attiva As Boolean = True
        Public Property PoligonoFalda As G2dPoligono
        Public Property Gw As Double
    End Class

    ''' <summary>
    ''' MomentoRinforzi measures LunghezzaLibera from P0 along P0-P1 and divides the tie force by
    ''' Interasse, with a floor of 1e-12.
    ''' </summary>
    Public Class DatiTirante
        ''' <summary>Testa e fondo del tirante.</summary>
        Public Property P0 As G2dPunto
        Public Property P1 As G2dPunto
        Public Property LunghezzaLibera As Double
        Public Property Interasse As Double = 1
        Public Property ResTrazione As Double
        Public Property ResSfilamento As Double
    End Class

    ''' <summary>
    ''' Only the absolute value of ReazioneStruttura enters the moment, as a horizontal force
    ''' opposing the sliding direction, applied where the pile crosses the arc.
    ''' </summary>
    Public Class DatiPalo
        Public Property P0 As G2dPunto
        Public Property P1 As G2dPunto
        Public Property Interasse As Double = 1
        Public Property Diametro As Double
        ''' <summary>Forza orizzontale che il palo oppone allo scivolamento, per unita' di profondita'.</summary>
        Public Property ReazioneStruttura As Double
    End Class

    ''' <summary>Carico lineare da P0 (intensita' V0) a P1 (V1), per unita' di lunghezza orizzontale.</summary>
    Public Class DatiCaricoDistribuito
        Public Property P0 As G2dPunto
        Public Property V0 As G2dVettore
        Public Property P1 As G2dPunto
        Public Property V1 As G2dVettore
        ''' <summary>
        ''' CoefficienteStatico scales the force applied to the strip, while CoefficienteSismico
        ''' scales the vertical magnitude used as the mass for the seismic forces.
        ''' </summary>
        Public Property CoefficienteStatico As Double = 1
        Public Property CoefficienteSismico As Double = 1
    End Class

    ''' <summary>
    ''' The load acts only on the strip whose interval [x1, x2) contains P.x, and only if P lies
    ''' above the arc.
    ''' </summary>
    Public Class DatiCaricoConcentrato
        Public Property P As G2dPunto
        Public Property V As G2dVettore
        Public Property CoefficienteStatico As Double = 1
        Public Property CoefficienteSismico As Double = 1
    End Class

    ''' <summary>
    ''' Coefficienti dei pesi (statici) e delle masse (sismici) di terreno e acqua, coefficienti
    ''' sismici: kh nel verso dello scivolamento, kv positivo verso l'alto.
    ''' </summary>
    Public Class DatiAzioni
        ''' <summary>
        ''' The Terreno coefficients scale the dry weight Gd·area. The Falda coefficients scale the
        ''' extra submerged weight (Gt - Gd)·area, and the static one also scales the pore pressure
        ''' U.
        ''' </summary>
        Public Property CoefficienteTerrenoStatico As Double = 1
        Public Property CoefficienteTerrenoSismico As Double = 1
        Public Property CoefficienteFaldaStatico As Double = 1
        Public Property CoefficienteFaldaSismico As Double = 1
        Public Property SismaAttivo As Boolean
        Public Property SismaKh As Double
        Public Property SismaKv As Double
    End Class

    Public Class DatiMagliaCentri
        Private ReadOnly m_c As New List(Of G2dPunto)
        Public Sub AggiungiCentro(ByVal c As G2dPunto)
            m_c.Add(c)
        End Sub
        Public ReadOnly Property NumeroCentri As Integer
            Get
                Return m_c.Count
            End Get
        End Property
        Public ReadOnly Property Centro(ByVal i As Integer) As G2dPunto
            Get
                Return m_c(i)
            End Get
        End Property
        ''' <summary>
        ''' Radius k of each centre is RaggioIniziale + k·IncrementoRaggi for k = 0 … NumeroPassi -
        ''' 1. With 2, 0.5 and 3 the radii are 2, 2.5 and 3; non-positive radii are skipped.
        ''' </summary>
        Public Property RaggioIniziale As Double
        Public Property IncrementoRaggi As Double
        ''' <summary>Numero di raggi per centro.</summary>
        Public Property NumeroPassi As Integer = 1
    End Class

    Public Class DatiVincoliSuperfici
        ''' <summary>
        ''' Each entry holds two endpoints; AttraversaVincoli intersects them with the circle of
        ''' every surface.
        ''' </summary>
        Friend ReadOnly Segmenti As New List(Of G2dPunto())
        ''' <summary>Segmento che nessuna superficie puo' attraversare.</summary>
        Public Sub AggiungiSegmentoVietato(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto)
            Segmenti.Add(New G2dPunto() {p0, p1})
        End Sub
    End Class

    Public Class DatiSuperficiScivolamento
        Public ReadOnly Property MagliaCentri As New DatiMagliaCentri
        Public ReadOnly Property VincoliSuperfici As New DatiVincoliSuperfici
    End Class

#End Region

#Region "Risultati"

    Public Class ForzeIncogniteSuperficie
        Public Property EsitoAnalisi As EsitoAnalisiSuperficie
        ''' <summary>
        ''' Set only when EsitoAnalisi is Ok; otherwise the factor keeps its default.
        ''' </summary>
        Public Property FattoreDiSicurezza As Double
    End Class

    Public Class DatiRisultatiSuperficie
        ''' <summary>
        ''' One entry per requested method; CalcolaFattoriSicurezza skips repeated methods, so a key
        ''' is never written twice for the same surface.
        ''' </summary>
        Friend ReadOnly Forze As New Dictionary(Of MCalPendioEquLimite, ForzeIncogniteSuperficie)
        ''' <summary>Esito del metodo m; Nothing se il metodo non e' stato chiesto.</summary>
        Public ReadOnly Property ForzeIncognite(ByVal m As MCalPendioEquLimite) As ForzeIncogniteSuperficie
            Get
                Dim f As ForzeIncogniteSuperficie = Nothing
                Forze.TryGetValue(m, f)
                Return f
            End Get
        End Property
    End Class

    Public Class DatiOrigineSuperficie
        Public Property Origine As OrigineSuperficie
        Public Property OrigineInd1 As Integer
        Public Property OrigineInd2 As Integer
        ''' <summary>
        ''' Centro and Raggio define the circle. Inf0 and Inf1 are cleared and refilled by every
        ''' Strisce call, one pair per strip, with Inf1(j) = Inf0(j+1).
        ''' </summary>
        Friend Centro As G2dPunto
        Friend Raggio As Double
        Friend Inf0 As New List(Of G2dPunto)
        Friend Inf1 As New List(Of G2dPunto)
    End Class

    Public Class DatiPoligonoStriscia
        Public Property Poligono As G2dPoligono
        Public Property Materiale As MaterialePoligono
        Public Property Baricentro As G2dPunto
        Public Property Area As Double
    End Class

    Public Class DatiStrisciaPoligoni
        Friend ReadOnly Poligoni As New List(Of DatiPoligonoStriscia)
        Public ReadOnly Property NumeroPoligoni As Integer
            Get
                Return Poligoni.Count
            End Get
        End Property
        Public ReadOnly Property Poligono(ByVal i As Integer) As DatiPoligonoStriscia
            Get
                Return Poligoni(i)
            End Get
        End Property
    End Class

    Public Class DatiSuddivisioneTerreno
        Friend ReadOnly Strisce As New List(Of DatiStrisciaPoligoni)
        Public ReadOnly Property NumeroStrisce As Integer
            Get
                Return Strisce.Count
            End Get
        End Property
        Public ReadOnly Property Striscia(ByVal i As Integer) As DatiStrisciaPoligoni
            Get
                Return Strisce(i)
            End Get
        End Property
    End Class

    ''' <summary>Geometria delle superfici analizzate e suddivisione in strisce della piu' critica.</summary>
    Public Class DatiGeometriaPendio
        ''' <summary>
        ''' Index i matches DatiAnalisi.Risultati(i), because both lists receive one entry per
        ''' analysed surface in the same step.
        ''' </summary>
        Friend ReadOnly Superfici As New List(Of DatiOrigineSuperficie)
        Public ReadOnly Property Superficie(ByVal i As Integer) As DatiOrigineSuperficie
            Get
                Return Superfici(i)
            End Get
        End Property
        Public ReadOnly Property SuperficieNumeroStrisce(ByVal i As Integer) As Integer
            Get
                Return Superfici(i).Inf0.Count
            End Get
        End Property
        ''' <summary>Estremo sinistro della base della striscia j della superficie i.</summary>
        Public ReadOnly Property SuperficiePuntoInf0(ByVal i As Integer, ByVal j As Integer) As G2dPunto
            Get
                Return Superfici(i).Inf0(j)
            End Get
        End Property
        ''' <summary>Estremo destro della base della striscia j della superficie i.</summary>
        Public ReadOnly Property SuperficiePuntoInf1(ByVal i As Integer, ByVal j As Integer) As G2dPunto
            Get
                Return Superfici(i).Inf1(j)
            End Get
        End Property
        ''' <summary>Rettangolo che contiene le basi di tutte le superfici.</summary>
        Public Function SuperficiLimiti() As G2dRett
            ' Starting from Nullo, every base end point widens the rectangle; with no surfaces the
            ' result stays Nullo.
            Dim r As G2dRett = G2dRett.Nullo
            For Each s As DatiOrigineSuperficie In Superfici
                For Each p As G2dPunto In s.Inf0
                    r.Includi(p)
                Next
                For Each p As G2dPunto In s.Inf1
                    r.Includi(p)
                Next
            Next
            Return r
        End Function
        ''' <summary>
        ''' Filled only for the surface with the lowest factor of the first requested method, by a
        ''' second Strisce call.
        ''' </summary>
        Public Property SuddivisioneTerreno As New DatiSuddivisioneTerreno
    End Class

    Public Class DatiAnalisi
        Friend ReadOnly Risultati As New List(Of DatiRisultatiSuperficie)
        Public ReadOnly Property DatiPendio As New DatiGeometriaPendio
        Public ReadOnly Property NumeroSuperfici As Integer
            Get
                Return Risultati.Count
            End Get
        End Property
        Public ReadOnly Property DatiSuperficie(ByVal i As Integer) As DatiRisultatiSuperficie
            Get
                Return Risultati(i)
            End Get
        End Property
        ''' <summary>Superfici di fattore minimo e massimo per il metodo m; falso se nessuna e' valida.</summary>
        Public Function FsMinMax(ByVal m As MCalPendioEquLimite, ByRef iMin As Integer, ByRef fsMin As Double,
                                 ByRef iMax As Integer, ByRef fsMax As Double) As Boolean
            ' Strict comparisons keep the first index on ties: factors 1.2, 1.1, 1.1 give iMin =
            ' 1.
            iMin = -1 : iMax = -1
            For i As Integer = 0 To Risultati.Count - 1
                Dim f As ForzeIncogniteSuperficie = Risultati(i).ForzeIncognite(m)
                ' Surfaces that did not use method m, or whose result is not Ok, are ignored.
                If f Is Nothing OrElse f.EsitoAnalisi <> EsitoAnalisiSuperficie.Ok Then Continue For
                If iMin < 0 OrElse f.FattoreDiSicurezza < fsMin Then iMin = i : fsMin = f.FattoreDiSicurezza
                If iMax < 0 OrElse f.FattoreDiSicurezza > fsMax Then iMax = i : fsMax = f.FattoreDiSicurezza
            Next
            Return iMin >= 0
        End Function
    End Class

#End Region

    ''' <summary>
    ''' The order of m_str matters. Where stratum polygons overlap, the last stratum containing the
    ''' point above a strip base gives that base its c and fi, while QuotaCampagna takes the highest
    ''' top of all strata.
    ''' </summary>
    Private ReadOnly m_str As New List(Of DatiStrato)
    Private ReadOnly m_fal As New List(Of DatiFalda)
    Private ReadOnly m_tir As New List(Of DatiTirante)
    Private ReadOnly m_pal As New List(Of DatiPalo)
    Private ReadOnly m_cd As New List(Of DatiCaricoDistribuito)
    Private ReadOnly m_cc As New List(Of DatiCaricoConcentrato)

    Public ReadOnly Property Azioni As New DatiAzioni
    Public ReadOnly Property SuperficiScivolamento As New DatiSuperficiScivolamento
    ''' <summary>Tolleranza sul fattore di sicurezza nelle iterazioni.</summary>
    Public Property PrecisioneDiCalcolo As Double = 0.001
    ''' <summary>Arrotondamento dei risultati chiesto dal programma (il calcolo non arrotonda).</summary>
    Public Property ArrotondamentoDiCalcolo As Double = 0.01
    ''' <summary>Profondita' del modello a cui si riferiscono i carichi (solo informativa).</summary>
    Public Property ProfonditaCalcolo As Double = 1
    ''' <summary>Larghezza massima delle strisce (0: 20 strisce per superficie).</summary>
    Public Property LarghezzaMaxStriscia As Double

    ''' <summary>
    ''' Strata must be added before the overload of AggiungiCaricoDistribuito that works on
    ''' abscissas, because it reads their vertices.
    ''' </summary>
    Public Sub AggiungiStrato(ByVal s As DatiStrato)
        m_str.Add(s)
    End Sub
    Public ReadOnly Property NumeroStrati As Integer
        Get
            Return m_str.Count
        End Get
    End Property
    Public ReadOnly Property Strato(ByVal i As Integer) As DatiStrato
        Get
            Return m_str(i)
        End Get
    End Property

    Public Sub AggiungiFalda(ByVal f As DatiFalda)
        m_fal.Add(f)
    End Sub
    Public ReadOnly Property NumeroFalde As Integer
        Get
            Return m_fal.Count
        End Get
    End Property
    Public ReadOnly Property Falda(ByVal i As Integer) As DatiFalda
        Get
            Return m_fal(i)
        End Get
    End Property

    Public Sub AggiungiTirante(ByVal t As DatiTirante)
        m_tir.Add(t)
    End Sub
    Public Sub AggiungiPalo(ByVal p As DatiPalo)
        m_pal.Add(p)
    End Sub

    ''' <summary>
    ''' The end points are stored as given; only the x range and the intensities matter for strip
    ''' loading, plus the y along the load line for the point of application.
    ''' </summary>
    Public Sub AggiungiCaricoDistribuito(ByVal p0 As G2dPunto, ByVal v0 As G2dVettore, ByVal p1 As G2dPunto, ByVal v1 As G2dVettore)
        m_cd.Add(New DatiCaricoDistribuito With {.P0 = p0, .V0 = v0, .P1 = p1, .V1 = v1})
    End Sub

    ''' <summary>
    ''' Carico da x0 a x1 posato sul piano campagna: si spezza nei vertici del profilo che cadono fra
    ''' x0 e x1. Restituisce il numero di carichi aggiunti.
    ''' </summary>
    Public Function AggiungiCaricoDistribuito(ByVal x0 As Double, ByVal v0 As G2dVettore, ByVal x1 As Double, ByVal v1 As G2dVettore) As Integer
        ' The list starts with both ends and adds every stratum vertex strictly between them, so
        ' the load is split at each ground break. The y of each piece end comes from
        ' QuotaCampagna.
        Dim xs As New List(Of Double) From {x0, x1}
        For Each s As DatiStrato In m_str
            For i As Integer = 0 To s.PoligonoStrato.NumVertici - 1
                Dim x As Double = s.PoligonoStrato.Vertice(i).x
                If x > Math.Min(x0, x1) AndAlso x < Math.Max(x0, x1) AndAlso Not xs.Contains(x) Then xs.Add(x)
            Next
        Next
        xs.Sort()
        ' Reversing keeps the pieces running from x0 to x1, so t0 and t1 below stay between 0 and
        ' 1 in either direction.
        If x0 > x1 Then xs.Reverse()
        Dim n As Integer = 0
        For k As Integer = 0 To xs.Count - 2
            ' For x0 = 0, x1 = 10 and a vertex at 4, the pieces get t = 0…0.4 and 0.4…1, with
            ' intensities v0 + (v1 - v0)·t at each end.
            Dim t0 As Double = (xs(k) - x0) / (x1 - x0), t1 As Double = (xs(k + 1) - x0) / (x1 - x0)
            AggiungiCaricoDistribuito(New G2dPunto(xs(k), QuotaCampagna(xs(k))), v0 + (v1 - v0) * t0,
                                      New G2dPunto(xs(k + 1), QuotaCampagna(xs(k + 1))), v0 + (v1 - v0) * t1)
            n += 1
        Next
        Return n
    End Function
    Public ReadOnly Property NumeroCarichiDistribuiti As Integer
        Get
            Return m_cd.Count
        End Get
    End Property
    Public ReadOnly Property CaricoDistribuito(ByVal i As Integer) As DatiCaricoDistribuito
        Get
            Return m_cd(i)
        End Get
    End Property

    Public Sub AggiungiCaricoConcentrato(ByVal p As G2dPunto, ByVal v As G2dVettore)
        m_cc.Add(New DatiCaricoConcentrato With {.P = p, .V = v})
    End Sub
    Public ReadOnly Property NumeroCarichiConcentrati As Integer
        Get
            Return m_cc.Count
        End Get
    End Property
    Public ReadOnly Property CaricoConcentrato(ByVal i As Integer) As DatiCaricoConcentrato
        Get
            Return m_cc(i)
        End Get
    End Property

    ''' <summary>Quota del piano campagna (la piu' alta degli strati) all'ascissa x; NaN fuori.</summary>
    Public Function QuotaCampagna(ByVal x As Double) As Double
        ' Maximum over strata of QuotaSuperiore at x, ignoring NaN values; NaN only when no
        ' stratum returns a value.
        Dim y As Double = Double.NaN
        For Each s As DatiStrato In m_str
            Dim ys As Double = QuotaSuperiore(s.PoligonoStrato, x)
            If Not Double.IsNaN(ys) AndAlso (Double.IsNaN(y) OrElse ys > y) Then y = ys
        Next
        Return y
    End Function

    ''' <summary>
    ''' The water level is the highest top of the active falde that have a polygon; NaN means no
    ''' water at x.
    ''' </summary>
    Private Function QuotaFalda(ByVal x As Double) As Double
        Dim y As Double = Double.NaN
        For Each f As DatiFalda In m_fal
            If Not f.Attiva OrElse f.PoligonoFalda Is Nothing Then Continue For
            Dim ys As Double = QuotaSuperiore(f.PoligonoFalda, x)
            If Not Double.IsNaN(ys) AndAlso (Double.IsNaN(y) OrElse ys > y) Then y = ys
        Next
        Return y
    End Function

    ''' <summary>
    ''' One unit weight for all water: Gw of the first active falda, or 0 when none is active.
    ''' </summary>
    Private Function PesoAcqua() As Double
        For Each f As DatiFalda In m_fal
            If f.Attiva Then Return f.Gw
        Next
        Return 0
    End Function

    Public Function CalcolaFattoriSicurezza(ByVal metodo As MCalPendioEquLimite) As DatiAnalisi
        Return CalcolaFattoriSicurezza(New MCalPendioEquLimite() {metodo})
    End Function

    ''' <summary>
    ''' Analizza tutte le superfici della maglia con i metodi dati; Nothing se mancano strati o
    ''' centri.
    ''' </summary>
    Public Function CalcolaFattoriSicurezza(ByVal metodi As MCalPendioEquLimite()) As DatiAnalisi
        Dim mc As DatiMagliaCentri = SuperficiScivolamento.MagliaCentri
        If m_str.Count = 0 OrElse mc.NumeroCentri = 0 Then Return Nothing
        Dim an As New DatiAnalisi
        ' Only metodi(0) chooses the critical surface whose strips are collected at the end.
        Dim iCrit As Integer = -1, fsCrit As Double = Double.MaxValue
        For ic As Integer = 0 To mc.NumeroCentri - 1
            ' Math.Max makes at least one radius per centre even when NumeroPassi is 0 or
            ' negative.
            For ir As Integer = 0 To Math.Max(1, mc.NumeroPassi) - 1
                Dim r As Double = mc.RaggioIniziale + ir * mc.IncrementoRaggi
                If r <= 0 Then Continue For
                Dim sup As New DatiOrigineSuperficie With {.Origine = OrigineSuperficie.MagliaCentri, .OrigineInd1 = ic,
                                                           .OrigineInd2 = ir, .Centro = mc.Centro(ic), .Raggio = r}
                ' Nothing means the arc never dips below ground, or one of its bases leaves every
                ' stratum. Such a surface is not recorded in either list.
                Dim lstS As List(Of Striscia) = Strisce(sup, Nothing)
                If lstS Is Nothing Then Continue For
                Dim ris As New DatiRisultatiSuperficie
                ' A surface crossing a forbidden segment is still recorded, with every method
                ' marked NonApplicabile.
                Dim vietata As Boolean = AttraversaVincoli(sup)
                For Each m As MCalPendioEquLimite In metodi
                    ' Nessuno is skipped, and a method listed twice is analysed only once per
                    ' surface.
                    If m = MCalPendioEquLimite.Nessuno OrElse ris.Forze.ContainsKey(m) Then Continue For
                    Dim f As New ForzeIncogniteSuperficie With {.EsitoAnalisi = EsitoAnalisiSuperficie.NonApplicabile}
                    If Not vietata Then f = FattoreSicurezza(sup, lstS, m)
                    ris.Forze(m) = f
                    If m = metodi(0) AndAlso f.EsitoAnalisi = EsitoAnalisiSuperficie.Ok AndAlso f.FattoreDiSicurezza < fsCrit Then
                        fsCrit = f.FattoreDiSicurezza
                        ' Risultati.Count before the Add below is the index this surface will
                        ' take.
                        iCrit = an.Risultati.Count
                    End If
                Next
                ' Superfici and Risultati are appended together so their indices stay aligned.
                an.DatiPendio.Superfici.Add(sup)
                an.Risultati.Add(ris)
            Next
        Next
        If iCrit >= 0 Then
            ' The second run rebuilds the same strips but also fills SuddivisioneTerreno with the
            ' strip polygons; Inf0 and Inf1 are recomputed with the same values.
            Strisce(an.DatiPendio.Superfici(iCrit), an.DatiPendio.SuddivisioneTerreno)
        End If
        Return an
    End Function

#Region "Calcolo"

    ''' <summary>Forze su una striscia: risultante verticale e orizzontale e momento attorno al centro.</summary>
    Private Class Striscia
        ''' <summary>
        ''' B0 and B1 are the base ends on the arc, U is the pore pressure at the base midpoint, and
        ''' Fx, Fy are the summed forces. M is the moment about the centre, positive
        ''' counterclockwise.
        ''' </summary>
        Public B0, B1 As G2dPunto
        Public Coe, TanFi, U As Double
        Public Fx, Fy, M As Double
        ''' <summary>Momento delle forze statiche e masse per le forze sismiche (peso, punto).</summary>
        Public MStatico As Double
        Public Masse As New List(Of Tuple(Of Double, G2dPunto))
    End Class

    Private Function YArco(ByVal c As G2dPunto, ByVal r As Double, ByVal x As Double) As Double
        ' Lower half of the circle; beyond the horizontal span the function returns the centre
        ' height.
        Dim d As Double = r * r - (x - c.x) ^ 2
        If d < 0 Then Return c.y
        Return c.y - Math.Sqrt(d)
    End Function

    Private Function Dentro(ByVal c As G2dPunto, ByVal r As Double, ByVal x As Double) As Boolean
        ' True only where ground exists at x and the arc lies more than 1e-6 below it.
        Dim yc As Double = QuotaCampagna(x)
        Return Not Double.IsNaN(yc) AndAlso YArco(c, r, x) < yc - 0.000001
    End Function

    ''' <summary>
    ''' Strisce della superficie: estremi dove l'arco inferiore esce dal terreno, basi, pesi,
    ''' carichi, pressioni neutre. Se sud non e' Nothing vi raccoglie i poligoni delle strisce.
    ''' </summary>
    Private Function Strisce(ByVal sup As DatiOrigineSuperficie, ByVal sud As DatiSuddivisioneTerreno) As List(Of Striscia)
        Dim c As G2dPunto = sup.Centro, r As Double = sup.Raggio
        ' tratto piu' lungo in cui l'arco sta sotto il piano campagna
        Const ncamp As Integer = 400
        Dim xa As Double = Double.NaN, xb As Double = Double.NaN, best As Double = 0
        Dim run0 As Double = Double.NaN
        For k As Integer = 0 To ncamp
            Dim x As Double = c.x - r + 2 * r * k / ncamp
            Dim den As Boolean = k > 0 AndAlso k < ncamp AndAlso Dentro(c, r, x)
            If den AndAlso Double.IsNaN(run0) Then run0 = x
            If Not den AndAlso Not Double.IsNaN(run0) Then
                ' The longest run wins; on equal length the first one found is kept.
                If x - run0 > best Then best = x - run0 : xa = run0 : xb = x
                run0 = Double.NaN
            End If
        Next
        If Double.IsNaN(xa) Then Return Nothing
        Dim passo As Double = 2 * r / ncamp
        Dim tol As Double = 0.000000001 * (1 + r)
        ' xa - passo is the last outside sample and xb the first outside one. Bisezione returns
        ' the inside end of each bracket, so both strip ends lie under the ground.
        xa = Bisezione(c, r, xa - passo, xa, tol)
        xb = Bisezione(c, r, xb, xb - passo, tol)
        Dim lmax As Double = LarghezzaMaxStriscia
        ' With width 12: lmax = 2 gives 6 strips, and lmax = 5 gives ceil(2.4) = 3, raised to 5.
        ' With lmax ≤ 0 there are 20 strips, and never more than 499.
        Dim n As Integer = If(lmax > 0, Math.Max(5, CInt(Math.Ceiling((xb - xa) / lmax))), 20)
        n = Math.Min(n, 499)
        Dim gw As Double = PesoAcqua()
        Dim az As DatiAzioni = Azioni
        Dim lst As New List(Of Striscia)
        sup.Inf0.Clear() : sup.Inf1.Clear()
        For i As Integer = 0 To n - 1
            Dim x1 As Double = xa + (xb - xa) * i / n, x2 As Double = xa + (xb - xa) * (i + 1) / n
            Dim s As New Striscia With {.B0 = New G2dPunto(x1, YArco(c, r, x1)), .B1 = New G2dPunto(x2, YArco(c, r, x2))}
            sup.Inf0.Add(s.B0) : sup.Inf1.Add(s.B1)
            Dim xm As Double = 0.5 * (x1 + x2), ybm As Double = 0.5 * (s.B0.y + s.B1.y)
            Dim yw As Double = QuotaFalda(xm)
            Dim sp As DatiStrisciaPoligoni = Nothing
            If sud IsNot Nothing Then sp = New DatiStrisciaPoligoni : sud.Strisce.Add(sp)
            ' parametri del terreno alla base: lo strato che contiene il punto medio appena sopra la base;
            ' una base fuori da ogni strato esce dal modello e la superficie non si conta
            Dim pb As New G2dPunto(xm, ybm + 0.000001)
            If Not m_str.Exists(Function(st) st.PoligonoStrato.Contiene(pb)) Then Return Nothing
            ' With overlapping strata the last one in the list that contains pb sets Coe and
            ' TanFi.
            For Each st As DatiStrato In m_str
                If st.PoligonoStrato.Contiene(pb) Then
                    s.Coe = st.Coe
                    s.TanFi = Math.Tan(st.Fi * Math.PI / 180)
                End If
            Next
            ' Pore pressure comes from the water head above the base midpoint; U stays 0 when
            ' there is no water or the water level is below the base.
            If Not Double.IsNaN(yw) AndAlso yw > ybm Then s.U = gw * (yw - ybm) * az.CoefficienteFaldaStatico
            ' pesi: strati tagliati dalla striscia, divisi dal pelo libero
            Dim dx As Double = s.B1.x - s.B0.x, dy As Double = s.B1.y - s.B0.y
            For Each st As DatiStrato In m_str
                Dim pz As List(Of G2dPunto) = Punti(st.PoligonoStrato)
                pz = TagliaSemipiano(pz, New G2dPunto(x1, 0), 1, 0)
                pz = TagliaSemipiano(pz, New G2dPunto(x2, 0), -1, 0)
                ' The normal (-dy, dx) has a positive vertical part because dx > 0, so the cut
                ' keeps the soil above the base chord.
                pz = TagliaSemipiano(pz, s.B0, -dy, dx)
                If pz.Count < 3 Then Continue For
                Dim parti As New List(Of Tuple(Of List(Of G2dPunto), Boolean))
                If Double.IsNaN(yw) Then
                    parti.Add(Tuple.Create(pz, False))
                Else
                    ' The horizontal line at the water level yw (taken at xm) splits the soil: the
                    ' upper part stays dry (False), the lower part is submerged (True).
                    parti.Add(Tuple.Create(TagliaSemipiano(pz, New G2dPunto(0, yw), 0, 1), False))
                    parti.Add(Tuple.Create(TagliaSemipiano(pz, New G2dPunto(0, yw), 0, -1), True))
                End If
                For Each pt As Tuple(Of List(Of G2dPunto), Boolean) In parti
                    If pt.Item1.Count < 3 Then Continue For
                    Dim bar As G2dPunto
                    Dim a As Double = AreaBaricentro(pt.Item1, bar)
                    If a <= 0 Then Continue For
                    ' Static weight and seismic mass use separate coefficients; the submerged part
                    ' adds (Gt - Gd) per unit area on top of Gd.
                    Dim w As Double = a * st.Gd * az.CoefficienteTerrenoStatico
                    Dim wm As Double = a * st.Gd * az.CoefficienteTerrenoSismico
                    If pt.Item2 Then
                        w += a * (st.Gt - st.Gd) * az.CoefficienteFaldaStatico
                        wm += a * (st.Gt - st.Gd) * az.CoefficienteFaldaSismico
                    End If
                    ' Weight acts downward at the centroid, so only its lever arm about the centre
                    ' adds to M.
                    AggiungiForza(s, c, bar, 0, -w)
                    s.Masse.Add(Tuple.Create(wm, bar))
                    If sp IsNot Nothing Then
                        sp.Poligoni.Add(New DatiPoligonoStriscia With {.Poligono = New G2dPoligono(pt.Item1), .Area = a, .Baricentro = bar,
                                        .Materiale = If(pt.Item2, MaterialePoligono.TerrenoAcqua, MaterialePoligono.Terreno)})
                    End If
                Next
            Next
            ' carichi distribuiti: parte sopra la striscia
            For Each cd As DatiCaricoDistribuito In m_cd
                Dim xl0 As Double = cd.P0.x, xl1 As Double = cd.P1.x
                If Math.Abs(xl1 - xl0) < 1.0E-12 Then Continue For
                ' a0..a1 is the overlap of the load span with the strip; loads outside the strip
                ' give a1 ≤ a0 and are skipped.
                Dim a0 As Double = Math.Max(x1, Math.Min(xl0, xl1)), a1 As Double = Math.Min(x2, Math.Max(xl0, xl1))
                If a1 <= a0 Then Continue For
                Dim va As G2dVettore = cd.V0 + (cd.V1 - cd.V0) * ((a0 - xl0) / (xl1 - xl0))
                Dim vb As G2dVettore = cd.V0 + (cd.V1 - cd.V0) * ((a1 - xl0) / (xl1 - xl0))
                ' Trapezoid resultant: the mean of the end intensities times the covered length,
                ' scaled by the static coefficient.
                Dim ris As G2dVettore = (va + vb) * (0.5 * (a1 - a0)) * cd.CoefficienteStatico
                Dim ma As Double = va.Modulo, mb As Double = vb.Modulo
                ' Centroid of a trapezoid using the moduli of the intensities. For ma = 0, mb = 6
                ' and a length of 3, xr = a0 + 3·12/18 = a0 + 2.
                Dim xr As Double = If(ma + mb > 0, a0 + (a1 - a0) * (ma + 2 * mb) / (3 * (ma + mb)), 0.5 * (a0 + a1))
                ' The point of application lies on the straight load line between P0 and P1.
                Dim yr As Double = cd.P0.y + (xr - xl0) / (xl1 - xl0) * (cd.P1.y - cd.P0.y)
                Dim pr As New G2dPunto(xr, yr)
                AggiungiForza(s, c, pr, ris.u, ris.v)
                ' The mass is the vertical load magnitude, so the seismic force does not depend on
                ' the sign of the load.
                s.Masse.Add(Tuple.Create(Math.Abs((va + vb).v) * 0.5 * (a1 - a0) * cd.CoefficienteSismico, pr))
            Next
            For Each cc As DatiCaricoConcentrato In m_cc
                ' The half-open interval assigns a load on a shared strip edge to the strip on its
                ' right only.
                If cc.P.x >= x1 AndAlso cc.P.x < x2 AndAlso cc.P.y > YArco(c, r, cc.P.x) Then
                    AggiungiForza(s, c, cc.P, cc.V.u * cc.CoefficienteStatico, cc.V.v * cc.CoefficienteStatico)
                    s.Masse.Add(Tuple.Create(Math.Abs(cc.V.v) * cc.CoefficienteSismico, cc.P))
                End If
            Next
            s.MStatico = s.M
            lst.Add(s)
        Next
        ' verso dello scivolamento dai momenti statici, poi le forze sismiche in quel verso
        Dim mtot As Double = 0
        For Each s As Striscia In lst
            mtot += s.M
        Next
        Dim sv As Double = If(mtot < 0, -1, 1)
        If az.SismaAttivo Then
            For Each s As Striscia In lst
                For Each mm As Tuple(Of Double, G2dPunto) In s.Masse
                    ' The horizontal seismic force points in the sliding direction through sv, and
                    ' the vertical one is kv·mass with kv positive upward; both act at the mass
                    ' point.
                    AggiungiForza(s, c, mm.Item2, sv * az.SismaKh * mm.Item1, az.SismaKv * mm.Item1)
                Next
            Next
        End If
        Return lst
    End Function

    Private Shared Sub AggiungiForza(ByVal s As Striscia, ByVal c As G2dPunto, ByVal p As G2dPunto, ByVal fx As Double, ByVal fy As Double)
        s.Fx += fx
        s.Fy += fy
        ' z component of (p - c) × F, so counterclockwise moments are positive.
        s.M += (p.x - c.x) * fy - (p.y - c.y) * fx
    End Sub

    ''' <summary>Estremo del tratto interno fra xFuori e xDentro.</summary>
    Private Function Bisezione(ByVal c As G2dPunto, ByVal r As Double, ByVal xFuori As Double, ByVal xDentro As Double, ByVal tol As Double) As Double
        ' At most 101 halvings, stopping earlier once the bracket is narrower than tol. Only
        ' xDentro is returned, so the result always satisfies Dentro.
        For k As Integer = 0 To 100
            If Math.Abs(xDentro - xFuori) < tol Then Exit For
            Dim xm As Double = 0.5 * (xFuori + xDentro)
            If Dentro(c, r, xm) Then xDentro = xm Else xFuori = xm
        Next
        Return xDentro
    End Function

    Private Function AttraversaVincoli(ByVal sup As DatiOrigineSuperficie) As Boolean
        ' The outer base ends bound the x range where a crossing counts.
        Dim xa As Double = sup.Inf0(0).x, xb As Double = sup.Inf1(sup.Inf1.Count - 1).x
        For Each sg As G2dPunto() In SuperficiScivolamento.VincoliSuperfici.Segmenti
            For Each t As Double In IntersezioniSegmentoCerchio(sg(0), sg(1), sup.Centro, sup.Raggio)
                Dim x As Double = sg(0).x + t * (sg(1).x - sg(0).x)
                Dim y As Double = sg(0).y + t * (sg(1).y - sg(0).y)
                ' Only crossings on the lower half of the circle and inside the base span forbid
                ' the surface; crossings elsewhere on the circle are ignored.
                If y <= sup.Centro.y AndAlso x >= xa AndAlso x <= xb Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>Momento (attorno al centro) delle forze di tiranti e pali tagliati dalla superficie.</summary>
    Private Function MomentoRinforzi(ByVal sup As DatiOrigineSuperficie, ByVal sv As Double) As Double
        Dim c As G2dPunto = sup.Centro
        Dim xa As Double = sup.Inf0(0).x, xb As Double = sup.Inf1(sup.Inf1.Count - 1).x
        Dim m As Double = 0
        For Each t As DatiTirante In m_tir
            Dim ltot As Double = G2d.DistanzaPuntoPunto(t.P0, t.P1)
            For Each par As Double In IntersezioniSegmentoCerchio(t.P0, t.P1, c, sup.Raggio)
                Dim pi As New G2dPunto(t.P0.x + par * (t.P1.x - t.P0.x), t.P0.y + par * (t.P1.y - t.P0.y))
                ' Intersections above the centre or outside the base span are ignored; Exit For
                ' below keeps only the first valid one per element.
                If pi.y > c.y OrElse pi.x < xa OrElse pi.x > xb Then Continue For
                ' bulbo oltre la superficie: intero se la superficie taglia il tratto libero
                Dim dist As Double = par * ltot
                Dim lb As Double = ltot - t.LunghezzaLibera
                ' With ltot = 10 and LunghezzaLibera = 6 the bulb is 4 long. A cut at 8 from the
                ' head leaves 2 of the bulb beyond it, so fr = 0.5; a cut in the free length gives
                ' fr = 1.
                Dim fr As Double = If(dist <= t.LunghezzaLibera OrElse lb <= 0, 1, Math.Max(0, Math.Min(1, (ltot - dist) / lb)))
                ' The tie force is the smaller of tensile and pull-out resistance, per unit depth.
                Dim f As Double = Math.Min(t.ResTrazione, t.ResSfilamento * fr) / Math.Max(t.Interasse, 1.0E-12)
                Dim fx As Double = f * (t.P1.x - t.P0.x) / ltot, fy As Double = f * (t.P1.y - t.P0.y) / ltot
                ' The force acts along P0→P1 and is applied at the head P0.
                m += (t.P0.x - c.x) * fy - (t.P0.y - c.y) * fx
                Exit For
            Next
        Next
        For Each p As DatiPalo In m_pal
            For Each par As Double In IntersezioniSegmentoCerchio(p.P0, p.P1, c, sup.Raggio)
                Dim pi As New G2dPunto(p.P0.x + par * (p.P1.x - p.P0.x), p.P0.y + par * (p.P1.y - p.P0.y))
                If pi.y > c.y OrElse pi.x < xa OrElse pi.x > xb Then Continue For
                ' The pile force is horizontal, against the sliding direction sv, and only its
                ' moment arm pi.y - c.y counts.
                Dim fx As Double = -sv * Math.Abs(p.ReazioneStruttura)
                m += -(pi.y - c.y) * fx
                Exit For
            Next
        Next
        Return m
    End Function

    Private Function FattoreSicurezza(ByVal sup As DatiOrigineSuperficie, ByVal lst As List(Of Striscia), ByVal metodo As MCalPendioEquLimite) As ForzeIncogniteSuperficie
        Dim res As New ForzeIncogniteSuperficie With {.EsitoAnalisi = EsitoAnalisiSuperficie.NonApplicabile}
        Dim c As G2dPunto = sup.Centro, r As Double = sup.Raggio
        Dim mst As Double = 0, mtot As Double = 0
        For Each s As Striscia In lst
            mst += s.MStatico
            mtot += s.M
        Next
        ' Like in Strisce, the sign of the static moments fixes the direction; the seismic forces
        ' only add to mtot.
        Dim sv As Double = If(mst < 0, -1, 1)
        ' d is the driving moment in the sliding direction, including the reinforcement moment. A
        ' non-positive d means nothing drives the mass, and the surface stays NonApplicabile.
        Dim d As Double = sv * (mtot + MomentoRinforzi(sup, sv))
        If d <= 0 Then Return res
        ' Fellenius: N' = F·er - u l
        Dim sRes As Double = 0, sL As Double = 0, sC As Double = 0, sN As Double = 0, sT As Double = 0
        For Each s As Striscia In lst
            Dim l As Double = G2d.DistanzaPuntoPunto(s.B0, s.B1)
            Dim bm As New G2dPunto(0.5 * (s.B0.x + s.B1.x), 0.5 * (s.B0.y + s.B1.y))
            ' Unit radial vector from the centre to the base midpoint; projecting the strip
            ' resultant on it gives the normal force on the base.
            Dim erx As Double = (bm.x - c.x) / r, ery As Double = (bm.y - c.y) / r
            ' The effective normal force is clamped at zero so a high pore pressure never turns
            ' friction into a driving force.
            Dim nEff As Double = Math.Max(0, s.Fx * erx + s.Fy * ery - s.U * l)
            sRes += s.Coe * l + nEff * s.TanFi
            sL += l : sC += s.Coe * l : sN += nEff : sT += s.TanFi * l
        Next
        Dim fs As Double
        Select Case metodo
            Case MCalPendioEquLimite.Fellenius
                fs = sRes * r / d
            Case MCalPendioEquLimite.CpTauMedio
                ' Mean cohesion plus mean effective normal stress times mean tan fi, divided by
                ' the mean driving shear stress d / (r·sL).
                fs = (sC / sL + sN / sL * sT / sL) / (d / (r * sL))
            Case MCalPendioEquLimite.Bishop
                ' Bishop starts from the Fellenius value and iterates fs = Σ[(c·b + (W -
                ' u·b)·tanφ)/mα]·r/d, with mα recomputed each pass.
                fs = sRes * r / d
                ' The stop tolerance is one tenth of PrecisioneDiCalcolo: 0.001 gives 0.0001.
                Dim tol As Double = If(PrecisioneDiCalcolo > 0, PrecisioneDiCalcolo, 0.001) / 10
                Dim conv As Boolean = False
                For it As Integer = 1 To 200
                    Dim num As Double = 0
                    For Each s As Striscia In lst
                        Dim b As Double = s.B1.x - s.B0.x
                        ' inclinazione della corda di base, nel verso dello scivolamento
                        Dim lb As Double = G2d.DistanzaPuntoPunto(s.B0, s.B1)
                        ' sin α is positive when the base chord descends in the sliding direction.
                        Dim sina As Double = -sv * (s.B1.y - s.B0.y) / lb
                        Dim cosa As Double = b / lb
                        Dim ma As Double = cosa + sina * s.TanFi / fs
                        ' A non-positive mα would make the strip term infinite or change sign, so
                        ' the surface is left NonApplicabile.
                        If ma <= 0 Then Return res
                        ' The vertical load -Fy minus the uplift U·b gives the effective normal
                        ' force, clamped at zero as in Fellenius.
                        num += (s.Coe * b + Math.Max(0, -s.Fy - s.U * b) * s.TanFi) / ma
                    Next
                    Dim fn As Double = num * r / d
                    If Math.Abs(fn - fs) < tol Then fs = fn : conv = True : Exit For
                    fs = fn
                Next
                ' 200 passes without two successive values closer than tol give NonConvergente.
                If Not conv Then
                    res.EsitoAnalisi = EsitoAnalisiSuperficie.NonConvergente
                    Return res
                End If
            ' Any other method, Nessuno included, returns the default NonApplicabile result.
            Case Else
                Return res
        End Select
        res.FattoreDiSicurezza = fs
        res.EsitoAnalisi = EsitoAnalisiSuperficie.Ok
        Return res
    End Function

#End Region

End Class
