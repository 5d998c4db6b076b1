''' <summary>
''' Disegni 2D dei risultati della caduta massi su un CadDisegno: profilo di una traiettoria,
''' curve di frequenza cumulata di barriere e sezioni, mappa del versante e isolinee dei risultati.
''' </summary>
Public NotInheritable Class GeoCadutaMassi3DDisegnoCad

    ''' <summary>
    ''' The constructor is private, so the class is never instantiated and is used only through its
    ''' shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>Grandezza delle isolinee sul versante.</summary>
    Public Enum ClasseIsolinea
        ''' <summary>
        ''' Several names share one value (E and CADEN_CMAX are 0; V and VelocitaPendio are 1; H,
        ''' AltezzaSalto and CADEN_HBOUNCE are 2; N, Indice and CADEN_MTOTS are 3). Livelli
        ''' therefore sees only the number. Value 0, like any value it does not list, falls to the
        ''' kinetic-energy isolines through its Case Else.
        ''' </summary>
        E = 0
        CADEN_CMAX = 0
        V = 1
        VelocitaPendio = 1
        H = 2
        AltezzaSalto = 2
        CADEN_HBOUNCE = 2
        N = 3
        Indice = 3
        CADEN_MTOTS = 3
        F = 4
        ZonazioneRotolamento = 5
        ZonazioneDeposito = 6
        Elevazione = 7
    End Enum

    ''' <summary>
    ''' These values equal the ZonazioneRotolamento and ZonazioneDeposito members of ClasseIsolinea.
    ''' </summary>
    Public Enum ClasseZonazione
        ZonazioneRotolamento = 5
        ZonazioneDeposito = 6
    End Enum

    ''' <summary>
    ''' These are the options shared by the trajectory, barrier and section charts. CodiceLingua
    ''' selects English titles only when it equals "en", ignoring case; any other value gives
    ''' Italian. ColoreLinea colours every entity these charts add.
    ''' </summary>
    Public Class OpzioniGrafico
        Public CodiceLingua As String = "it"
        ''' <summary>
        ''' In DisegnaTraiettoria only Raggio has an effect: it adds the block circles. In
        ''' Statistica, Velocita and Altezza choose their own statistic and every other value
        ''' chooses energy.
        ''' </summary>
        Public TipoGrafico As GeoCadutaMassi3D.DatiMoto = GeoCadutaMassi3D.DatiMoto.Energia
        ''' <summary>
        ''' This is the chart box for Frequenze: u is the width given to the largest value and v is
        ''' the height given to 100 %.
        ''' </summary>
        Public Dimensioni As New G2dVettore(400.0, 400.0)
        Public UMConvenzioni As New UMisConvenzioni
        Public UMSistema As New UMisSistema
        Public ColoreLinea As Color = Color.Black
    End Class
    ''' <summary>
    ''' The empty subclasses only give each public drawing method its own options type.
    ''' </summary>
    Public Class OpzioniTraiettoria : Inherits OpzioniGrafico
    End Class
    Public Class OpzioniBarriera : Inherits OpzioniGrafico
    End Class
    Public Class OpzioniSezione : Inherits OpzioniGrafico
    End Class

    Public Class OpzioniProfilo
        Public UMConvenzioni As New UMisConvenzioni
        Public UMSistema As New UMisSistema
        Public UsaColoriTerreno As Boolean = True
        Public ColoreNeutro As Color = Color.LightGray
        Public ColoreIsoipse As Color = Color.Gray
        Public DisegnaDisgaggio As Boolean = True
        Public ColoreDisgaggio As Color = Color.Red
        Public DisegnaIsoipse As Boolean = True
        ''' <summary>
        ''' When DisegnaBordi is on, DisegnaMappaVersante draws each triangle in ColoreBordi instead
        ''' of its terrain colour. When both DisegnaBordi and UsaColoriTerreno are off, no triangles
        ''' are drawn at all.
        ''' </summary>
        Public DisegnaBordi As Boolean = False
        Public ColoreBordi As Color = Color.DarkGray
        ''' <summary>Usata dalla vista 3D; la mappa in pianta non ha luci.</summary>
        Public AttivaLuceTerreno As Boolean = True
    End Class

    ''' <summary>
    ''' ColoreMin and ColoreMax are handed to DisegnaMappaIsolinee for the deposit-zonation
    ''' isolines.
    ''' </summary>
    Public Class OpzioniZonazione
        Public DisegnaPuntoMedioDistacco As Boolean = True
        Public ColorePuntoMedioDistacco As Color = Color.Red
        Public DisegnaPuntoMedioArresto As Boolean = True
        Public ColorePuntoMedioArresto As Color = Color.Blue
        Public DisegnaPuntiArresto As Boolean = True
        Public ColorePuntiArresto As Color = Color.Black
        Public ColoreMin As Color = Color.Yellow
        Public ColoreMax As Color = Color.Red
    End Class

    ''' <summary>
    ''' TipoGrafico is mapped to a set of isolines by Livelli, and the levels are shaded from
    ''' ColoreMin to ColoreMax in list order.
    ''' </summary>
    Public Class OpzioniIsolinee
        Public TipoGrafico As ClasseIsolinea = ClasseIsolinea.E
        Public UMConvenzioni As New UMisConvenzioni
        Public UMSistema As New UMisSistema
        Public ColoreMin As Color = Color.Blue
        Public ColoreMax As Color = Color.Red
    End Class

    ''' <summary>
    ''' The point is projected to plan view by dropping z.
    ''' </summary>
    Private Shared Function Pt(ByVal p As G3dPunto) As G2dPunto
        Return New G2dPunto(p.x, p.y)
    End Function

    ''' <summary>
    ''' Each RGB channel is interpolated linearly after s is clamped to [0,1], and the result is
    ''' opaque. For example, blue (0,0,255) to red (255,0,0) at s = 0.5 gives 127.5 on R and on B;
    ''' CInt rounds these to even, so the colour is (128,0,128).
    ''' </summary>
    Private Shared Function Mescola(ByVal c0 As Color, ByVal c1 As Color, ByVal s As Double) As Color
        s = Math.Max(0.0, Math.Min(1.0, s))
        Return Color.FromArgb(CInt(c0.R + s * (CInt(c1.R) - c0.R)), CInt(c0.G + s * (CInt(c1.G) - c0.G)), CInt(c0.B + s * (CInt(c1.B) - c0.B)))
    End Function

    ''' <summary>
    ''' A Nothing or any non-matching code counts as Italian.
    ''' </summary>
    Private Shared Function En(ByVal lc As String) As Boolean
        Return String.Compare(lc, "en", True) = 0
    End Function

    ''' <summary>Profilo della traiettoria itr: quota in funzione della distanza percorsa in pianta.</summary>
    Public Shared Sub DisegnaTraiettoria(ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal itr As Integer, ByVal cd As CadDisegno, ByVal opz As OpzioniTraiettoria)
        ' When the sampled polyline has fewer than two vertices there is no profile, so nothing is
        ' drawn.
        Dim pol As G3dPolilinea = da.LineaTraiettoria(itr, 0.1, 10)
        If pol.NumVertici < 2 Then Return
        Dim pl As New G2dPolilinea
        ' s is the cumulative horizontal (plan) length, so the x axis of the profile is the
        ' distance travelled in plan view and y is the elevation. For example, vertices (0,0,10)
        ' then (3,4,8) give the profile points (0,10) and (5,8).
        Dim s As Double = 0.0
        pl.Aggiungi(New G2dPunto(0.0, pol.Vertice(0).z))
        For i As Integer = 1 To pol.NumVertici - 1
            s += Math.Sqrt((pol.Vertice(i).x - pol.Vertice(i - 1).x) ^ 2 + (pol.Vertice(i).y - pol.Vertice(i - 1).y) ^ 2)
            pl.Aggiungi(New G2dPunto(s, pol.Vertice(i).z))
        Next
        cd.AggiungiPolilinea(pl, "traiettoria", opz.ColoreLinea)
        Dim tr As GeoCadutaMassi3D.DatiTraiettoria = da.DatiTraiettorie.Traiettoria(itr)
        ' The circles have a radius of half the block diameter and their centres are raised by r,
        ' so each block sits on the first and the last profile point.
        If opz.TipoGrafico = GeoCadutaMassi3D.DatiMoto.Raggio Then
            Dim r As Double = tr.Masso.Diametro / 2.0
            cd.AggiungiCerchio(pl.Vertice(0).Traslato(0.0, r), r, "masso", opz.ColoreLinea)
            cd.AggiungiCerchio(pl.Vertice(pl.NumVertici - 1).Traslato(0.0, r), r, "masso", opz.ColoreLinea)
        End If
    End Sub

    ' Curva di frequenza cumulata dei valori della statistica nel riquadro Dimensioni
    Private Shared Sub Frequenze(ByVal st As GeoCadutaMassi3D.DatiStatistica, ByVal titolo As String, ByVal cd As CadDisegno, ByVal opz As OpzioniGrafico)
        ' The axes and title are drawn even when there is no data; the title sits 5 % above the
        ' box.
        Dim w As Double = opz.Dimensioni.u, h As Double = opz.Dimensioni.v
        cd.AggiungiPolilinea(New G2dPolilinea({New G2dPunto(0, h), New G2dPunto(0, 0), New G2dPunto(w, 0)}), "assi", opz.ColoreLinea)
        cd.AggiungiTesto(New G2dPunto(0, h * 1.05), titolo, 0, Nothing, "titolo", opz.ColoreLinea)
        If st.Numero = 0 Then Return
        ' The values are sorted ascending, so the polyline runs from the smallest value to the
        ' largest.
        Dim vals As List(Of Double) = Enumerable.Range(0, st.Numero).Select(Function(i) st.Valore(i)).OrderBy(Function(x) x).ToList()
        ' The maximum is floored at 1e-300 so that the scaling below never divides by zero when
        ' every value is 0.
        Dim vmax As Double = Math.Max(vals.Last(), 1.0E-300)
        Dim pl As New G2dPolilinea
        pl.Aggiungi(New G2dPunto(0, 0))
        ' Each sorted value adds a vertical step from i/n to (i+1)/n of the height, at x =
        ' w·value/vmax. For example, values 2 and 4 with w = h = 400 give
        ' (0,0),(200,0),(200,200),(400,200),(400,400).
        For i As Integer = 0 To vals.Count - 1
            pl.Aggiungi(New G2dPunto(w * vals(i) / vmax, h * i / vals.Count))
            pl.Aggiungi(New G2dPunto(w * vals(i) / vmax, h * (i + 1) / vals.Count))
        Next
        cd.AggiungiPolilinea(pl, "frequenze", opz.ColoreLinea)
        ' Only the maximum value and the 100 % mark are labelled, at the ends of the two axes.
        cd.AggiungiTesto(New G2dPunto(w, -0.05 * h), String.Format("{0:G4}", vmax), 0, Nothing, "max", opz.ColoreLinea)
        cd.AggiungiTesto(New G2dPunto(-0.05 * w, h), "100%", 0, Nothing, "pc", opz.ColoreLinea)
        ' A vertical line marks the 95th percentile and reaches 95 % of the height, where the
        ' curve should cross it.
        Dim p95 As Double = st.Percentile(0.95)
        cd.AggiungiSegmento(New G2dPunto(w * p95 / vmax, 0), New G2dPunto(w * p95 / vmax, h * 0.95), "p95", opz.ColoreLinea)
    End Sub

    ''' <summary>
    ''' The chosen statistic is returned, and its localized name is written back through the ByRef
    ''' titolo.
    ''' </summary>
    Private Shared Function Statistica(ByVal pa As GeoCadutaMassi3D.DatiPassaggi, ByVal tg As GeoCadutaMassi3D.DatiMoto, ByVal lc As String, ByRef titolo As String) As GeoCadutaMassi3D.DatiStatistica
        Select Case tg
            Case GeoCadutaMassi3D.DatiMoto.Velocita
                titolo = If(En(lc), "Velocity", "Velocità") : Return pa.StatVel
            Case GeoCadutaMassi3D.DatiMoto.Altezza
                titolo = If(En(lc), "Height", "Altezza") : Return pa.StatHpr
            Case Else
                titolo = If(En(lc), "Energy", "Energia") : Return pa.StatEtr
        End Select
    End Function

    Public Shared Sub DisegnaGraficoBarriera(ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal ibar As Integer, ByVal cd As CadDisegno, ByVal opz As OpzioniBarriera)
        Dim tit As String = String.Empty
        ' ibar must be a valid barrier index; the chart then shows that barrier's passages.
        Dim st As GeoCadutaMassi3D.DatiStatistica = Statistica(da.DatiBarriere.Barriera(ibar), opz.TipoGrafico, opz.CodiceLingua, tit)
        Frequenze(st, tit, cd, opz)
    End Sub

    Public Shared Sub DisegnaGraficoSezione(ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal isez As Integer, ByVal cd As CadDisegno, ByVal opz As OpzioniSezione)
        Dim tit As String = String.Empty
        Dim st As GeoCadutaMassi3D.DatiStatistica = Statistica(da.DatiSezioni.Sezione(isez), opz.TipoGrafico, opz.CodiceLingua, tit)
        Frequenze(st, tit, cd, opz)
    End Sub

    ''' <summary>Mappa in pianta del versante: triangoli per terreno, isoipse, punti di disgaggio, riquadro rett.</summary>
    Public Shared Sub DisegnaMappaVersante(ByVal dpr As GeoCadutaMassi3D.DatiProfilo, ByVal dte As List(Of GeoCadutaMassi3D.DatiTerreno), ByVal dpd As List(Of GeoCadutaMassi3D.DatiPuntoDisgaggio),
                                           ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal cd As CadDisegno, ByVal rett As G2dRett, ByVal opz As OpzioniProfilo)
        ' Indice holds three vertex indices per triangle, so triangle it uses the entries 3·it to
        ' 3·it+2.
        For it As Integer = 0 To dpr.NumeroTriangoli - 1
            Dim pg As New G2dPoligono({Pt(dpr.Vertice(dpr.Indice(3 * it))), Pt(dpr.Vertice(dpr.Indice(3 * it + 1))), Pt(dpr.Vertice(dpr.Indice(3 * it + 2)))})
            Dim col As Color = opz.ColoreNeutro
            Dim ite As Integer = dpr.Terreno(it)
            ' The terrain colour is used only for an index inside dte; a missing list or an
            ' out-of-range index leaves the neutral colour.
            If opz.UsaColoriTerreno AndAlso dte IsNot Nothing AndAlso ite >= 0 AndAlso ite < dte.Count Then col = Color.FromArgb(dte(ite).Colore)
            If opz.UsaColoriTerreno OrElse opz.DisegnaBordi Then cd.AggiungiPoligono(pg, "triangolo", If(opz.DisegnaBordi, opz.ColoreBordi, col))
        Next
        ' When DisegnaIsoipse is off the upper bound becomes -1 and the loop does not run.
        For i As Integer = 0 To If(opz.DisegnaIsoipse, dpr.NumeroIsoIpse, 0) - 1
            For j As Integer = 0 To dpr.IsoIpsa(i).NumeroLinee - 1
                Dim l As G3dPolilinea = dpr.IsoIpsa(i).Linea(j)
                cd.AggiungiPolilinea(New G2dPolilinea(Enumerable.Range(0, l.NumVertici).Select(Function(k) Pt(l.Vertice(k)))), "isoipsa", opz.ColoreIsoipse)
            Next
        Next
        If opz.DisegnaDisgaggio AndAlso dpd IsNot Nothing Then
            For Each pd As GeoCadutaMassi3D.DatiPuntoDisgaggio In dpd
                ' A linear source is drawn as its segment. Any other source is drawn as a circle
                ' whose radius is at least 0.5 % of the larger side of rett, so a zero radius
                ' stays visible; a 200×100 box, for example, gives a minimum radius of 1.
                If pd.Tipo = GeoCadutaMassi3D.TipoOrigine.Lineare Then
                    cd.AggiungiSegmento(Pt(pd.Punto0), Pt(pd.Punto1), "disgaggio", opz.ColoreDisgaggio)
                Else
                    cd.AggiungiCerchio(Pt(pd.Punto0), Math.Max(pd.Raggio, 0.005 * Math.Max(rett.Base, rett.Altezza)), "disgaggio", opz.ColoreDisgaggio)
                End If
            Next
        End If
        ' The frame of rett is drawn last and always in black.
        cd.AggiungiPoligono(New G2dPoligono({rett.PMin, New G2dPunto(rett.PMax.x, rett.PMin.y), rett.PMax, New G2dPunto(rett.PMin.x, rett.PMax.y)}), "riquadro", Color.Black)
    End Sub

    ''' <summary>Isolinee della grandezza scelta, colorate dal minimo al massimo livello.</summary>
    Public Shared Sub DisegnaMappaIsolinee(ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal cd As CadDisegno, ByVal rett As G2dRett, ByVal opz As OpzioniIsolinee)
        If da Is Nothing OrElse da.DatiTriangoli Is Nothing Then Return
        Dim liv As List(Of GeoCadutaMassi3D.DatiIsolinea) = Livelli(da.DatiTriangoli, opz.TipoGrafico)
        For i As Integer = 0 To liv.Count - 1
            ' Level i gets the fraction i/(n−1). Five levels, for example, get 0, 0.25, 0.5, 0.75
            ' and 1; a single level gets ColoreMax.
            Dim col As Color = Mescola(opz.ColoreMin, opz.ColoreMax, If(liv.Count > 1, i / (liv.Count - 1), 1.0))
            For j As Integer = 0 To liv(i).NumeroLinee - 1
                Dim l As G3dPolilinea = liv(i).Linea(j)
                cd.AggiungiPolilinea(New G2dPolilinea(Enumerable.Range(0, l.NumVertici).Select(Function(k) Pt(l.Vertice(k)))), "isolinea", col)
            Next
            ' The level value is written at the first vertex of the level's first line, in the
            ' same colour; levels with no lines get no label.
            If liv(i).NumeroLinee > 0 Then
                cd.AggiungiTesto(Pt(liv(i).Linea(0).Vertice(0)), String.Format("{0:G4}", liv(i).Livello), 0, Nothing, "livello", col)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Zone d'arresto in pianta: isolinee della percentuale di massi fermati (dal colore minimo al
    ''' massimo), punti d'arresto, punto medio di distacco e punto medio d'arresto.
    ''' </summary>
    Public Shared Sub DisegnaMappaZonazione(ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal cd As CadDisegno, ByVal opz As OpzioniZonazione)
        If da Is Nothing OrElse da.DatiTraiettorie Is Nothing Then Return
        If da.DatiTriangoli IsNot Nothing Then
            ' The deposit isolines are added before the points, so the points are drawn over them.
            DisegnaMappaIsolinee(da, cd, G2dRett.Nullo, New OpzioniIsolinee With {.TipoGrafico = ClasseIsolinea.ZonazioneDeposito, .ColoreMin = opz.ColoreMin, .ColoreMax = opz.ColoreMax})
        End If
        Dim pd As New List(Of G2dPunto), pa As New List(Of G2dPunto)
        For i As Integer = 0 To da.DatiTraiettorie.NumeroTraiettorie - 1
            Dim tr As GeoCadutaMassi3D.DatiTraiettoria = da.DatiTraiettorie.Traiettoria(i)
            ' Trajectories without events contribute nothing. The first event gives the detachment
            ' point, and the last event gives a stop point only when the trajectory ended at zero
            ' velocity or at a barrier.
            If tr.NumeroEventi = 0 Then Continue For
            pd.Add(Pt(tr.Evento(0).Punto))
            If tr.Arresto = GeoCadutaMassi3D.TipoArresto.VelocitaNulla OrElse tr.Arresto = GeoCadutaMassi3D.TipoArresto.Barriera Then pa.Add(Pt(tr.Evento(tr.NumeroEventi - 1).Punto))
        Next
        ' The marker radius is 0.5 % of the larger side of the bounding box of all the points,
        ' floored at 1e-9 so that coincident points still get a positive size. For example,
        ' spreads of 100 in x and 40 in y give r = 0.5, and the mean points use 1.5. With no
        ' points, r stays 0.
        Dim r As Double = 0.0
        If pd.Count + pa.Count > 0 Then
            Dim ps As List(Of G2dPunto) = pd.Concat(pa).ToList()
            r = 0.005 * Math.Max(1.0E-9, Math.Max(ps.Max(Function(p) p.x) - ps.Min(Function(p) p.x), ps.Max(Function(p) p.y) - ps.Min(Function(p) p.y)))
        End If
        If opz.DisegnaPuntiArresto Then
            For Each p As G2dPunto In pa
                cd.AggiungiCerchio(p, r, "arresto", opz.ColorePuntiArresto)
            Next
        End If
        If opz.DisegnaPuntoMedioDistacco AndAlso pd.Count > 0 Then
            cd.AggiungiCerchio(New G2dPunto(pd.Average(Function(p) p.x), pd.Average(Function(p) p.y)), 3 * r, "distacco medio", opz.ColorePuntoMedioDistacco)
        End If
        If opz.DisegnaPuntoMedioArresto AndAlso pa.Count > 0 Then
            cd.AggiungiCerchio(New G2dPunto(pa.Average(Function(p) p.x), pa.Average(Function(p) p.y)), 3 * r, "arresto medio", opz.ColorePuntoMedioArresto)
        End If
    End Sub

    ''' <summary>Isolinee dei risultati della classe data.</summary>
    Public Shared Function Livelli(ByVal dt As GeoCadutaMassi3D.DatiTriangoli, ByVal cl As ClasseIsolinea) As List(Of GeoCadutaMassi3D.DatiIsolinea)
        Dim n As Integer, f As Func(Of Integer, GeoCadutaMassi3D.DatiIsolinea)
        Select Case cl
            ' Each case picks the count and the accessor of one family of isolines, so the list is
            ' built by one Select.
            Case ClasseIsolinea.V : n = dt.NumeroIsoProfiloVtr : f = Function(i) dt.IsoProfiloVtr(i)
            Case ClasseIsolinea.H : n = dt.NumeroIsoProfiloHpr : f = Function(i) dt.IsoProfiloHpr(i)
            Case ClasseIsolinea.N : n = dt.NumeroIsoProfiloNumTr : f = Function(i) dt.IsoProfiloNumTr(i)
            Case ClasseIsolinea.F : n = dt.NumeroIsoProfiloNumFe : f = Function(i) dt.IsoProfiloNumFe(i)
            Case ClasseIsolinea.ZonazioneRotolamento : n = dt.NumeroIsoProfiloZlR : f = Function(i) dt.IsoProfiloZlR(i)
            Case ClasseIsolinea.ZonazioneDeposito : n = dt.NumeroIsoProfiloZlD : f = Function(i) dt.IsoProfiloZlD(i)
            Case ClasseIsolinea.Elevazione : n = 0 : f = Nothing
            ' E/CADEN_CMAX (0) and any value not listed above use the kinetic-energy isolines.
            Case Else : n = dt.NumeroIsoProfiloEcin : f = Function(i) dt.IsoProfiloEcin(i)
        End Select
        Return Enumerable.Range(0, n).Select(f).ToList()
    End Function

End Class
