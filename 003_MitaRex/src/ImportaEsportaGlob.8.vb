Option Compare Text

Imports System.Globalization
Imports MideVan

#Region "importatori e esportatori input iteratori"

''' <summary>
''' Legge un modello digitale del terreno in formato ESRI ASCII grid (intestazione ncols, nrows,
''' xllcorner o xllcenter, yllcorner o yllcenter, cellsize, NODATA_value facoltativo, poi le quote per
''' righe da nord a sud) e ne fa la maglia del versante: due triangoli per cella con i quattro vertici
''' validi. Le coordinate del modello sono in cm dall'origine della griglia (gr2_asc_xlco, gr2_asc_ylco).
''' </summary>
Friend NotInheritable Class DatiCtmAsc

    Private m_db As DBGeoMassi

    Friend Sub New(ByVal db As DBGeoMassi)
        m_db = db
    End Sub

    ''' <summary>Falso se il file non e' nel formato o supera le dimensioni del modello; il progetto resta allora com'era.</summary>
    Friend Function ApriFileAsc(ByVal nf As String) As Boolean
        Dim tok As New List(Of String)
        For Each riga In IO.File.ReadAllLines(nf)
            tok.AddRange(riga.Split(New Char() {" "c, ControlChars.Tab, ";"c}, StringSplitOptions.RemoveEmptyEntries))
        Next
        Dim ncols As Integer = -1, nrows As Integer = -1
        Dim xll As Double = 0, yll As Double = 0, cs As Double = 0, nodata As Double = -9999
        Dim haNodata As Boolean = False
        Dim k As Integer = 0
        Do While k + 1 < tok.Count AndAlso Not Char.IsDigit(tok(k)(0)) AndAlso tok(k)(0) <> "-"c AndAlso tok(k)(0) <> "."c
            Dim v As Double
            If Not Double.TryParse(tok(k + 1), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then Return False
            Select Case tok(k).ToLowerInvariant
                Case "ncols" : ncols = CInt(v)
                Case "nrows" : nrows = CInt(v)
                Case "xllcorner", "xllcenter" : xll = v
                Case "yllcorner", "yllcenter" : yll = v
                Case "cellsize" : cs = v
                Case "nodata_value" : nodata = v : haNodata = True
                Case Else : Return False
            End Select
            k += 2
        Loop
        If ncols < 2 OrElse nrows < 2 OrElse cs <= 0 Then Return False
        If tok.Count - k < ncols * nrows Then Return False
        If ncols * nrows > Module1Glob.VE1001 Then Return False

        Dim z(ncols * nrows - 1) As Double
        Dim valido(ncols * nrows - 1) As Boolean
        For r = 0 To nrows - 1
            For c = 0 To ncols - 1
                Dim v As Double
                If Not Double.TryParse(tok(k), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then Return False
                ' la prima riga del file e' la piu' a nord: nella griglia la riga 0 e' quella a sud
                Dim ig As Integer = (nrows - 1 - r) * ncols + c
                z(ig) = v
                valido(ig) = Not (haNodata AndAlso v = nodata)
                k += 1
            Next
        Next

        If Not CaricaGriglia(m_db, ncols, nrows, cs, cs, z, valido) Then Return False
        m_db.gr2_orda = OrigineDati.DaASC
        m_db.gr2_asc_xlco = xll
        m_db.gr2_asc_ylco = yll
        Return True
    End Function

    ''' <summary>
    ''' Scrive nel progetto la maglia di una griglia regolare di nc x nr nodi (indice riga * nc +
    ''' colonna, riga 0 a sud), passi dx e dy in m, quote z in m; i nodi non validi restano fuori.
    ''' </summary>
    Friend Shared Function CaricaGriglia(ByVal db As DBGeoMassi, ByVal nc As Integer, ByVal nr As Integer, ByVal dx As Double, ByVal dy As Double,
                                         ByVal z() As Double, ByVal valido() As Boolean) As Boolean
        Dim iver(nc * nr - 1) As Integer
        Dim nv As Integer = 0
        For i = 0 To nc * nr - 1
            iver(i) = If(valido(i), nv, -1)
            If valido(i) Then nv += 1
        Next
        Dim ntri As Integer = 0
        For r = 0 To nr - 2
            For c = 0 To nc - 2
                If valido(r * nc + c) AndAlso valido(r * nc + c + 1) AndAlso valido((r + 1) * nc + c) AndAlso valido((r + 1) * nc + c + 1) Then ntri += 2
            Next
        Next
        If ntri = 0 OrElse nv > Module1Glob.VE1001 OrElse 3 * ntri > Module1Glob.VE1002 OrElse ntri > Module1Glob.VE1003 Then Return False

        db.ve2_nro = nv
        For r = 0 To nr - 1
            For c = 0 To nc - 1
                Dim ig As Integer = r * nc + c
                If iver(ig) >= 0 Then
                    db.ve2_x(iver(ig)) = c * dx * 100.0
                    db.ve2_y(iver(ig)) = r * dy * 100.0
                    db.ve2_z(iver(ig)) = z(ig) * 100.0
                End If
            Next
        Next
        ' due triangoli per cella sulla diagonale g0-g2, in senso antiorario visti dall'alto come
        ' quelli del versante di esempio
        Dim n As Integer = 0
        For r = 0 To nr - 2
            For c = 0 To nc - 2
                Dim g0 As Integer = iver(r * nc + c), g1 As Integer = iver(r * nc + c + 1)
                Dim g2 As Integer = iver((r + 1) * nc + c + 1), g3 As Integer = iver((r + 1) * nc + c)
                If g0 >= 0 AndAlso g1 >= 0 AndAlso g2 >= 0 AndAlso g3 >= 0 Then
                    db.ve2_ind(n) = g0 : db.ve2_ind(n + 1) = g1 : db.ve2_ind(n + 2) = g2
                    db.ve2_ind(n + 3) = g0 : db.ve2_ind(n + 4) = g2 : db.ve2_ind(n + 5) = g3
                    n += 6
                End If
            Next
        Next
        db.ve2_nind = n
        For i = 0 To ntri - 1
            db.ve2_iter(i) = 0
            db.ve2_ifor(i) = 0
        Next
        db.ve2_adi = 1
        Return True
    End Function

End Class

''' <summary>
''' Legge una nuvola di punti x y z (uno per riga, separati da spazi, tabulazioni, virgole o punti e
''' virgola; le righe che non sono tre numeri restano fuori) disposti su una griglia regolare e ne fa
''' la maglia del versante. L'origine della griglia va in gr2_xyz_xmin, gr2_xyz_ymin.
''' </summary>
Friend NotInheritable Class DatiXyzAsc

    Private m_db As DBGeoMassi

    Friend Sub New(ByVal db As DBGeoMassi)
        m_db = db
    End Sub

    Friend Function ApriFileXyz(ByVal nf As String) As Boolean
        Dim px As New List(Of Double), py As New List(Of Double), pz As New List(Of Double)
        For Each riga In IO.File.ReadAllLines(nf)
            Dim t = riga.Split(New Char() {" "c, ControlChars.Tab, ","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim x, y, q As Double
            If t.Length >= 3 AndAlso Double.TryParse(t(0), NumberStyles.Float, CultureInfo.InvariantCulture, x) AndAlso
               Double.TryParse(t(1), NumberStyles.Float, CultureInfo.InvariantCulture, y) AndAlso
               Double.TryParse(t(2), NumberStyles.Float, CultureInfo.InvariantCulture, q) Then
                px.Add(x) : py.Add(y) : pz.Add(q)
            End If
        Next
        If px.Count < 4 OrElse px.Count > Module1Glob.VE1001 Then Return False

        Dim xs As List(Of Double) = ValoriDistinti(px)
        Dim ys As List(Of Double) = ValoriDistinti(py)
        If xs.Count < 2 OrElse ys.Count < 2 Then Return False
        Dim dx As Double = (xs(xs.Count - 1) - xs(0)) / (xs.Count - 1)
        Dim dy As Double = (ys(ys.Count - 1) - ys(0)) / (ys.Count - 1)
        Dim nc As Integer = xs.Count, nr As Integer = ys.Count
        If nc * nr > 4 * Module1Glob.VE1001 Then Return False

        Dim z(nc * nr - 1) As Double
        Dim valido(nc * nr - 1) As Boolean
        For i = 0 To px.Count - 1
            Dim c As Integer = CInt(Math.Round((px(i) - xs(0)) / dx))
            Dim r As Integer = CInt(Math.Round((py(i) - ys(0)) / dy))
            ' un punto fuori dai nodi della griglia vuol dire che i punti non sono su una griglia regolare
            If Math.Abs(xs(0) + c * dx - px(i)) > dx * 0.01 OrElse Math.Abs(ys(0) + r * dy - py(i)) > dy * 0.01 Then Return False
            z(r * nc + c) = pz(i)
            valido(r * nc + c) = True
        Next

        If Not DatiCtmAsc.CaricaGriglia(m_db, nc, nr, dx, dy, z, valido) Then Return False
        m_db.gr2_orda = OrigineDati.DaXYZ
        m_db.gr2_xyz_xmin = xs(0)
        m_db.gr2_xyz_ymin = ys(0)
        Return True
    End Function

    ''' <summary>Valori ordinati, contando uguali quelli piu' vicini di un millesimo del passo minimo.</summary>
    Private Shared Function ValoriDistinti(ByVal v As List(Of Double)) As List(Of Double)
        Dim s As New List(Of Double)(v)
        s.Sort()
        Dim d As New List(Of Double)
        Dim span As Double = s(s.Count - 1) - s(0)
        Dim tol As Double = Math.Max(span * 0.000001, 0.000000001)
        For Each x In s
            If d.Count = 0 OrElse x - d(d.Count - 1) > tol Then d.Add(x)
        Next
        Return d
    End Function

End Class

#End Region

Friend Class PrxEliminaTriangoliPoligono

    Private m_db As DBGeoMassi
    Private m_pol As G2dPoligono
    Private m_trint As Boolean
    Private m_tass As TipoSelezioneTriangolo

    Friend Sub New(ByVal db As DBGeoMassi, ByVal pol As G2dPoligono, ByVal trint As Boolean, ByVal tass As TipoSelezioneTriangolo)
        m_db = db
        m_pol = pol
        m_trint = trint
        m_tass = tass
    End Sub

    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        m_db.db3_elimina_triangoli_per_poligono(m_pol, m_trint, m_tass, ies)
    End Sub
End Class

Friend Class PrxEliminaVerticiPerZmin

    Private m_db As DBGeoMassi
    Private m_z As Double

    Friend Sub New(ByVal db As DBGeoMassi, ByVal z As Double)
        m_db = db
        m_z = z
    End Sub

    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        m_db.db3_elimina_triangoli_per_zinf(m_z, ies)
    End Sub
End Class
