''' <summary>
''' Geometria di servizio dei calcoli a strisce e a cunei: taglio di poligoni con semipiani,
''' area e baricentro, quota superiore di un insieme di poligoni.
''' </summary>
Friend Module GeoGeometria

    ''' <summary>Parte del poligono pts dove (q - p)·(nx, ny) >= 0 (Sutherland-Hodgman).</summary>
    Friend Function TagliaSemipiano(ByVal pts As List(Of G2dPunto), ByVal p As G2dPunto, ByVal nx As Double, ByVal ny As Double) As List(Of G2dPunto)
        Dim r As New List(Of G2dPunto)
        Dim n As Integer = pts.Count
        If n = 0 Then Return r
        For i As Integer = 0 To n - 1
            Dim a As G2dPunto = pts(i)
            Dim b As G2dPunto = pts((i + 1) Mod n)
            Dim da As Double = (a.x - p.x) * nx + (a.y - p.y) * ny
            Dim db As Double = (b.x - p.x) * nx + (b.y - p.y) * ny
            If da >= 0 Then r.Add(a)
            If (da >= 0) <> (db >= 0) Then
                Dim t As Double = da / (da - db)
                r.Add(New G2dPunto(a.x + t * (b.x - a.x), a.y + t * (b.y - a.y)))
            End If
        Next
        Return r
    End Function

    ''' <summary>Area (assoluta) e baricentro del poligono pts.</summary>
    Friend Function AreaBaricentro(ByVal pts As List(Of G2dPunto), ByRef bar As G2dPunto) As Double
        Dim a2 As Double = 0, sx As Double = 0, sy As Double = 0
        Dim n As Integer = pts.Count
        For i As Integer = 0 To n - 1
            Dim p As G2dPunto = pts(i), q As G2dPunto = pts((i + 1) Mod n)
            Dim cr As Double = p.x * q.y - q.x * p.y
            a2 += cr
            sx += (p.x + q.x) * cr
            sy += (p.y + q.y) * cr
        Next
        If Math.Abs(a2) < 1.0E-12 Then
            bar = If(n > 0, pts(0), New G2dPunto(0, 0))
            Return 0
        End If
        bar = New G2dPunto(sx / (3 * a2), sy / (3 * a2))
        Return Math.Abs(a2) / 2
    End Function

    Friend Function Punti(ByVal pol As G2dPolilinea) As List(Of G2dPunto)
        Dim l As New List(Of G2dPunto)
        For i As Integer = 0 To pol.NumVertici - 1
            l.Add(pol.Vertice(i))
        Next
        Return l
    End Function

    ''' <summary>Quota massima in cui la verticale di ascissa x taglia i lati del poligono; NaN se non lo taglia.</summary>
    Friend Function QuotaSuperiore(ByVal pol As G2dPolilinea, ByVal x As Double) As Double
        Dim ym As Double = Double.NaN
        Dim n As Integer = pol.NumVertici
        For i As Integer = 0 To n - 1
            Dim a As G2dPunto = pol.Vertice(i), b As G2dPunto = pol.Vertice((i + 1) Mod n)
            If (a.x <= x AndAlso x <= b.x) OrElse (b.x <= x AndAlso x <= a.x) Then
                Dim y As Double
                If Math.Abs(b.x - a.x) < 1.0E-12 Then
                    y = Math.Max(a.y, b.y)
                Else
                    y = a.y + (x - a.x) / (b.x - a.x) * (b.y - a.y)
                End If
                If Double.IsNaN(ym) OrElse y > ym Then ym = y
            End If
        Next
        Return ym
    End Function

    ''' <summary>Intersezioni del segmento p0-p1 con la circonferenza (c, r): parametri t in [0, 1].</summary>
    Friend Function IntersezioniSegmentoCerchio(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto, ByVal c As G2dPunto, ByVal r As Double) As List(Of Double)
        Dim l As New List(Of Double)
        Dim dx As Double = p1.x - p0.x, dy As Double = p1.y - p0.y
        Dim fx As Double = p0.x - c.x, fy As Double = p0.y - c.y
        Dim a As Double = dx * dx + dy * dy
        If a < 1.0E-24 Then Return l
        Dim b As Double = 2 * (fx * dx + fy * dy)
        Dim cc As Double = fx * fx + fy * fy - r * r
        Dim disc As Double = b * b - 4 * a * cc
        If disc < 0 Then Return l
        Dim sq As Double = Math.Sqrt(disc)
        For Each t As Double In {(-b - sq) / (2 * a), (-b + sq) / (2 * a)}
            If t >= 0 AndAlso t <= 1 Then l.Add(t)
        Next
        Return l
    End Function

End Module
