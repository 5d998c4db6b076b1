Imports MideVan
Imports Xunit

Public Class CadutaMassiTests

    ''' <summary>
    ''' Slope angle of 10°, in radians.
    ''' </summary>
    Private Const Teta As Double = 10.0 * Math.PI / 180.0
    ''' <summary>
    ''' Launch speed [m/s] of the block at the release point.
    ''' </summary>
    Private Const V0 As Double = 5.0

    ' Versante piano che scende verso +x con pendenza Teta (o di quota z(x)), triangolato a celle di 5 m
    Private Shared Function Versante(Optional ByVal z As Func(Of Double, Double) = Nothing) As GeoCadutaMassi3D
        ' Single terrain group: Rn and Rt are the restitution coefficients checked in
        ' UrtoInVoloUsaICoefficientiDiRestituzione, and Delta is the rolling resistance angle used
        ' by Decelerazione.
        Dim cm As New GeoCadutaMassi3D
        cm.AggiungiTerreno()
        With cm.Terreno(0)
            .Rn = 0.3 : .Rt = 0.8 : .Mu = 0.6 : .Delta = 30.0
        End With
        ' The grid has 11 × 5 vertices, with x from -10 to 40 m and y from -10 to 10 m.
        Dim nx As Integer = 10, ny As Integer = 4
        For j As Integer = 0 To ny
            For i As Integer = 0 To nx
                Dim x As Double = -10.0 + 5.0 * i, y As Double = -10.0 + 5.0 * j
                ' Vertex index is j*(nx+1)+i, so vertices are numbered row by row along x.
                cm.Profilo.AggiungiVertice(New G3dPunto(x, y, If(z Is Nothing, -Math.Tan(Teta) * x, z(x))))
            Next
        Next
        For j As Integer = 0 To ny - 1
            For i As Integer = 0 To nx - 1
                Dim k As Integer = j * (nx + 1) + i
                ' Each cell splits along its diagonal into two triangles. For k = 0 they are
                ' (0,1,12) and (0,12,11), where 12 = k+nx+2 is the opposite corner.
                For Each ind As Integer In {k, k + 1, k + nx + 2, k, k + nx + 2, k + nx + 1}
                    cm.Profilo.AggiungiIndice(ind)
                Next
                ' One terrain index per triangle, so two per cell.
                cm.Profilo.AggiungiTerreno(0) : cm.Profilo.AggiungiTerreno(0)
            Next
        Next
        cm.AggiungiPuntoDisgaggio()
        With cm.PuntoDisgaggio(0)
            .Tipo = GeoCadutaMassi3D.TipoOrigine.Puntuale
            .Punto0 = New G3dPunto(0.0, 0.0, 0.0)
            .Masso.Diametro = 1.0
            .Masso.Densita = 2700.0
            ' The launch velocity lies along the slope, downhill, with magnitude V0.
            .Masso.Velocita = New G3dVettore(V0 * Math.Cos(Teta), 0.0, -V0 * Math.Sin(Teta))
            .NumeroMassi = 1
        End With
        Return cm
    End Function

    ' Decelerazione di una sfera che rotola con angolo di resistenza Delta (energia di rotazione compresa)
    Private Shared Function Decelerazione() As Double
        ' The 5/7 factor comes from a rolling solid sphere (I = 2/5 m r²). Numerically:
        ' tan30°·cos10° - sin10° = 0.3949, times 9.81 times 5/7 gives about 2.767 m/s².
        Return 5.0 / 7.0 * 9.81 * (Math.Tan(30.0 * Math.PI / 180.0) * Math.Cos(Teta) - Math.Sin(Teta))
    End Function

    <Fact>
    Public Sub MassoSuPianoSiFermaDoveDiceIlBilancioEnergetico()
        Dim da As GeoCadutaMassi3D.DatiAnalisi = Versante().Calcola(Nothing)
        Dim tr As GeoCadutaMassi3D.DatiTraiettoria = da.DatiTraiettorie.Traiettoria(0)
        Assert.Equal(GeoCadutaMassi3D.TipoArresto.VelocitaNulla, tr.Arresto)
        Dim pf As G3dPunto = tr.Evento(tr.NumeroEventi - 1).Punto
        ' Stopping distance along the slope: 25 / (2 · 2.767) ≈ 4.52 m, which is about x = 4.45 m
        ' in plan.
        Dim atteso As Double = V0 * V0 / (2.0 * Decelerazione())
        ' The 1% tolerance applies to the straight 3D distance from the release point at the
        ' origin.
        Assert.InRange(New G3dVettore(New G3dPunto(0, 0, 0), pf).Modulo, atteso * 0.99, atteso * 1.01)
        ' With one block that stops, the expected maximum is exactly 1.
        Assert.Equal(1.0, da.DatiTriangoli.ProMaxNumFe)
    End Sub

    ' Il masso si ferma in un triangolo interno: i suoi tre vertici valgono 1/6 (sei triangoli per vertice),
    ' gli altri 0: dieci livelli k/66. Ognuno attraversa i 12 triangoli attorno (13 toccano quei vertici, meno il suo):
    ' una sola linea chiusa di 12 lati, 13 vertici, l'ultimo uguale al primo.
    <Fact>
    Public Sub IsolineeDeiMassiFermatiUnaLineaChiusaAttornoAlTriangoloDArresto()
        ' The default slope and block of the first test, re-run to read the stopped-block
        ' isolines.
        Dim dt As GeoCadutaMassi3D.DatiTriangoli = Versante().Calcola(Nothing).DatiTriangoli
        Assert.Equal(10, dt.NumeroIsoProfiloNumFe)
        For i As Integer = 0 To 9
            ' The top level is 10/66, below the vertex value 1/6 = 11/66, so every level cuts the
            ' edges around the stop triangle.
            Assert.Equal((i + 1) / 66.0, dt.IsoProfiloNumFe(i).Livello, 12)
            Assert.Equal(1, dt.IsoProfiloNumFe(i).NumeroLinee)
            Dim l As G3dPolilinea = dt.IsoProfiloNumFe(i).Linea(0)
            Assert.Equal(13, l.NumVertici)
            Assert.Equal(l.Vertice(0), l.Vertice(12))
            ' The first 12 vertices are distinct, so the line does not touch itself before it
            ' closes.
            Assert.Equal(12, Enumerable.Range(0, 12).Select(Function(k) l.Vertice(k)).Distinct().Count())
        Next
    End Sub

    <Fact>
    Public Sub BarrieraIntercettaIlMassoERegistraLEnergia()
        Dim cm As GeoCadutaMassi3D = Versante()
        Dim xb As Double = 3.0
        ' Vertical barrier in the plane x = 3 m, covering y and z from -5 to 5 m, made of two
        ' triangles.
        cm.AggiungiBarriera("B1", {xb, xb, xb, xb}, {-5.0, 5.0, 5.0, -5.0}, {-5.0, -5.0, 5.0, 5.0}, {0, 1, 2, 0, 2, 3}, Nothing)
        Dim da As GeoCadutaMassi3D.DatiAnalisi = cm.Calcola(Nothing)
        Assert.Equal(GeoCadutaMassi3D.TipoArresto.Barriera, da.DatiTraiettorie.Traiettoria(0).Arresto)
        Assert.Equal(1, da.DatiBarriere.NumCo(0))
        ' The slope distance to the barrier is 3 / cos10° ≈ 3.046 m, so v² = 25 - 2 · 2.767 ·
        ' 3.046 ≈ 8.14 m²/s².
        Dim v2 As Double = V0 * V0 - 2.0 * Decelerazione() * xb / Math.Cos(Teta)
        ' Mass of a sphere of 1 m diameter: volume π/6 m³ times 2700 kg/m³ ≈ 1414 kg. The expected
        ' energy, 0.5 · 1414 · 8.14 ≈ 5.75 kJ, is translational only.
        Dim massa As Double = 2700.0 * Math.PI / 6.0
        Dim atteso As Double = 0.5 * massa * v2
        Assert.InRange(da.DatiBarriere.MaxEcin(0), atteso * 0.99, atteso * 1.01)
    End Sub

    <Fact>
    Public Sub UrtoInVoloUsaICoefficientiDiRestituzione()
        Dim cm As GeoCadutaMassi3D = Versante()
        ' The block is dropped from rest 5 m above the origin, which lies on the slope surface (z
        ' = 0 at x = 0).
        cm.PuntoDisgaggio(0).Punto0 = New G3dPunto(0.0, 0.0, 5.0)
        cm.PuntoDisgaggio(0).Masso.Velocita = New G3dVettore(0.0, 0.0, 0.0)
        Dim ev As GeoCadutaMassi3D.DatiEvento = cm.Calcola(Nothing).DatiTraiettorie.Traiettoria(0).Evento(1)
        Assert.Equal(GeoCadutaMassi3D.TipoEvento.Triangolo, ev.Tipo)
        ' Upward unit normal of the plane z = -tan(Teta)·x.
        Dim n As New G3dVettore(Math.Sin(Teta), 0.0, Math.Cos(Teta))
        ' Free-fall impact speed √(2·9.81·5) ≈ 9.90 m/s, straight down.
        Dim vi As New G3dVettore(0.0, 0.0, -Math.Sqrt(2.0 * 9.81 * 5.0))
        Assert.Equal(vi.w, ev.Velocita0.w, 6)
        Dim vn As Double = vi * n
        ' The normal component vn ≈ -9.75 is reversed and scaled by Rn = 0.3, and the tangential
        ' part is scaled by Rt = 0.8.
        Dim atteso As G3dVettore = (-0.3 * vn) * n + 0.8 * (vi - vn * n)
        Assert.Equal(atteso.u, ev.Velocita1.u, 6)
        Assert.Equal(atteso.w, ev.Velocita1.w, 6)
        Assert.Equal(GeoCadutaMassi3D.TipoMoto.Volo, ev.Moto1)
    End Sub

    ' Due massi: il primo si ferma sul piano, il secondo (lanciato a 8 m/s da x = 31 m) ne esce a x = 40 m
    ' attraversando la sezione a x = 35 m
    Private Shared Function DueMassi(ByVal disattiva As Boolean) As GeoCadutaMassi3D.DatiAnalisi
        Dim cm As GeoCadutaMassi3D = Versante()
        cm.AggiungiPuntoDisgaggio()
        With cm.PuntoDisgaggio(1)
            ' The second release point lies on the slope surface at x = 31 m. The grid ends at x =
            ' 40 m.
            .Punto0 = New G3dPunto(31.0, 1.0, -Math.Tan(Teta) * 31.0)
            .Masso = cm.PuntoDisgaggio(0).Masso.Clone()
            .Masso.Velocita = New G3dVettore(8.0 * Math.Cos(Teta), 0.0, -8.0 * Math.Sin(Teta))
            .NumeroMassi = 1
        End With
        cm.AggiungiSezione("S1", New G3dPunto(35.0, -10.0, 0.0), New G3dPunto(35.0, 10.0, 0.0))
        ' The test below expects True to exclude the off-slope trajectory from section, triangle
        ' and group counts.
        cm.Opzioni.DisattivaFuoriVersante = disattiva
        Return cm.Calcola(Nothing)
    End Function

    <Fact>
    Public Sub DistanzaInPiantaEPuntoMedioDArrestoDeiSoliMassiFermi()
        Dim da As GeoCadutaMassi3D.DatiAnalisi = DueMassi(False)
        Dim tr As GeoCadutaMassi3D.DatiTraiettoria = da.DatiTraiettorie.Traiettoria(0)
        Assert.Equal(GeoCadutaMassi3D.TipoArresto.VelocitaNulla, tr.Arresto)
        Assert.Equal(GeoCadutaMassi3D.TipoArresto.FuoriVersante, da.DatiTraiettorie.Traiettoria(1).Arresto)
        ' distanza massima in pianta dal punto di partenza, fra gli eventi
        Dim p0 As G3dPunto = tr.Evento(0).Punto
        ' Distance in plan ignores z and takes the maximum over all events, not only the final
        ' one.
        Dim dp As Double = Enumerable.Range(0, tr.NumeroEventi).Max(Function(k) Math.Sqrt((tr.Evento(k).Punto.x - p0.x) ^ 2 + (tr.Evento(k).Punto.y - p0.y) ^ 2))
        Assert.Equal(dp, da.TraiettoriaDmax(0), 9)
        ' mappa delle zone d'arresto: il punto medio d'arresto e' quello del solo masso fermo
        Dim cd As New CadDisegno
        GeoCadutaMassi3DDisegnoCad.DisegnaMappaZonazione(da, cd, New GeoCadutaMassi3DDisegnoCad.OpzioniZonazione)
        ' Single requires exactly one element keyed "arresto medio", and it must be a circle.
        Dim pm As G2dPunto = cd.Elementi.Where(Function(e) e.Chiave = "arresto medio").Cast(Of CadCerchio)().Single().Centro
        Assert.Equal(tr.Evento(tr.NumeroEventi - 1).Punto.x, pm.x, 9)
        Assert.Equal(tr.Evento(tr.NumeroEventi - 1).Punto.y, pm.y, 9)
    End Sub

    <Fact>
    Public Sub TraiettoriaDisattivataFuoriDaOgniStatistica()
        ' senza disattivazione la sezione e il triangolo di partenza del secondo masso lo contano
        Dim da As GeoCadutaMassi3D.DatiAnalisi = DueMassi(False)
        ' IndiceA of the first event gives the start triangle of the second block.
        Dim it As Integer = da.DatiTraiettorie.Traiettoria(1).Evento(0).IndiceA
        Assert.Equal(1, da.DatiSezioni.Sezione(0).NumTr)
        Assert.Equal(1, da.DatiTriangoli.TriangoloProfilo(it).NumTr)
        da = DueMassi(True)
        Assert.False(da.DatiTraiettorie.Traiettoria(0).Disattiva)
        Assert.True(da.DatiTraiettorie.Traiettoria(1).Disattiva)
        Assert.Equal(0, da.DatiSezioni.Sezione(0).NumTr)
        Assert.Equal(0, da.DatiTriangoli.TriangoloProfilo(it).NumTr)
        ' The terrain group still counts the first block, which stays active.
        Assert.Equal(1, da.DatiTriangoli.GruppoTerreno(0).NumTr)
    End Sub

    <Fact>
    Public Sub SpigoloConcavoRegistraLEnergiaEntrante()
        ' pendio a 35° fino a x = 5 m, poi piano: il masso vi rotola da fermo e urta lo spigolo concavo
        Dim cm As GeoCadutaMassi3D = Versante(Function(x) Math.Max(0.0, 5.0 - x) * Math.Tan(35.0 * Math.PI / 180.0))
        ' z = 5·tan35° ≈ 3.50 m puts the release point on the 35° surface at x = 0.
        cm.PuntoDisgaggio(0).Punto0 = New G3dPunto(0.0, 0.0, 5.0 * Math.Tan(35.0 * Math.PI / 180.0))
        cm.PuntoDisgaggio(0).Masso.Velocita = New G3dVettore(0.0, 0.0, 0.0)
        Dim da As GeoCadutaMassi3D.DatiAnalisi = cm.Calcola(Nothing)
        Dim tr As GeoCadutaMassi3D.DatiTraiettoria = da.DatiTraiettorie.Traiettoria(0)
        ' Selects the one ground contact that begins in non-flight motion with Rn > 0, the hit at
        ' the concave edge. Single fails if there are none or several.
        Dim ev As GeoCadutaMassi3D.DatiEvento = Enumerable.Range(0, tr.NumeroEventi).Select(Function(k) tr.Evento(k)) _
            .Single(Function(e) e.Tipo = GeoCadutaMassi3D.TipoEvento.Triangolo AndAlso e.Moto0 <> GeoCadutaMassi3D.TipoMoto.Volo AndAlso e.ParamRn > 0.0)
        Assert.True(ev.EnergiaTr0 > ev.EnergiaTr1)
        ' The triangle hit at the edge records the incoming, not the outgoing, energy as its
        ' maximum.
        Assert.Equal(ev.EnergiaTr0, da.DatiTriangoli.TriangoloProfilo(ev.IndiceA).MaxEcin, 9)
        Assert.Equal(da.TraiettoriaEmax(0), da.DatiTriangoli.ProMaxEcin, 9)
    End Sub

    <Fact>
    Public Sub RisultatiSalvatiERilettiDalFileBinario()
        Dim da As GeoCadutaMassi3D.DatiAnalisi = Versante().Calcola(Nothing)
        ' GetTempFileName creates an empty file that the save then overwrites.
        Dim nf As String = IO.Path.GetTempFileName()
        Assert.True(GeoCadutaMassi3D.SalvaFileBin(da, nf))
        Dim letti As GeoCadutaMassi3D.DatiAnalisi = GeoCadutaMassi3D.LeggiFileBin(nf)
        Assert.Equal(da.TraiettoriaEmax(0), letti.TraiettoriaEmax(0))
        Assert.Equal(da.DatiTriangoli.ProMaxNumFe, letti.DatiTriangoli.ProMaxNumFe)
        ' A one-byte file is not a valid results file, and the test expects LeggiFileBin to return
        ' Nothing for it.
        IO.File.WriteAllText(nf, "x")
        Assert.Null(GeoCadutaMassi3D.LeggiFileBin(nf))
        IO.File.Delete(nf)
    End Sub

End Class
