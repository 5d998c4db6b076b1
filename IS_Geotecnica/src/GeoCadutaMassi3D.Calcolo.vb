Imports MideVan.G3dVettore

Partial Public Class GeoCadutaMassi3D

    ' Triangolo del versante o di una barriera pronto per il calcolo
    Private Structure TriCalc
        ''' <summary>
        ''' A, B, C are the vertices. N is the unit normal turned upward (w ≥ 0). The X/Y bounds
        ''' allow quick rejection in plan.
        ''' </summary>
        Public A, B, C As MideVan.G3dPunto
        Public N As MideVan.G3dVettore
        Public XMin, XMax, YMin, YMax As Double
    End Structure

    ''' <summary>
    ''' Indexed like the profile triangles, so one index serves Profilo.Terreno, Profilo.Foresta and
    ''' da.DatiTriangoli.Tri.
    ''' </summary>
    Private m_tri() As TriCalc
    ''' <summary>
    ''' Plan grid: each key from Chiave maps to the triangles whose plan bounding box touches that
    ''' cell.
    ''' </summary>
    Private m_gri As Dictionary(Of Long, List(Of Integer))
    Private m_griPasso As Double
    ''' <summary>
    ''' One list of triangles per barrier, in the same order as m_bar and da.DatiBarriere.Lista.
    ''' </summary>
    Private m_barTri As List(Of TriCalc)()
    ''' <summary>
    ''' Seeded from Opzioni.Seme at every Calcola, so the same seed and data reproduce the same
    ''' trajectories.
    ''' </summary>
    Private m_rnd As Random
    ''' <summary>
    ''' Gravity vector (0, 0, -Gravita). It is also copied into the results.
    ''' </summary>
    Private m_g As MideVan.G3dVettore

    ' Passaggio di una traiettoria in un triangolo o gruppo: massimi della traiettoria
    Private Class Passo
        ''' <summary>
        ''' Largest energy, velocity and height seen by one trajectory on one triangle, terrain
        ''' group or section.
        ''' </summary>
        Public E, V, H As Double
    End Class

#Region "Geometria"

    Private Shared Function FaiTri(ByVal a As MideVan.G3dPunto, ByVal b As MideVan.G3dPunto, ByVal c As MideVan.G3dPunto) As TriCalc
        Dim t As New TriCalc With {.A = a, .B = b, .C = c}
        ' The normal is the cross product (b−a)×(c−a). It is normalised when non-zero and flipped
        ' upward, so it does not depend on vertex winding. A degenerate triangle keeps a zero
        ' normal.
        Dim n As MideVan.G3dVettore = (b - a).ProdVett(c - a)
        If n.Modulo > 0.0 Then n = n.Versore()
        If n.w < 0.0 Then n = -n
        t.N = n
        t.XMin = Math.Min(a.x, Math.Min(b.x, c.x)) : t.XMax = Math.Max(a.x, Math.Max(b.x, c.x))
        t.YMin = Math.Min(a.y, Math.Min(b.y, c.y)) : t.YMax = Math.Max(a.y, Math.Max(b.y, c.y))
        Return t
    End Function

    Private Function Chiave(ByVal ix As Long, ByVal iy As Long) As Long
        ' Packs two cell indices into one key: (2, 3) becomes 8000077. Pairs stay distinct while
        ' |iy| is below half the multiplier. Any shared key only adds candidates, which Quota
        ' rechecks geometrically.
        Return ix * 4000037L + iy
    End Function

    Private Sub PreparaVersante()
        Dim pr As DatiProfilo = Profilo
        ' With zero triangles the array is empty and the grid step below falls back to 1.
        ReDim m_tri(pr.NumeroTriangoli - 1)
        Dim lato As Double = 0.0
        For it As Integer = 0 To pr.NumeroTriangoli - 1
            m_tri(it) = FaiTri(pr.Vertice(pr.Indice(3 * it)), pr.Vertice(pr.Indice(3 * it + 1)), pr.Vertice(pr.Indice(3 * it + 2)))
            lato += Math.Max(m_tri(it).XMax - m_tri(it).XMin, m_tri(it).YMax - m_tri(it).YMin)
        Next
        ' The cell side is twice the mean plan extent of a triangle. For example, 100 triangles
        ' summing to 500 give a mean of 5 and a cell of 10.
        m_griPasso = If(m_tri.Length > 0 AndAlso lato > 0.0, 2.0 * lato / m_tri.Length, 1.0)
        m_gri = New Dictionary(Of Long, List(Of Integer))
        For it As Integer = 0 To m_tri.Length - 1
            ' Near-vertical triangles have no usable height over a plan point, so they never enter
            ' the grid and Quota never returns them.
            If Math.Abs(m_tri(it).N.w) < 0.000001 Then Continue For
            ' Math.Floor also handles negative coordinates: x = -0.5 with step 10 falls in cell
            ' -1, not 0.
            For ix As Long = CLng(Math.Floor(m_tri(it).XMin / m_griPasso)) To CLng(Math.Floor(m_tri(it).XMax / m_griPasso))
                For iy As Long = CLng(Math.Floor(m_tri(it).YMin / m_griPasso)) To CLng(Math.Floor(m_tri(it).YMax / m_griPasso))
                    Dim l As List(Of Integer) = Nothing
                    If Not m_gri.TryGetValue(Chiave(ix, iy), l) Then l = New List(Of Integer) : m_gri.Add(Chiave(ix, iy), l)
                    l.Add(it)
                Next
            Next
        Next
        ' Barrier triangles are not gridded. Each step segment is tested against all of them.
        ReDim m_barTri(m_bar.Count - 1)
        For ib As Integer = 0 To m_bar.Count - 1
            m_barTri(ib) = New List(Of TriCalc)
            For k As Integer = 0 To m_bar(ib).Indici.Count \ 3 - 1
                m_barTri(ib).Add(FaiTri(m_bar(ib).Vertici(m_bar(ib).Indici(3 * k)), m_bar(ib).Vertici(m_bar(ib).Indici(3 * k + 1)), m_bar(ib).Vertici(m_bar(ib).Indici(3 * k + 2))))
            Next
        Next
    End Sub

    ''' <summary>Quota del versante sotto (x, y) e triangolo che la dà (il più alto); NaN fuori dal versante.</summary>
    Private Function Quota(ByVal x As Double, ByVal y As Double, ByRef it As Integer) As Double
        it = -1
        Dim zr As Double = Double.NaN
        Dim l As List(Of Integer) = Nothing
        ' A point whose cell holds no triangles is off the slope and gets NaN with it = -1.
        If Not m_gri.TryGetValue(Chiave(CLng(Math.Floor(x / m_griPasso)), CLng(Math.Floor(y / m_griPasso))), l) Then Return zr
        For Each i As Integer In l
            Dim t As TriCalc = m_tri(i)
            If x < t.XMin OrElse x > t.XMax OrElse y < t.YMin OrElse y > t.YMax Then Continue For
            ' d is the barycentric denominator. It is zero for triangles that are collinear in
            ' plan, and those are skipped.
            Dim d As Double = (t.B.y - t.C.y) * (t.A.x - t.C.x) + (t.C.x - t.B.x) * (t.A.y - t.C.y)
            If Math.Abs(d) < 1.0E-300 Then Continue For
            Dim l1 As Double = ((t.B.y - t.C.y) * (x - t.C.x) + (t.C.x - t.B.x) * (y - t.C.y)) / d
            Dim l2 As Double = ((t.C.y - t.A.y) * (x - t.C.x) + (t.A.x - t.C.x) * (y - t.C.y)) / d
            Dim l3 As Double = 1.0 - l1 - l2
            Const eps As Double = -0.000000001
            ' The small negative tolerance lets points on a shared edge or vertex belong to both
            ' neighbours rather than to neither.
            If l1 < eps OrElse l2 < eps OrElse l3 < eps Then Continue For
            Dim z As Double = l1 * t.A.z + l2 * t.B.z + l3 * t.C.z
            ' Where several triangles cover the point, such as on shared edges or overlaps, the
            ' highest surface wins.
            If it < 0 OrElse z > zr Then zr = z : it = i
        Next
        Return zr
    End Function

    ' Intersezione del segmento p0-p1 con il triangolo t: frazione s del segmento, o -1
    Private Shared Function Interseca(ByVal p0 As MideVan.G3dPunto, ByVal p1 As MideVan.G3dPunto, ByVal t As TriCalc) As Double
        ' Segment–triangle test. u and v are barycentric coordinates, and r is the fraction along
        ' p0→p1 in [0, 1]. A segment from z=2 to z=-2 through a horizontal triangle at z=0 gives
        ' 0.5. Segments parallel to the plane count as misses.
        Dim d As MideVan.G3dVettore = p1 - p0
        Dim e1 As MideVan.G3dVettore = t.B - t.A, e2 As MideVan.G3dVettore = t.C - t.A
        Dim h As MideVan.G3dVettore = d.ProdVett(e2)
        Dim a As Double = e1 * h
        If Math.Abs(a) < 1.0E-15 Then Return -1.0
        Dim f As Double = 1.0 / a
        Dim s As MideVan.G3dVettore = p0 - t.A
        Dim u As Double = f * (s * h)
        If u < 0.0 OrElse u > 1.0 Then Return -1.0
        Dim q As MideVan.G3dVettore = s.ProdVett(e1)
        Dim v As Double = f * (d * q)
        If v < 0.0 OrElse u + v > 1.0 Then Return -1.0
        Dim r As Double = f * (e2 * q)
        If r < 0.0 OrElse r > 1.0 Then Return -1.0
        Return r
    End Function

    ' Intersezione in pianta del segmento p0-p1 con il segmento q0-q1: frazione su p0-p1, o -1
    Private Shared Function IntersecaPianta(ByVal p0 As MideVan.G3dPunto, ByVal p1 As MideVan.G3dPunto, ByVal q0 As MideVan.G3dPunto, ByVal q1 As MideVan.G3dPunto) As Double
        Dim rx As Double = p1.x - p0.x, ry As Double = p1.y - p0.y
        Dim sx As Double = q1.x - q0.x, sy As Double = q1.y - q0.y
        ' The test is in plan only, with z ignored. For p (0,0)→(4,0) and q (1,-1)→(1,1): den = 8,
        ' t = 0.25, u = 0.5. Parallel segments return -1.
        Dim den As Double = rx * sy - ry * sx
        If Math.Abs(den) < 1.0E-300 Then Return -1.0
        Dim t As Double = ((q0.x - p0.x) * sy - (q0.y - p0.y) * sx) / den
        Dim u As Double = ((q0.x - p0.x) * ry - (q0.y - p0.y) * rx) / den
        If t < 0.0 OrElse t > 1.0 OrElse u < 0.0 OrElse u > 1.0 Then Return -1.0
        Return t
    End Function

#End Region

#Region "Numeri casuali"

    Private Function Normale(ByVal media As Double, ByVal dev As Double) As Double
        ' The Box–Muller transform turns two uniform draws into one normal value. A zero or
        ' negative deviation returns the mean without consuming random numbers.
        If dev <= 0.0 Then Return media
        ' Using 1 − NextDouble keeps u1 in (0, 1], so Log never sees zero.
        Dim u1 As Double = 1.0 - m_rnd.NextDouble(), u2 As Double = m_rnd.NextDouble()
        Return media + dev * Math.Sqrt(-2.0 * Math.Log(u1)) * Math.Cos(2.0 * Math.PI * u2)
    End Function

    Private Function NormalePos(ByVal media As Double, ByVal dev As Double) As Double
        ' Negative draws are clipped: mean 0.3 and deviation 0.2 drawing -0.1 gives 0.
        Return Math.Max(0.0, Normale(media, dev))
    End Function

#End Region

#Region "Calcolo"

    ''' <summary>
    ''' Esegue la simulazione di tutti i massi dei punti di disgaggio e restituisce i risultati.
    ''' ies (può essere Nothing) riceve i messaggi d'avanzamento.
    ''' </summary>
    Public Function Calcola(ByVal ies As MideVan.IMsgEsecuzione) As DatiAnalisi
        m_rnd = New Random(Opzioni.Seme)
        m_g = New MideVan.G3dVettore(0.0, 0.0, -Opzioni.Gravita)
        ' This must run before anything below reads m_tri, m_gri or m_barTri.
        PreparaVersante()

        Dim da As New DatiAnalisi With {.Gravita = m_g, .UnitaLunghezza = Opzioni.UnitaLunghezza}
        da.TerrenoTriangolo = Enumerable.Range(0, m_tri.Length).Select(Function(i) Profilo.Terreno(i)).ToArray()
        da.DatiTraiettorie = New DatiTraiettorie
        da.DatiTriangoli = New DatiTriangoli
        ' One result record is created per triangle, terrain, barrier and section, in the order of
        ' m_tri, m_ter, m_bar and m_sez. Chiudi and the barrier branch of Simula then address them
        ' by index.
        For it As Integer = 0 To m_tri.Length - 1
            da.DatiTriangoli.Tri.Add(New DatiTriangolo)
        Next
        For i As Integer = 0 To m_ter.Count - 1
            da.DatiTriangoli.Gruppi.Add(New DatiPassaggi With {.Nome = m_ter(i).Nome})
        Next
        da.DatiBarriere = New DatiBarriere
        For Each b As DatiBarriera In m_bar
            da.DatiBarriere.Lista.Add(New DatiPassaggi With {.Nome = b.Nome})
        Next
        da.DatiSezioni = New DatiSezioni
        For Each s As DatiSezione In m_sez
            da.DatiSezioni.Lista.Add(New DatiPassaggi With {.Nome = s.Nome})
        Next

        ' Negative block counts add 0. The total only paces the progress messages.
        Dim ntot As Integer = m_pdi.Sum(Function(p) Math.Max(0, p.NumeroMassi))
        For ipd As Integer = 0 To m_pdi.Count - 1
            Dim pd As DatiPuntoDisgaggio = m_pdi(ipd)
            For k As Integer = 0 To pd.NumeroMassi - 1
                ' A message is sent about every 1% of blocks: with ntot = 2500, every 25th
                ' trajectory. Below 100 blocks, every one.
                If ies IsNot Nothing AndAlso ies.MsgAscoltatore IsNot Nothing AndAlso da.DatiTraiettorie.NumeroTraiettorie Mod Math.Max(1, ntot \ 100) = 0 Then
                    ies.MsgAscoltatore.Messaggio(String.Format("{0} / {1}", da.DatiTraiettorie.NumeroTraiettorie + 1, ntot), MideVan.Msg.TipoMessaggio.Passo)
                End If
                ' Blocks are simulated one release point after another. Their order fixes which
                ' random draws each one gets.
                da.DatiTraiettorie.Lista.Add(Simula(pd, ipd, da))
            Next
        Next

        ' zonazione: percentuali dei massi (delle traiettorie attive) transitati e fermati per triangolo
        Dim nm As Integer = Math.Max(1, da.DatiTraiettorie.Lista.Where(Function(x) Not x.Disattiva).Count())
        For Each t As DatiTriangolo In da.DatiTriangoli.Tri
            ' For example, 40 active blocks out of 200 crossing a triangle give ZlPcR = 20. With
            ' no active block, nm is 1, so nothing is divided by zero.
            t.ZlPcR = 100.0 * t.NumTr / nm
            t.ZlPcD = 100.0 * t.NumFe / nm
        Next
        For i As Integer = 0 To 6
            da.DatiTriangoli.Iso(i) = New List(Of DatiIsolinea)
        Next
        ' The Iso lists have a fixed order: 0 energy, 1 velocity, 2 height, 3 blocks passed, 4
        ' blocks stopped, 5 and 6 the percentages.
        Isolinee(da.DatiTriangoli.Iso(0), da, Function(t) t.MaxEcin, Nothing)
        Isolinee(da.DatiTriangoli.Iso(1), da, Function(t) t.MaxVtr, Nothing)
        Isolinee(da.DatiTriangoli.Iso(2), da, Function(t) t.MaxHpr, Nothing)
        Isolinee(da.DatiTriangoli.Iso(3), da, Function(t) t.NumTr, Nothing)
        Isolinee(da.DatiTriangoli.Iso(4), da, Function(t) t.NumFe, Nothing)
        ' The two zoning maps use the fixed percentages from the options; the others get evenly
        ' spaced automatic levels.
        Isolinee(da.DatiTriangoli.Iso(5), da, Function(t) t.ZlPcR, Opzioni.ZoneArrestoPercentuale)
        Isolinee(da.DatiTriangoli.Iso(6), da, Function(t) t.ZlPcD, Opzioni.ZoneArrestoPercentuale)
        Return da
    End Function

    Private Function Evento(ByVal tipo As TipoEvento, ByVal t As Double, ByVal p As MideVan.G3dPunto, ByVal v0 As MideVan.G3dVettore, ByVal v1 As MideVan.G3dVettore,
                            ByVal m0 As TipoMoto, ByVal m1 As TipoMoto, ByVal ia As Integer, ByVal massa As Double, ByVal h As Double) As DatiEvento
        Return New DatiEvento With {.Tipo = tipo, .Tempo = t, .Punto = p, .Velocita0 = v0, .Velocita1 = v1, .Moto0 = m0, .Moto1 = m1,
                                    .IndiceA = ia, .Massa = massa, .Altezza = h, .UnitaLunghezza = Opzioni.UnitaLunghezza}
    End Function

    Private Function Simula(ByVal pd As DatiPuntoDisgaggio, ByVal ipd As Integer, ByVal da As DatiAnalisi) As DatiTraiettoria
        Dim tr As New DatiTraiettoria
        ' The template is cloned so the draws for this block never change the release point's own
        ' data.
        Dim ms As DatiMasso = pd.Masso.Clone()
        ' The diameter is drawn once per block, with a minimum of 1e-6. Its deviation is zeroed on
        ' the copy because the draw is already done.
        ms.Diametro = Math.Max(0.000001, Normale(pd.Masso.Diametro, pd.Masso.DevDiametro))
        ms.DevDiametro = 0.0
        ms.Origine = pd.Tipo
        ms.IndiceOrigine = ipd
        tr.Masso = ms
        Dim massa As Double = ms.Massa
        ' energia cinetica in J = ke · v² (v nell'unità di lunghezza dei dati al secondo)
        Dim ke As Double = 0.5 * massa * Opzioni.UnitaLunghezza ^ 2
        Dim r As Double = ms.Diametro / 2.0

        ' punto di partenza
        Dim p As MideVan.G3dPunto = pd.Punto0
        If pd.Tipo = TipoOrigine.Lineare Then
            Dim s As Double = m_rnd.NextDouble()
            ' A linear source picks a uniform point along its segment.
            p = pd.Punto0 + s * (pd.Punto1 - pd.Punto0)
        ElseIf pd.Raggio > 0.0 Then
            ' The square root makes points uniform over the disc's area rather than crowded at its
            ' centre.
            Dim rr As Double = pd.Raggio * Math.Sqrt(m_rnd.NextDouble()), aa As Double = 2.0 * Math.PI * m_rnd.NextDouble()
            p = p.Traslato(rr * Math.Cos(aa), rr * Math.Sin(aa), 0.0)
        End If
        Dim v As New MideVan.G3dVettore(Normale(pd.Masso.Velocita.u, pd.Masso.DevVelocita.u), Normale(pd.Masso.Velocita.v, pd.Masso.DevVelocita.v), Normale(pd.Masso.Velocita.w, pd.Masso.DevVelocita.w))
        ' The rotation about the vertical axis is a uniform angle between -Angolo/2 and +Angolo/2.
        If pd.Angolo > 0.0 Then v.Ruota((m_rnd.NextDouble() - 0.5) * pd.Angolo, VersoreKz)

        Dim it As Integer
        Dim zt As Double = Quota(p.x, p.y, it)
        ' A release off the slope records only the start event and no statistics, because Chiudi
        ' is never called.
        If Double.IsNaN(zt) Then
            tr.Eventi.Add(Evento(TipoEvento.Inizio, 0.0, p, v, v, TipoMoto.Nessuno, TipoMoto.Nessuno, -1, massa, 0.0))
            tr.Arresto = TipoArresto.FuoriVersante
            tr.Disattiva = Opzioni.DisattivaFuoriVersante
            Return tr
        End If
        Dim moto As TipoMoto = TipoMoto.Volo
        ' A block starting on or below the ground is set on the surface. If it is not moving away
        ' from the surface, its normal velocity is removed and it starts rolling.
        If p.z <= zt Then
            p.z = zt
            Dim vn As Double = v * m_tri(it).N
            If vn <= 0.000001 * v.Modulo Then v = v - vn * m_tri(it).N : moto = TipoMoto.Rotolamento
        End If
        tr.Eventi.Add(Evento(TipoEvento.Inizio, 0.0, p, v, v, TipoMoto.Nessuno, moto, it, massa, p.z - zt + r))

        ' Maxima are kept per trajectory and merged into the results only by Chiudi, so each
        ' trajectory counts once per triangle, terrain and section however many steps it spends
        ' there.
        Dim pasTri As New Dictionary(Of Integer, Passo)
        Dim pasGru As New Dictionary(Of Integer, Passo)
        Dim pasSez As New Dictionary(Of Integer, Passo)
        Dim t As Double = 0.0
        Dim h As Double = Opzioni.PassoTempo
        ' Time of the last recorded contact event. Plain contact steps on one plane add an event
        ' only once a second has passed since then.
        Dim tUltimo As Double = 0.0
        Dim itUltimo As Integer = it
        Dim fine As Boolean = False
        ' The rolling resistance is drawn once per triangle entered, not at every step on it.
        Dim muRot As Double = 0.0, itRot As Integer = -1

        While Not fine
            ' nessun passo porta oltre TempoMassimo, né oltre EventiMassimi eventi con quello d'arresto
            If t + h > Opzioni.TempoMassimo OrElse tr.Eventi.Count + 1 >= Opzioni.EventiMassimi Then
                tr.Arresto = If(t + h > Opzioni.TempoMassimo, TipoArresto.TempoMassimo, TipoArresto.EventiMassimi)
                tr.Eventi.Add(Evento(TipoEvento.Arresto, t, p, v, v, moto, TipoMoto.Nessuno, it, massa, p.z - zt + r))
                Exit While
            End If
            ' A block trapped in a hollow is stopped before it takes another step.
            If Buca(tr.Eventi) Then
                Arresta(tr, t, p, v, moto, it, massa, r, da)
                Exit While
            End If
            ' passo di moto: volo (gravità) o contatto (piano del triangolo con attrito)
            Dim p1 As MideVan.G3dPunto, v1 As MideVan.G3dVettore
            Dim ter As DatiTerreno = TerrenoTri(it)
            Dim muScv As Double = 0.0
            Dim a As MideVan.G3dVettore = m_g
            ' The default is free flight for a full step: gravity only, no friction.
            Dim hp As Double = h
            If moto <> TipoMoto.Volo Then
                Dim n As MideVan.G3dVettore = m_tri(it).N
                Dim gn As Double = -(m_g * n)
                ' gn is the normal pressure of gravity and gt its downslope part. On a 30° slope
                ' with g = 9.81 this gives gn ≈ 8.50 and |gt| ≈ 4.905.
                Dim gt As MideVan.G3dVettore = m_g + gn * n
                ' resistenza al rotolamento tan(Delta), con Delta estratto per ogni triangolo percorso
                If it <> itRot Then itRot = it : muRot = Math.Tan(NormalePos(ter.Delta, ter.DevDelta) * Math.PI / 180.0)
                muScv = ter.Mu
                ' rotola se l'attrito impedisce lo slittamento di una sfera piena, altrimenti scivola
                moto = If(muScv * gn >= 2.0 / 7.0 * gt.Modulo, TipoMoto.Rotolamento, TipoMoto.Attritivo)
                ' The acceleration acts along the motion. A block at rest uses the downslope
                ' direction, and a block at rest on level ground uses zero.
                Dim dir As MideVan.G3dVettore = If(v.Modulo > 0.0, (1.0 / v.Modulo) * v, If(gt.Modulo > 0.0, (1.0 / gt.Modulo) * gt, G3dVettoreZero()))
                ' A slow block stops when downslope gravity cannot beat the resistance of the
                ' current motion: rolling resistance when rolling, sliding friction when sliding.
                If v.Modulo <= Opzioni.VelocitaArresto AndAlso gt.Modulo <= If(moto = TipoMoto.Rotolamento, muRot, muScv) * gn Then
                    v = G3dVettoreZero()
                    Arresta(tr, t, p, v, moto, it, massa, r, da)
                    Exit While
                End If
                If moto = TipoMoto.Rotolamento Then
                    ' The factor 5/7 is the translational acceleration of a solid sphere rolling
                    ' without slip.
                    a = 5.0 / 7.0 * (gt - muRot * gn * dir)
                Else
                    a = gt - muScv * gn * dir
                End If
                ' la velocità si annulla entro il passo: fermata esatta
                Dim av As Double = a * dir
                ' If friction would reverse the motion within this step, the exact stop time is
                ' used. For example, speed 0.5 with av = -2 and h = 0.5 gives ts = 0.25.
                If v.Modulo > 0.0 AndAlso av < 0.0 AndAlso v.Modulo <= -av * h Then
                    Dim ts As Double = v.Modulo / -av
                    Dim al As MideVan.G3dVettore = av * dir
                    p1 = p + (ts * v + 0.5 * ts * ts * al)
                    Dim it1 As Integer
                    Dim z1 As Double = Quota(p1.x, p1.y, it1)
                    ' The exact stop is used only when the stop point stays on the same triangle;
                    ' otherwise the ordinary step below runs.
                    If it1 = it Then
                        ' The triangle is recorded with zero energy and speed, so it still counts
                        ' as passed.
                        Registra(pasTri, pasGru, it, 0.0, 0.0, r)
                        t += ts
                        p = p1 : v = G3dVettoreZero()
                        Dim gr As Double = (m_g + gn * n).Modulo
                        ' If static friction holds, the block stops. Otherwise it restarts from
                        ' rest next step, moving downslope.
                        If gr <= If(moto = TipoMoto.Rotolamento, muRot, muScv) * gn Then
                            Arresta(tr, t, p, v, moto, it, massa, r, da)
                            Exit While
                        End If
                        Continue While
                    End If
                End If
            End If
            ' The step is integrated with constant acceleration over hp.
            p1 = p + (hp * v + 0.5 * hp * hp * a)
            v1 = v + hp * a

            ' barriere
            Dim sb As Double = 2.0, ib As Integer = -1, kb As Integer = -1
            For b As Integer = 0 To m_barTri.Length - 1
                For k As Integer = 0 To m_barTri(b).Count - 1
                    Dim s As Double = Interseca(p, p1, m_barTri(b)(k))
                    If s >= 0.0 AndAlso s < sb Then sb = s : ib = b : kb = k
                Next
            Next
            ' sezioni
            For isz As Integer = 0 To m_sez.Count - 1
                ' Only a section's first crossing per trajectory counts.
                If pasSez.ContainsKey(isz) Then Continue For
                Dim s As Double = IntersecaPianta(p, p1, m_sez(isz).Punto0, m_sez(isz).Punto1)
                ' A crossing beyond the barrier hit on this step is ignored, because the block
                ' stops at the barrier.
                If s >= 0.0 AndAlso s <= sb Then
                    ' The position and velocity at the crossing are taken on the same parabola at
                    ' time s·hp.
                    Dim ps As MideVan.G3dPunto = p + (s * hp * v + 0.5 * (s * hp) ^ 2 * a)
                    Dim vs As MideVan.G3dVettore = v + s * hp * a
                    Dim its As Integer
                    Dim zs As Double = Quota(ps.x, ps.y, its)
                    pasSez.Add(isz, New Passo With {.E = ke * vs.Modulo2(), .V = vs.Modulo, .H = If(Double.IsNaN(zs), 0.0, ps.z - zs) + r})
                End If
            Next
            ' A barrier hit ends the trajectory. The barrier gets its values directly, and the
            ' block is not counted as stopped on a triangle.
            If ib >= 0 Then
                Dim th As Double = sb * hp
                Dim pb As MideVan.G3dPunto = p + (th * v + 0.5 * th * th * a)
                Dim vb As MideVan.G3dVettore = v + th * a
                Dim itb As Integer
                Dim zb As Double = Quota(pb.x, pb.y, itb)
                Dim hb As Double = If(Double.IsNaN(zb), 0.0, pb.z - zb) + r
                t += th
                Dim ev As DatiEvento = Evento(TipoEvento.Barriera, t, pb, vb, G3dVettoreZero(), moto, TipoMoto.Nessuno, ib, massa, hb)
                ev.IndiceB = kb
                tr.Eventi.Add(ev)
                da.DatiBarriere.Lista(ib).Registra(ke * vb.Modulo2(), vb.Modulo, hb)
                tr.Arresto = TipoArresto.Barriera
                Chiudi(pasTri, pasGru, pasSez, da)
                Return tr
            End If

            Dim it1b As Integer
            Dim z1b As Double = Quota(p1.x, p1.y, it1b)
            ' Leaving the slope ends the trajectory. Whether it is disabled is decided after the
            ' loop.
            If Double.IsNaN(z1b) Then
                t += hp
                tr.Eventi.Add(Evento(TipoEvento.Arresto, t, p1, v1, v1, moto, TipoMoto.Nessuno, -1, massa, 0.0))
                tr.Arresto = TipoArresto.FuoriVersante
                Exit While
            End If

            If moto = TipoMoto.Volo Then
                If p1.z > z1b Then
                    ' foresta: smorzamento delle componenti della velocità sotto la chioma
                    v1 = Foresta(it1b, p1.z - z1b, v1, hp)
                    ' An event is recorded only when the forest actually slowed the block.
                    If Not v1.Equals(v + hp * a) Then
                        t += hp : p = p1
                        tr.Eventi.Add(Evento(TipoEvento.Triangolo, t, p, v + hp * a, v1, moto, moto, it1b, massa, p.z - z1b + r))
                        v = v1
                    Else
                        t += hp : p = p1 : v = v1
                    End If
                    it = it1b : zt = z1b
                    Registra(pasTri, pasGru, it, ke * v.Modulo2(), v.Modulo, p.z - zt + r)
                    Continue While
                End If
                ' urto: ricerca per bisezione dell'istante di contatto
                Dim s0 As Double = 0.0, s1 As Double = 1.0
                ' Forty halvings narrow the contact time to 2^-40 of the step. s1 always stays on
                ' the ground or off-slope side.
                For iter As Integer = 1 To 40
                    Dim sm As Double = 0.5 * (s0 + s1)
                    Dim pm As MideVan.G3dPunto = p + (sm * hp * v + 0.5 * (sm * hp) ^ 2 * a)
                    Dim itm As Integer
                    Dim zm As Double = Quota(pm.x, pm.y, itm)
                    If Double.IsNaN(zm) OrElse pm.z <= zm Then s1 = sm Else s0 = sm
                Next
                Dim ti As Double = s1 * hp
                Dim pi As MideVan.G3dPunto = p + (ti * v + 0.5 * ti * ti * a)
                Dim vi As MideVan.G3dVettore = v + ti * a
                Dim iti As Integer
                Dim zi As Double = Quota(pi.x, pi.y, iti)
                ' If the contact point itself finds no triangle, the one under the step's end
                ' point is used.
                If iti < 0 Then iti = it1b : zi = z1b
                pi.z = zi
                t += ti
                Dim tri As DatiTerreno = TerrenoTri(iti)
                ' Restitution coefficients are drawn at every impact and cannot be negative.
                Dim rn As Double = NormalePos(tri.Rn, tri.DevRn), rt As Double = NormalePos(tri.Rt, tri.DevRt)
                Dim n As MideVan.G3dVettore = m_tri(iti).N
                If tri.Sr > 0.0 Then
                    ' scabrezza: normale inclinata di un angolo casuale attorno a un asse orizzontale casuale
                    Dim ang As Double = Normale(0.0, tri.Sr) * Math.PI / 180.0, az As Double = 2.0 * Math.PI * m_rnd.NextDouble()
                    ' The roughness tilt is normal with deviation Sr degrees, so it changes the
                    ' direction of the bounce.
                    n.Ruota(ang, New MideVan.G3dVettore(Math.Cos(az), Math.Sin(az), 0.0))
                End If
                Dim vn As Double = vi * n
                If vn >= 0.0 Then
                    ' il masso si allontana dalla superficie (partito sotto di essa): nessun urto
                    p = pi : v = vi : it = iti : zt = zi
                    Continue While
                End If
                Dim vt As MideVan.G3dVettore = vi - vn * n
                ' For example, normal speed -6 and tangential 4 with rn = 0.5 and rt = 0.8 rebound
                ' as normal 3 and tangential 3.2.
                Dim vr As MideVan.G3dVettore = (-rn * vn) * n + rt * vt
                Dim m1 As TipoMoto = TipoMoto.Volo
                ' rimbalzo più basso di un decimo del raggio: il masso resta a contatto
                If Math.Abs(rn * vn) < Math.Sqrt(2.0 * Opzioni.Gravita * 0.1 * r) OrElse vr * m_tri(iti).N <= 0.0 Then
                    ' The velocity is projected on the true triangle plane, not on the rough
                    ' normal's plane.
                    vr = vr - (vr * m_tri(iti).N) * m_tri(iti).N
                    m1 = TipoMoto.Rotolamento
                End If
                Dim ev As DatiEvento = Evento(TipoEvento.Triangolo, t, pi, vi, vr, TipoMoto.Volo, m1, iti, massa, r)
                ev.ParamRn = rn : ev.ParamRt = rt : ev.ParamDelta1 = tri.Delta : ev.ParamSr = tri.Sr
                tr.Eventi.Add(ev)
                p = pi : v = vr : moto = m1 : it = iti : zt = zi
                itUltimo = it : tUltimo = t
                ' The larger of the incoming and outgoing values is recorded, so an impact counts
                ' at its peak.
                Registra(pasTri, pasGru, it, ke * Math.Max(vi.Modulo2(), vr.Modulo2()), Math.Max(vi.Modulo, vr.Modulo), r)
                Continue While
            End If

            ' contatto: passaggio su un altro triangolo
            t += hp
            Dim m0 As TipoMoto = moto
            ' Only a neighbour with a different normal is treated as an edge. Coplanar triangles
            ' continue as one face.
            If it1b <> it AndAlso (m_tri(it1b).N - m_tri(it).N).Modulo > 0.000000001 Then
                Dim n2 As MideVan.G3dVettore = m_tri(it1b).N
                If v1 * n2 > 0.000001 * v1.Modulo Then
                    ' spigolo convesso: il masso si stacca
                    moto = TipoMoto.Volo
                    tr.Eventi.Add(Evento(TipoEvento.Triangolo, t, p1, v1, v1, m0, moto, it1b, massa, p1.z - z1b + r))
                Else
                    Dim vn2 As Double = v1 * n2
                    Dim ev As DatiEvento
                    p1.z = z1b
                    ' Cos 10° ≈ 0.985. A smaller dot product between the normals means a fold
                    ' sharper than 10°.
                    If vn2 < 0.0 AndAlso n2 * m_tri(it).N < Math.Cos(10.0 * Math.PI / 180.0) Then
                        ' spigolo concavo marcato: urto contro il nuovo triangolo
                        Dim ter2 As DatiTerreno = TerrenoTri(it1b)
                        Dim rn2 As Double = NormalePos(ter2.Rn, ter2.DevRn), rt2 As Double = NormalePos(ter2.Rt, ter2.DevRt)
                        Dim vr2 As MideVan.G3dVettore = (-rn2 * vn2) * n2 + rt2 * (v1 - vn2 * n2)
                        ' This is the same lift threshold as the impact in flight: only a strong
                        ' enough rebound sends the block back into flight.
                        If Math.Abs(rn2 * vn2) >= Math.Sqrt(2.0 * Opzioni.Gravita * 0.1 * r) Then
                            moto = TipoMoto.Volo
                        Else
                            vr2 = vr2 - (vr2 * n2) * n2
                        End If
                        ev = Evento(TipoEvento.Triangolo, t, p1, v1, vr2, m0, moto, it1b, massa, r)
                        ev.ParamRn = rn2 : ev.ParamRt = rt2 : ev.ParamDelta1 = ter2.Delta : ev.ParamSr = ter2.Sr
                        ' come l'urto in volo, il nuovo triangolo registra la maggiore fra l'energia entrante e l'uscente
                        Registra(pasTri, pasGru, it1b, ke * Math.Max(v1.Modulo2(), vr2.Modulo2()), Math.Max(v1.Modulo, vr2.Modulo), r)
                        v1 = vr2
                    Else
                        ' At a gentle fold the velocity is projected on the new plane without
                        ' loss.
                        v1 = v1 - vn2 * n2
                        ev = Evento(TipoEvento.Triangolo, t, p1, v + hp * a, v1, m0, moto, it1b, massa, r)
                    End If
                    tr.Eventi.Add(ev)
                End If
                tUltimo = t
            Else
                p1.z = z1b
                ' On one plane, events are written at most once per second, which keeps them from
                ' filling EventiMassimi or triggering the hollow test.
                If t - tUltimo >= 1.0 Then
                    tr.Eventi.Add(Evento(TipoEvento.Triangolo, t, p1, v1, v1, m0, moto, it1b, massa, r))
                    tUltimo = t
                End If
            End If
            ' Under the forest, a block in contact is taken to be at height r above the ground.
            v1 = Foresta(it1b, r, v1, hp)
            p = p1 : v = v1 : it = it1b : zt = z1b
            Registra(pasTri, pasGru, it, ke * v.Modulo2(), v.Modulo, p.z - zt + r)
        End While
        ' una traiettoria disattivata non entra nelle statistiche di triangoli, terreni e sezioni
        tr.Disattiva = Opzioni.DisattivaFuoriVersante AndAlso tr.Arresto = TipoArresto.FuoriVersante
        If Not tr.Disattiva Then Chiudi(pasTri, pasGru, pasSez, da)
        ' A block stopped at zero velocity is counted on its last triangle and on that triangle's
        ' terrain group when the group index is valid.
        If tr.Arresto = TipoArresto.VelocitaNulla AndAlso it >= 0 Then
            da.DatiTriangoli.Tri(it).NumFe += 1
            Dim ig As Integer = Profilo.Terreno(it)
            If ig >= 0 AndAlso ig < da.DatiTriangoli.Gruppi.Count Then da.DatiTriangoli.Gruppi(ig).NumFe += 1
        End If
        Return tr
    End Function

    Private Shared Function G3dVettoreZero() As MideVan.G3dVettore
        Return New MideVan.G3dVettore(0.0, 0.0, 0.0)
    End Function

    Private Sub Arresta(ByVal tr As DatiTraiettoria, ByVal t As Double, ByVal p As MideVan.G3dPunto, ByVal v As MideVan.G3dVettore, ByVal moto As TipoMoto, ByVal it As Integer, ByVal massa As Double, ByVal r As Double, ByVal da As DatiAnalisi)
        tr.Eventi.Add(Evento(TipoEvento.Arresto, t, p, v, G3dVettoreZero(), moto, TipoMoto.Nessuno, it, massa, r))
        tr.Arresto = TipoArresto.VelocitaNulla
    End Sub

    ' Buca: gli ultimi EventiBuca eventi, ciascuno entro TempoBuca dal precedente, distano in pianta al più DistanzaBuca
    Private Function Buca(ByVal ev As List(Of DatiEvento)) As Boolean
        Dim n0 As Integer = ev.Count - Opzioni.EventiBuca
        ' For example, with EventiBuca = 4 and 10 events, events 6 to 9 are checked. Fewer events,
        ' or a setting below 2, never trigger.
        If Opzioni.EventiBuca < 2 OrElse n0 < 0 Then Return False
        For i As Integer = n0 + 1 To ev.Count - 1
            If ev(i).Tempo - ev(i - 1).Tempo > Opzioni.TempoBuca Then Return False
        Next
        For i As Integer = n0 + 1 To ev.Count - 1
            For j As Integer = n0 To i - 1
                ' Every pair among the last events must lie within DistanzaBuca in plan.
                If Math.Sqrt((ev(i).Punto.x - ev(j).Punto.x) ^ 2 + (ev(i).Punto.y - ev(j).Punto.y) ^ 2) > Opzioni.DistanzaBuca Then Return False
            Next
        Next
        Return True
    End Function

    Private Function TerrenoTri(ByVal it As Integer) As DatiTerreno
        Dim i As Integer = Profilo.Terreno(it)
        If i >= 0 AndAlso i < m_ter.Count Then Return m_ter(i)
        ' A triangle with no valid terrain uses a default DatiTerreno.
        Return New DatiTerreno
    End Function

    ' Smorzamento della foresta del triangolo it sulla velocità per il tempo dt, se il masso è sotto la chioma
    Private Function Foresta(ByVal it As Integer, ByVal hsuolo As Double, ByVal v As MideVan.G3dVettore, ByVal dt As Double) As MideVan.G3dVettore
        ' Forest numbers in the profile start at 1; 0 means no forest.
        Dim ifo As Integer = Profilo.Foresta(it) - 1
        If ifo < 0 OrElse ifo >= m_for.Count Then Return v
        Dim fo As DatiForesta = m_for(ifo)
        If hsuolo > fo.Hz Then Return v
        ' Each component decays exponentially: Mux = 0.5 over dt = 0.1 keeps e^-0.05 ≈ 95.1% of u.
        Return New MideVan.G3dVettore(v.u * Math.Exp(-fo.Mux * dt), v.v * Math.Exp(-fo.Muy * dt), v.w * Math.Exp(-fo.Muz * dt))
    End Function

    Private Sub Registra(ByVal pt As Dictionary(Of Integer, Passo), ByVal pg As Dictionary(Of Integer, Passo), ByVal it As Integer, ByVal e As Double, ByVal v As Double, ByVal h As Double)
        If it < 0 Then Return
        ' The same maxima go to the triangle and to its terrain group. The group key may be
        ' invalid; Chiudi filters it.
        For Each c As KeyValuePair(Of Dictionary(Of Integer, Passo), Integer) In {New KeyValuePair(Of Dictionary(Of Integer, Passo), Integer)(pt, it), New KeyValuePair(Of Dictionary(Of Integer, Passo), Integer)(pg, Profilo.Terreno(it))}
            Dim ps As Passo = Nothing
            If Not c.Key.TryGetValue(c.Value, ps) Then ps = New Passo : c.Key.Add(c.Value, ps)
            ps.E = Math.Max(ps.E, e) : ps.V = Math.Max(ps.V, v) : ps.H = Math.Max(ps.H, h)
        Next
    End Sub

    ''' <summary>
    ''' Called once per trajectory, at its end, so the results get one passage per triangle, group
    ''' and section.
    ''' </summary>
    Private Sub Chiudi(ByVal pt As Dictionary(Of Integer, Passo), ByVal pg As Dictionary(Of Integer, Passo), ByVal ps As Dictionary(Of Integer, Passo), ByVal da As DatiAnalisi)
        For Each kv In pt
            da.DatiTriangoli.Tri(kv.Key).Registra(kv.Value.E, kv.Value.V, kv.Value.H)
        Next
        For Each kv In pg
            If kv.Key >= 0 AndAlso kv.Key < da.DatiTriangoli.Gruppi.Count Then da.DatiTriangoli.Gruppi(kv.Key).Registra(kv.Value.E, kv.Value.V, kv.Value.H)
        Next
        For Each kv In ps
            da.DatiSezioni.Lista(kv.Key).Registra(kv.Value.E, kv.Value.V, kv.Value.H)
        Next
    End Sub

    ' Isolinee di un risultato per triangolo: valori ai vertici come media dei triangoli adiacenti,
    ' poi i segmenti dei triangoli attraversati da ciascun livello, uniti in polilinee: due segmenti che
    ' attraversano lo stesso lato ne condividono il punto; una linea chiusa torna al suo primo punto.
    Private Sub Isolinee(ByVal lista As List(Of DatiIsolinea), ByVal da As DatiAnalisi, ByVal f As Func(Of DatiTriangolo, Double), ByVal livelli() As Double)
        Dim pr As DatiProfilo = Profilo
        If pr.NumeroTriangoli = 0 Then Return
        ' Each vertex gets the mean of the values on its triangles. A vertex used by no triangle
        ' stays 0.
        Dim som(pr.NumeroVertici - 1) As Double, num(pr.NumeroVertici - 1) As Integer
        For it As Integer = 0 To pr.NumeroTriangoli - 1
            Dim val As Double = f(da.DatiTriangoli.Tri(it))
            For k As Integer = 0 To 2
                som(pr.Indice(3 * it + k)) += val : num(pr.Indice(3 * it + k)) += 1
            Next
        Next
        Dim fv(pr.NumeroVertici - 1) As Double
        For i As Integer = 0 To fv.Length - 1
            If num(i) > 0 Then fv(i) = som(i) / num(i)
        Next
        If livelli Is Nothing Then
            Dim vmin As Double = fv.Min(), vmax As Double = fv.Max()
            If vmax <= vmin Then Return
            Dim nl As Integer = Math.Max(1, Opzioni.NumeroLivelli)
            ReDim livelli(nl - 1)
            For i As Integer = 0 To nl - 1
                ' Levels are evenly spaced strictly inside the range: vmin 0, vmax 100 and nl 4
                ' give 20, 40, 60 and 80. A constant field draws nothing.
                livelli(i) = vmin + (vmax - vmin) * (i + 1) / (nl + 1)
            Next
        End If
        For Each lv As Double In livelli
            Dim di As New DatiIsolinea With {.Livello = lv}
            ' punto di ogni lato attraversato (chiave: i suoi due vertici), segmenti per lato, lati di ogni segmento
            Dim pun As New Dictionary(Of Long, MideVan.G3dPunto), lati As New Dictionary(Of Long, List(Of Integer)), seg As New List(Of List(Of Long))
            For it As Integer = 0 To pr.NumeroTriangoli - 1
                Dim lt As New List(Of Long)
                For k As Integer = 0 To 2
                    Dim i0 As Integer = pr.Indice(3 * it + k), i1 As Integer = pr.Indice(3 * it + (k + 1) Mod 3)
                    Dim f0 As Double = fv(i0) - lv, f1 As Double = fv(i1) - lv
                    ' A vertex exactly at the level counts as above, so each triangle is crossed
                    ' on 0 or 2 edges.
                    If (f0 < 0.0 AndAlso f1 >= 0.0) OrElse (f0 >= 0.0 AndAlso f1 < 0.0) Then
                        ' The key does not depend on the edge's direction, so both triangles
                        ' sharing an edge get the same point. With 100 vertices, edge 7–3 has key
                        ' 307.
                        Dim s As Double = f0 / (f0 - f1), kl As Long = CLng(Math.Min(i0, i1)) * pr.NumeroVertici + Math.Max(i0, i1)
                        pun(kl) = pr.Vertice(i0) + s * (pr.Vertice(i1) - pr.Vertice(i0))
                        lt.Add(kl)
                    End If
                Next
                If lt.Count = 2 Then
                    For Each kl As Long In lt
                        If Not lati.ContainsKey(kl) Then lati.Add(kl, New List(Of Integer))
                        lati(kl).Add(seg.Count)
                    Next
                    seg.Add(lt)
                End If
            Next
            ' da ogni segmento non ancora usato la linea prosegue in avanti, poi all'indietro, per i lati in comune
            Dim usato(seg.Count - 1) As Boolean
            For i As Integer = 0 To seg.Count - 1
                If usato(i) Then Continue For
                usato(i) = True
                Dim cat As New List(Of Long)(seg(i))
                For verso As Integer = 0 To 1
                    Do
                        ' The segments touching the current end edge are looked up, at most two in
                        ' a mesh where each edge joins two triangles.
                        Dim j As Integer = lati(cat.Last()).Find(Function(n) Not usato(n))
                        If usato(j) Then Exit Do ' nessun segmento libero: Find dà 0, il primo, già usato
                        usato(j) = True
                        ' The line is extended by the segment's other edge point.
                        cat.Add(If(seg(j)(0) = cat.Last(), seg(j)(1), seg(j)(0)))
                    Loop
                    ' Reversing lets the second pass grow the other end. After both passes the
                    ' line is back in its first direction.
                    cat.Reverse()
                Next
                Dim pl As New MideVan.G3dPolilinea
                cat.ForEach(Sub(kl) pl.Aggiungi(pun(kl)))
                di.Linee.Add(pl)
            Next
            lista.Add(di)
        Next
    End Sub

#End Region

End Class
