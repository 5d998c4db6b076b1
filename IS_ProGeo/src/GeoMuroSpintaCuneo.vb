''' <summary>
''' Spinta del terreno su un muro col metodo del cuneo di tentativo (Coulomb, Culmann): per la
''' quota z del paramento si cerca il piano per z che da' la spinta massima (attiva) o minima
''' (passiva), con strati a poligoni (c e tan fi medi lungo il piano), falda a quota fissa,
''' carichi sul terreno, sisma pseudostatico (Mononobe-Okabe) e attrito terreno-muro. La spinta
''' alle quote intermedie da' la sua distribuzione lungo il paramento. Asse y verso l'alto; il
''' terreno sta dalla parte del paramento indicata da TerrenoADestra.
''' </summary>
Public Class GeoMuroSpintaCuneo

    Public Enum TipoSpinta
        SpintaAttiva = 0
        SpintaPassiva = 1
    End Enum

#Region "Dati"

    Public Class DatiStrato
        Public Property Coe As Double
        Public Property Fi As Double
        Public Property Gd As Double
        Public Property Gt As Double
        Public Property PoligonoStrato As G2dPoligono
    End Class

    ''' <summary>Paramento del muro dall'alto al basso.</summary>
    Public Property ParamentoMuro As New G2dPolilinea
    ''' <summary>Vero se il terreno spingente sta a destra (x maggiori) del paramento.</summary>
    Public Property TerrenoADestra As Boolean = True
    ''' <summary>Angolo di attrito terreno-muro in gradi.</summary>
    Public Property AngoloAttritoMuro As Double
    Public Property FaldaAttiva As Boolean
    Public Property FaldaQuota As Double
    Public Property FaldaGw As Double = 0.000981
    Public Property SismaKh As Double
    ''' <summary>Coefficiente sismico verticale, positivo verso l'alto.</summary>
    Public Property SismaKv As Double
    ''' <summary>Numero di tratti del paramento in cui si calcola la distribuzione della spinta.</summary>
    Public Property NumeroStrisce As Integer = 10

    Private ReadOnly m_str As New List(Of DatiStrato)
    Private ReadOnly m_car As New List(Of G2dPunto())
    Private ReadOnly m_carv As New List(Of G2dVettore())

    Public Sub AggiungiStrato(ByVal s As DatiStrato)
        m_str.Add(s)
    End Sub

    ''' <summary>Carico distribuito da p0 (intensita' v0) a p1 (v1) per unita' di lunghezza orizzontale.</summary>
    Public Sub AggiungiCaricoDistribuito(ByVal p0 As G2dPunto, ByVal v0 As G2dVettore, ByVal p1 As G2dPunto, ByVal v1 As G2dVettore)
        m_car.Add(New G2dPunto() {p0, p1})
        m_carv.Add(New G2dVettore() {v0, v1})
    End Sub

#End Region

#Region "Risultati"

    Public Class DatiPoligonoCuneo
        Public Property Poligono As G2dPoligono
        Public Property Baricentro As G2dPunto
        Public Property Area As Double
    End Class

    Public Class DatiStrisciaCuneo
        Friend ReadOnly Poligoni As New List(Of DatiPoligonoCuneo)
        Public Property Vertici As G2dPoligono
        Public ReadOnly Property NumeroPoligoni As Integer
            Get
                Return Poligoni.Count
            End Get
        End Property
        Public ReadOnly Property Poligono(ByVal i As Integer) As DatiPoligonoCuneo
            Get
                Return Poligoni(i)
            End Get
        End Property
    End Class

    ''' <summary>Cuneo critico in strisce verticali (le mensole di fondazione non sono separate).</summary>
    Public Class DatiCuneo
        Friend ReadOnly Strisce As New List(Of DatiStrisciaCuneo)
        Friend ReadOnly Mensole As New List(Of DatiStrisciaCuneo)
        Public ReadOnly Property NumeroStrisce As Integer
            Get
                Return Strisce.Count
            End Get
        End Property
        Public ReadOnly Property Striscia(ByVal i As Integer) As DatiStrisciaCuneo
            Get
                Return Strisce(i)
            End Get
        End Property
        Public ReadOnly Property NumeroMensole As Integer
            Get
                Return Mensole.Count
            End Get
        End Property
        Public ReadOnly Property Mensola(ByVal i As Integer) As DatiStrisciaCuneo
            Get
                Return Mensole(i)
            End Get
        End Property
    End Class

    Public Class DatiForzePoligono
        Public Property PesoY As Double
        Public Property CarichiY As Double
        Public Property SismaX As Double
        Public Property SismaY As Double
    End Class

    Public Class DatiForzeStriscia
        Friend ReadOnly Poligoni As New List(Of DatiForzePoligono)
        Public ReadOnly Property Poligono(ByVal i As Integer) As DatiForzePoligono
            Get
                Return Poligoni(i)
            End Get
        End Property
        Public Property ForzaReazioneBase As G2dVettore
        Public Property ForzaCoesioneBase As G2dVettore
        Public Property ForzaFaldaBase As G2dVettore
        Public Property PuntoMedioBase As G2dPunto
        Public Property PuntoFaldaBase As G2dPunto
    End Class

    ''' <summary>Forze applicate al muro in una serie di punti.</summary>
    Public Class DatiForzeMuro
        Friend ReadOnly Punti As New List(Of G2dPunto)
        Friend ReadOnly Reazioni As New List(Of G2dVettore)
        Friend ReadOnly Aderenze As New List(Of G2dVettore)
        Public ReadOnly Property Numero As Integer
            Get
                Return Punti.Count
            End Get
        End Property
        Public ReadOnly Property Punto(ByVal i As Integer) As G2dPunto
            Get
                Return Punti(i)
            End Get
        End Property
        ''' <summary>Componente normale al paramento.</summary>
        Public ReadOnly Property Reazione(ByVal i As Integer) As G2dVettore
            Get
                Return Reazioni(i)
            End Get
        End Property
        ''' <summary>Componente d'attrito lungo il paramento.</summary>
        Public ReadOnly Property Aderenza(ByVal i As Integer) As G2dVettore
            Get
                Return Aderenze(i)
            End Get
        End Property
        ''' <summary>Forza totale nel punto i.</summary>
        Public ReadOnly Property Forza(ByVal i As Integer) As G2dVettore
            Get
                Return Reazioni(i) + Aderenze(i)
            End Get
        End Property
    End Class

    Public Class DatiForze
        Friend ReadOnly Strisce As New List(Of DatiForzeStriscia)
        Friend ReadOnly StrisceMensola As New List(Of DatiForzeStriscia)
        Public ReadOnly Property TerrenoNumeroStrisce As Integer
            Get
                Return Strisce.Count
            End Get
        End Property
        Public ReadOnly Property TerrenoStriscia(ByVal i As Integer) As DatiForzeStriscia
            Get
                Return Strisce(i)
            End Get
        End Property
        Public ReadOnly Property TerrenoMensola(ByVal i As Integer) As DatiForzeStriscia
            Get
                Return StrisceMensola(i)
            End Get
        End Property
        Public ReadOnly Property MuroSpinte As New DatiForzeMuro
        Public ReadOnly Property MuroMensole As New DatiForzeMuro
    End Class

    Public Class DatiForzeFalda
        Public ReadOnly Property MuroFalda As New DatiForzeMuro
    End Class

    Public Class DatiSuperficieScivolamento
        Public Property P0 As G2dPunto
        Public Property P1 As G2dPunto
        ''' <summary>Inclinazione del piano sull'orizzontale in gradi.</summary>
        Public Property Angolo As Double
    End Class

    Public Class DatiProfili
        Public Property ParamentoMuro As G2dPolilinea
        Public Property QuotaFalda As Double = Double.NaN
    End Class

    Public Class DatiSpinta
        Public Property Tipo As TipoSpinta
        ''' <summary>Spinta totale sul paramento fino alla quota di calcolo (forza sul muro).</summary>
        Public Property Spinta As G2dVettore
        Public Property Cuneo As DatiCuneo
        Public Property Forze As DatiForze
        Public Property ForzeFaldaLibera As DatiForzeFalda
        Public Property SuperficieScivolamento As DatiSuperficieScivolamento
        Public Property Profili As DatiProfili

        ''' <summary>
        ''' Somma delle forze di terreno e acqua sul muro applicate a distanza non maggiore di tol
        ''' da uno dei segmenti (tutte se segmenti e' Nothing).
        ''' </summary>
        Public Function ForzaRisultante(ByVal segmenti As G2dSegmento(), ByVal tol As Double) As G2dVettore
            Dim r As G2dVettore = G2dVettore.Zero
            For Each fm As DatiForzeMuro In {Forze.MuroSpinte, ForzeFaldaLibera.MuroFalda}
                For i As Integer = 0 To fm.Numero - 1
                    If segmenti Is Nothing OrElse SuSegmenti(fm.Punto(i), segmenti, tol) Then r = r + fm.Reazione(i) + fm.Aderenza(i)
                Next
            Next
            Return r
        End Function

        Private Shared Function SuSegmenti(ByVal p As G2dPunto, ByVal segmenti As G2dSegmento(), ByVal tol As Double) As Boolean
            For Each s As G2dSegmento In segmenti
                Dim v As New G2dVettore(s.P1, s.P2)
                Dim l2 As Double = v * v
                Dim t As Double = If(l2 > 0, Math.Max(0, Math.Min(1, (New G2dVettore(s.P1, p) * v) / l2)), 0)
                If G2d.DistanzaPuntoPunto(p, s.P1 + v * t) <= tol Then Return True
            Next
            Return False
        End Function
    End Class

#End Region

    ''' <summary>Punto del paramento alla quota z (Nothing se fuori).</summary>
    Private Function PuntoParamento(ByVal z As Double, ByRef p As G2dPunto) As Boolean
        For i As Integer = 0 To ParamentoMuro.NumVertici - 2
            Dim a As G2dPunto = ParamentoMuro.Vertice(i), b As G2dPunto = ParamentoMuro.Vertice(i + 1)
            If (z <= a.y AndAlso z >= b.y) OrElse (z >= a.y AndAlso z <= b.y) Then
                Dim t As Double = If(Math.Abs(b.y - a.y) < 1.0E-12, 0, (z - a.y) / (b.y - a.y))
                p = New G2dPunto(a.x + t * (b.x - a.x), z)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>Esito di un cuneo: spinta (modulo) e sue parti.</summary>
    Private Class Cuneo
        Public P As Double
        Public Theta As Double
        Public Pz, Pfin As G2dPunto
        Public W, Q, Sx, Sy, C, U, Uw As Double
        Public Dir As G2dVettore
        Public Parti As New List(Of Tuple(Of List(Of G2dPunto), DatiStrato, Double, G2dPunto))
    End Class

    ''' <summary>Cuneo per z con piano inclinato theta (radianti); Nothing se il piano non incontra terreno.</summary>
    Private Function ProvaCuneo(ByVal pz As G2dPunto, ByVal ptop As G2dPunto, ByVal theta As Double, ByVal tipo As TipoSpinta) As Cuneo
        Dim sx As Double = If(TerrenoADestra, 1, -1)
        Dim t As New G2dVettore(sx * Math.Cos(theta), Math.Sin(theta))
        ' normale verso il cuneo (sopra il piano)
        Dim nx As Double = -t.v * sx, ny As Double = t.u * sx
        If ny < 0 Then nx = -nx : ny = -ny
        ' lato terreno della retta pz-ptop del paramento
        Dim wx As Double = ptop.y - pz.y, wy As Double = -(ptop.x - pz.x)
        If wx * sx < 0 Then wx = -wx : wy = -wy
        Dim cu As New Cuneo With {.Theta = theta, .Pz = pz}
        Dim sC As Double = 0, sTan As Double = 0, sL As Double = 0, lmax As Double = 0
        For Each st As DatiStrato In m_str
            Dim pts As List(Of G2dPunto) = Punti(st.PoligonoStrato)
            pts = TagliaSemipiano(pts, pz, nx, ny)
            pts = TagliaSemipiano(pts, pz, wx, wy)
            If pts.Count < 3 Then Continue For
            Dim bar As G2dPunto
            Dim a As Double = AreaBaricentro(pts, bar)
            If a <= 0 Then Continue For
            ' parte sotto falda
            Dim w As Double = a * st.Gd
            If FaldaAttiva Then
                Dim sotto As List(Of G2dPunto) = TagliaSemipiano(pts, New G2dPunto(0, FaldaQuota), 0, -1)
                Dim bs As G2dPunto
                If sotto.Count >= 3 Then w += AreaBaricentro(sotto, bs) * (st.Gt - st.Gd)
            End If
            cu.W += w
            cu.Parti.Add(Tuple.Create(pts, st, w, bar))
            ' tratto del piano nello strato: punti del poligono tagliato che stanno sul piano
            Dim l0 As Double = Double.MaxValue, l1 As Double = Double.MinValue
            For Each p As G2dPunto In pts
                Dim dn As Double = (p.x - pz.x) * nx + (p.y - pz.y) * ny
                If Math.Abs(dn) < 0.000001 * (1 + Math.Abs(p.x) + Math.Abs(p.y)) Then
                    Dim s As Double = (p.x - pz.x) * t.u + (p.y - pz.y) * t.v
                    l0 = Math.Min(l0, s) : l1 = Math.Max(l1, s)
                End If
            Next
            If l1 > l0 Then
                sL += l1 - l0
                sC += st.Coe * (l1 - l0)
                sTan += Math.Tan(st.Fi * Math.PI / 180) * (l1 - l0)
                lmax = Math.Max(lmax, l1)
            End If
        Next
        If cu.W <= 0 OrElse sL <= 0 Then Return Nothing
        cu.Pfin = pz + t * lmax
        ' carichi sulla parte di terreno del cuneo
        Dim xLo As Double = Math.Min(pz.x, cu.Pfin.x), xHi As Double = Math.Max(pz.x, cu.Pfin.x)
        For k As Integer = 0 To m_car.Count - 1
            Dim x0 As Double = m_car(k)(0).x, x1 As Double = m_car(k)(1).x
            If Math.Abs(x1 - x0) < 1.0E-12 Then Continue For
            Dim a0 As Double = Math.Max(xLo, Math.Min(x0, x1)), a1 As Double = Math.Min(xHi, Math.Max(x0, x1))
            If a1 <= a0 Then Continue For
            Dim va As G2dVettore = m_carv(k)(0) + (m_carv(k)(1) - m_carv(k)(0)) * ((a0 - x0) / (x1 - x0))
            Dim vb As G2dVettore = m_carv(k)(0) + (m_carv(k)(1) - m_carv(k)(0)) * ((a1 - x0) / (x1 - x0))
            cu.Q += -0.5 * (va.v + vb.v) * (a1 - a0)
        Next
        ' forze note sul cuneo
        Dim tanFi As Double = sTan / sL
        Dim fi As Double = Math.Atan(tanFi)
        cu.C = sC
        Dim fx As Double = 0, fy As Double = -(cu.W + cu.Q) * (1 - SismaKv)
        ' sisma verso il muro per la spinta attiva, verso il terreno per la passiva
        Dim kdir As Double = If(tipo = TipoSpinta.SpintaAttiva, -sx, sx)
        cu.Sx = kdir * SismaKh * (cu.W + cu.Q)
        cu.Sy = SismaKv * (cu.W + cu.Q)
        fx += cu.Sx
        ' acqua sul piano e sul paramento
        If FaldaAttiva AndAlso FaldaQuota > pz.y Then
            Dim hwPiano As Double = Math.Min(FaldaQuota - pz.y, lmax * t.v)
            Dim lw As Double = If(t.v > 0, hwPiano / t.v, 0)
            cu.U = FaldaGw * (FaldaQuota - pz.y) * lw - 0.5 * FaldaGw * hwPiano * lw
            cu.Uw = 0.5 * FaldaGw * (FaldaQuota - pz.y) ^ 2
            fx += cu.U * nx + cu.Uw * sx
            fy += cu.U * ny
        End If
        ' coesione lungo il piano, reazione inclinata di fi, spinta inclinata di delta
        Dim sgn As Double = If(tipo = TipoSpinta.SpintaAttiva, 1, -1)
        fx += sgn * cu.C * t.u : fy += sgn * cu.C * t.v
        Dim rx As Double = nx * Math.Cos(fi) + sgn * t.u * Math.Sin(fi)
        Dim ry As Double = ny * Math.Cos(fi) + sgn * t.v * Math.Sin(fi)
        Dim dl As Double = AngoloAttritoMuro * Math.PI / 180
        Dim px As Double = sx * Math.Cos(dl), py As Double = sgn * Math.Sin(dl)
        ' R r + P p = -F
        Dim det As Double = rx * py - ry * px
        If Math.Abs(det) < 1.0E-12 Then Return Nothing
        Dim p0 As Double = (rx * -fy - ry * -fx) / det
        Dim r0 As Double = (-fx * py - -fy * px) / det
        If r0 < 0 Then Return Nothing
        cu.P = p0
        cu.Dir = New G2dVettore(-px, -py)
        Return cu
    End Function

    ''' <summary>Cuneo critico per la quota z del paramento.</summary>
    Private Function CuneoCritico(ByVal z As Double, ByVal tipo As TipoSpinta, ByVal angoloPiano As Double) As Cuneo
        Dim pz As G2dPunto
        If Not PuntoParamento(z, pz) Then Return Nothing
        Dim ptop As G2dPunto = ParamentoMuro.Vertice(0)
        ' sotto l'ultimo tratto piatto del paramento (la mensola di fondazione) il cuneo ha per
        ' parete la verticale per il punto
        For i As Integer = ParamentoMuro.NumVertici - 2 To 0 Step -1
            Dim a As G2dPunto = ParamentoMuro.Vertice(i), b As G2dPunto = ParamentoMuro.Vertice(i + 1)
            If Math.Abs(b.y - a.y) >= Math.Abs(b.x - a.x) Then Continue For
            If z < Math.Min(a.y, b.y) Then ptop = New G2dPunto(pz.x, ptop.y)
            Exit For
        Next
        If angoloPiano > 0 Then Return ProvaCuneo(pz, ptop, angoloPiano * Math.PI / 180, tipo)
        Dim best As Cuneo = Nothing
        For k As Integer = 1 To 178
            Dim c As Cuneo = ProvaCuneo(pz, ptop, k * 0.5 * Math.PI / 180, tipo)
            If c Is Nothing Then Continue For
            If best Is Nothing OrElse (tipo = TipoSpinta.SpintaAttiva AndAlso c.P > best.P) OrElse
               (tipo = TipoSpinta.SpintaPassiva AndAlso c.P < best.P) Then best = c
        Next
        If best Is Nothing Then Return Nothing
        ' affinamento attorno al migliore
        Dim th As Double = best.Theta, h As Double = 0.25 * Math.PI / 180
        For it As Integer = 1 To 30
            For Each tt As Double In {th - h, th + h}
                Dim c As Cuneo = ProvaCuneo(pz, ptop, tt, tipo)
                If c IsNot Nothing AndAlso ((tipo = TipoSpinta.SpintaAttiva AndAlso c.P > best.P) OrElse
                   (tipo = TipoSpinta.SpintaPassiva AndAlso c.P < best.P)) Then best = c
            Next
            th = best.Theta
            h *= 0.5
        Next
        Return best
    End Function

    ''' <summary>
    ''' Spinta sul paramento dalla sommita' fino alla quota z. angoloPiano > 0 fissa l'inclinazione
    ''' (gradi) del piano di scivolamento; 0 la cerca. Nothing se alla quota z non c'e' cuneo.
    ''' </summary>
    Public Function CalcolaSpinta(ByVal z As Double, ByVal tipo As TipoSpinta, ByVal angoloPiano As Double) As DatiSpinta
        If ParamentoMuro Is Nothing OrElse ParamentoMuro.NumVertici < 2 OrElse m_str.Count = 0 Then Return Nothing
        Dim cr As Cuneo = CuneoCritico(z, tipo, angoloPiano)
        If cr Is Nothing Then Return Nothing
        Dim ds As New DatiSpinta With {.Tipo = tipo, .Forze = New DatiForze, .ForzeFaldaLibera = New DatiForzeFalda,
                                       .Cuneo = New DatiCuneo}
        ds.Spinta = cr.Dir * cr.P
        ds.SuperficieScivolamento = New DatiSuperficieScivolamento With {.P0 = cr.Pz, .P1 = cr.Pfin, .Angolo = cr.Theta * 180 / Math.PI}
        ds.Profili = New DatiProfili With {.ParamentoMuro = ParamentoMuro.Clone(), .QuotaFalda = If(FaldaAttiva, FaldaQuota, Double.NaN)}
        ' distribuzione lungo il paramento: differenze delle spinte alle quote intermedie
        Dim ztop As Double = ParamentoMuro.Vertice(0).y
        Dim n As Integer = Math.Max(1, NumeroStrisce)
        Dim pPrec As Double = 0, uPrec As Double = 0
        Dim dl As Double = AngoloAttritoMuro * Math.PI / 180
        For i As Integer = 1 To n
            Dim zi As Double = ztop - (ztop - z) * i / n
            Dim c As Cuneo = If(i = n, cr, CuneoCritico(zi, tipo, angoloPiano))
            Dim pc As Double = If(c Is Nothing, pPrec, Math.Max(0, c.P))
            Dim uc As Double = If(c Is Nothing, uPrec, c.Uw)
            Dim zm As Double = 0.5 * (zi + ztop - (ztop - z) * (i - 1) / n)
            Dim pm As G2dPunto
            PuntoParamento(zm, pm)
            Dim dp As Double = pc - pPrec
            Dim dirN As New G2dVettore(If(TerrenoADestra, -1, 1), 0)
            ds.Forze.MuroSpinte.Punti.Add(pm)
            ds.Forze.MuroSpinte.Reazioni.Add(dirN * (dp * Math.Cos(dl)))
            ds.Forze.MuroSpinte.Aderenze.Add(New G2dVettore(0, If(tipo = TipoSpinta.SpintaAttiva, -1, 1) * dp * Math.Sin(dl)))
            If uc - uPrec <> 0 Then
                ds.ForzeFaldaLibera.MuroFalda.Punti.Add(pm)
                ds.ForzeFaldaLibera.MuroFalda.Reazioni.Add(dirN * (uc - uPrec))
                ds.ForzeFaldaLibera.MuroFalda.Aderenze.Add(G2dVettore.Zero)
            End If
            pPrec = pc : uPrec = uc
        Next
        ' cuneo critico in strisce verticali
        Dim xa As Double = Math.Min(cr.Pz.x, cr.Pfin.x), xb As Double = Math.Max(cr.Pz.x, cr.Pfin.x)
        Dim ns As Integer = Math.Max(1, NumeroStrisce)
        For i As Integer = 0 To ns - 1
            Dim x1 As Double = xa + (xb - xa) * i / ns, x2 As Double = xa + (xb - xa) * (i + 1) / ns
            Dim sc As New DatiStrisciaCuneo
            Dim sf As New DatiForzeStriscia
            Dim contorno As New List(Of G2dPunto)
            For Each pr As Tuple(Of List(Of G2dPunto), DatiStrato, Double, G2dPunto) In cr.Parti
                Dim pts As List(Of G2dPunto) = TagliaSemipiano(pr.Item1, New G2dPunto(x1, 0), 1, 0)
                pts = TagliaSemipiano(pts, New G2dPunto(x2, 0), -1, 0)
                If pts.Count < 3 Then Continue For
                Dim bar As G2dPunto
                Dim a As Double = AreaBaricentro(pts, bar)
                If a <= 0 Then Continue For
                Dim w As Double = pr.Item3 * a / Math.Max(AreaBaricentro(pr.Item1, bar), 1.0E-12)
                AreaBaricentro(pts, bar)
                sc.Poligoni.Add(New DatiPoligonoCuneo With {.Poligono = New G2dPoligono(pts), .Baricentro = bar, .Area = a})
                sf.Poligoni.Add(New DatiForzePoligono With {.PesoY = -w, .SismaX = cr.Sx * w / cr.W, .SismaY = cr.Sy * w / cr.W,
                                                            .CarichiY = -cr.Q * (x2 - x1) / Math.Max(xb - xa, 1.0E-12) * w / Math.Max(w, 1.0E-12)})
                contorno.AddRange(pts)
            Next
            If sc.Poligoni.Count = 0 Then Continue For
            ' contorno della striscia: rettangolo fra le quote estreme dei suoi poligoni
            Dim ymin As Double = Double.MaxValue, ymax As Double = Double.MinValue
            For Each p As G2dPunto In contorno
                ymin = Math.Min(ymin, p.y) : ymax = Math.Max(ymax, p.y)
            Next
            Dim tg As Double = (cr.Pfin.y - cr.Pz.y) / If(cr.Pfin.x = cr.Pz.x, 1.0E-12, cr.Pfin.x - cr.Pz.x)
            Dim b1 As New G2dPunto(x1, cr.Pz.y + (x1 - cr.Pz.x) * tg), b2 As New G2dPunto(x2, cr.Pz.y + (x2 - cr.Pz.x) * tg)
            sc.Vertici = New G2dPoligono({b1, b2, New G2dPunto(x2, ymax), New G2dPunto(x1, ymax)})
            sf.PuntoMedioBase = G2d.PuntoMedio(b1, b2)
            sf.PuntoFaldaBase = sf.PuntoMedioBase
            Dim lb As Double = G2d.DistanzaPuntoPunto(b1, b2)
            Dim lt As Double = G2d.DistanzaPuntoPunto(cr.Pz, cr.Pfin)
            Dim tv As G2dVettore = New G2dVettore(cr.Pz, cr.Pfin).Versore()
            sf.ForzaCoesioneBase = tv * (If(tipo = TipoSpinta.SpintaAttiva, 1, -1) * cr.C * lb / Math.Max(lt, 1.0E-12))
            sf.ForzaFaldaBase = tv.Ruotato90a() * (cr.U * lb / Math.Max(lt, 1.0E-12))
            Dim pesoStr As Double = 0
            For Each fp As DatiForzePoligono In sf.Poligoni
                pesoStr += -fp.PesoY - fp.CarichiY
            Next
            ' reazione della base: equilibra la quota di peso della striscia al netto di coesione e acqua
            sf.ForzaReazioneBase = New G2dVettore(0, pesoStr) - sf.ForzaCoesioneBase - sf.ForzaFaldaBase
            ds.Cuneo.Strisce.Add(sc)
            ds.Forze.Strisce.Add(sf)
        Next
        Return ds
    End Function

End Class
