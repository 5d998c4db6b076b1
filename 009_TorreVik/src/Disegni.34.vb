Partial Module Disegni
    ''' <summary>
    ''' Contorno del concio icon nel disegno in sezione: estremi di monte e di valle della
    ''' sezione superiore e di quella inferiore, alle loro quote.
    ''' </summary>
    Friend Function dis_contorno_concio_(ByVal icon As Integer) As G2dPunto()
        Dim zsup, zinf, xmsup, xvsup, xminf, xvinf As Double
        co3_estremi_z(icon, zsup, zinf)
        co3_estremi_x(icon, 0, 0, xmsup, xvsup)
        co3_estremi_x(icon, 1, 0, xminf, xvinf)
        Return New G2dPunto() {New G2dPunto(xmsup, zsup), New G2dPunto(xvsup, zsup),
                               New G2dPunto(xvinf, zinf), New G2dPunto(xminf, zinf)}
    End Function

    ''' <summary>
    ''' Vertice P0 di un contorno spostato verso l'interno del copriferro cprf: intersezione del
    ''' piano della sezione (P0, P1, P2) con le due facce laterali (P0, P1, P3) e (P0, P2, P3),
    ''' ciascuna traslata di cprf verso l'altro lato adiacente. Il risultato va in PI.
    ''' </summary>
    Friend Sub PuntoInterSpazioToltoCopriferri(ByVal P0() As Double, ByVal P1() As Double, ByVal P2() As Double,
                                               ByVal P3() As Double, ByVal PI() As Double, ByVal cprf As Double,
                                               ByVal sopra1 As Integer, ByVal sopra2 As Integer,
                                               ByVal pi0 As Integer, ByVal ritorno As Integer)
        Dim ns(2), na(2), nb(2) As Double
        VettoriSpazio_cond.ProdottoVettorialeDaPunti(P0, P1, P2, ns)
        VettoriSpazio_cond.ProdottoVettorialeDaPunti(P0, P1, P3, na)
        VettoriSpazio_cond.ProdottoVettorialeDaPunti(P0, P2, P3, nb)
        For Each n() As Double In {ns, na, nb}
            Dim m As Double = VettoriSpazio_cond.modulo_vettore_spazio_(n)
            If m < 0.000000001 Then
                VettoriSpazio_cond.Copia(P0, PI)
                Exit Sub
            End If
            VettoriSpazio_cond.VettorePerScalare(1 / m, n)
        Next
        ' Ogni faccia si sposta verso il vertice adiacente che non le appartiene.
        Dim da As Double = cprf, db As Double = cprf
        Dim d(2) As Double
        VettoriSpazio_cond.vettore_da_segmento(P0, P2, d)
        If VettoriSpazio_cond.ProdottoScalare_(na, d) < 0 Then da = -cprf
        VettoriSpazio_cond.vettore_da_segmento(P0, P1, d)
        If VettoriSpazio_cond.ProdottoScalare_(nb, d) < 0 Then db = -cprf
        ' Piani n . X = n . P0 + spostamento, risolti con la regola di Cramer.
        Dim r() As Double = {VettoriSpazio_cond.ProdottoScalare_(ns, P0),
                             VettoriSpazio_cond.ProdottoScalare_(na, P0) + da,
                             VettoriSpazio_cond.ProdottoScalare_(nb, P0) + db}
        Dim a(,) As Double = {{ns(0), ns(1), ns(2)}, {na(0), na(1), na(2)}, {nb(0), nb(1), nb(2)}}
        Dim det As Double = Det3(a)
        If Math.Abs(det) < 0.000000001 Then
            VettoriSpazio_cond.Copia(P0, PI)
            Exit Sub
        End If
        For k As Integer = 0 To 2
            Dim ak(,) As Double = CType(a.Clone(), Double(,))
            For j As Integer = 0 To 2
                ak(j, k) = r(j)
            Next
            PI(k) = Det3(ak) / det
        Next
    End Sub

    Private Function Det3(ByVal a(,) As Double) As Double
        Return a(0, 0) * (a(1, 1) * a(2, 2) - a(1, 2) * a(2, 1)) -
               a(0, 1) * (a(1, 0) * a(2, 2) - a(1, 2) * a(2, 0)) +
               a(0, 2) * (a(1, 0) * a(2, 1) - a(1, 1) * a(2, 0))
    End Function
End Module
