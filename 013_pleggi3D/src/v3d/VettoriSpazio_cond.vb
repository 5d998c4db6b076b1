Imports p_leggi3D.VarBan

Namespace v3d
''' <summary>
''' Vector helpers on Double arrays of at least three elements. Arrays pass by reference even when
''' declared ByVal, so every routine here writes its result into the array it is given.
''' </summary>
Friend Module VettoriSpazio_cond
    ''' <summary>
    ''' Absolute tolerances in model units. M3VERA is a ratio between two lengths, so it does not
    ''' depend on the units.
    ''' </summary>
    Private Const NULLOLOC_generico As Double = 0.0000001
    Private Const NULLOLOC_area As Double = 0.0001
    Private Const NULLOLOC_geometria As Double = 0.0000001
    Private Const NULLOLOC_angolo As Double = 0.0000001
    Private Const M3VERA As Double = 0.0001

    ''' <summary>
    ''' The axis is copied before being normalised, so the caller's vettore keeps its length.
    ''' </summary>
    Public Sub ruota_vettore_attorno_vettore(ByVal v() As Double, ByVal vettore() As Double, ByVal angolo As Double)
        Dim Vprov(2) As Double
        Copia(vettore, Vprov)
        VersoreDaVettore(Vprov)
        ruota_vettore_attorno_versore(v, Vprov, angolo)
    End Sub
    ''' <summary>
    ''' Rotates v in place by angolo radians about the unit axis versore, by the right-hand rule.
    ''' Example: (1,0,0) turned by PI/2 about (0,0,1) becomes (0,1,0). The matrix assumes versore
    ''' has length 1.
    ''' </summary>
    Public Sub ruota_vettore_attorno_versore(ByVal v() As Double, ByVal versore() As Double, ByVal angolo As Double)
        Dim l As Double
        Dim m As Double
        Dim n As Double
        Dim sintet As Double
        Dim costet As Double
        Dim VoldCopy(2) As Double
        l = versore(0)
        m = versore(1)
        n = versore(2)
        sintet = System.Math.Sin(angolo)
        costet = System.Math.Cos(angolo)
        ' The old components are kept apart because each new component needs all three old ones,
        ' while v is overwritten one component at a time.
        Copia(v, VoldCopy)
        v(0) = (l ^ 2 + (1 - l ^ 2) * costet) * VoldCopy(0) + ((1 - costet) * l * m - sintet * n) * VoldCopy(1) + ((1 - costet) * l * n + sintet * m) * VoldCopy(2)
        v(1) = ((1 - costet) * m * l + sintet * n) * VoldCopy(0) + (m ^ 2 + (1 - m ^ 2) * costet) * VoldCopy(1) + ((1 - costet) * m * n - sintet * l) * VoldCopy(2)
        v(2) = ((1 - costet) * n * l - sintet * m) * VoldCopy(0) + ((1 - costet) * n * m + sintet * l) * VoldCopy(1) + (n ^ 2 + (1 - n ^ 2) * costet) * VoldCopy(2)
    End Sub
    ''' <summary>
    ''' When either vector is shorter than the tolerance, this returns 0 and sets ritorno to 0. On
    ''' success ritorno is left as the caller passed it, so callers must preset it to 1.
    ''' </summary>
    Public Function CosenoTraDueVettoriSpazio_(ByVal u() As Double, ByVal v() As Double, Optional ByRef ritorno As Integer = 1) As Double
        Dim modpr As Double, costh As Double
        modpr = modulo_vettore_spazio_(u) * modulo_vettore_spazio_(v)
        If modpr < NULLOLOC_generico Then
            ritorno = 0
            CosenoTraDueVettoriSpazio_ = 0
            Exit Function
        End If
        costh = ProdottoScalare_(u, v) / modpr
        ' Rounding can push the ratio a little past +/-1, and Acos would then return NaN.
        If costh > 1 Then
            costh = 1
        ElseIf costh < -1 Then
            costh = -1
        End If
        CosenoTraDueVettoriSpazio_ = costh
    End Function

    ''' <summary>
    ''' The result lies in [0, PI]. A degenerate vector gives PI/2, because Acos(0) is PI/2.
    ''' </summary>
    Public Function AngoloTraDueVettori_(ByVal u() As Double, ByVal v() As Double, Optional ByRef ritorno As Integer = 1) As Double
        AngoloTraDueVettori_ = System.Math.Acos(CosenoTraDueVettoriSpazio_(u, v, ritorno))
    End Function

    ''' <summary>
    ''' The result lies in [0, 2*PI). The angle from u to v is counted anticlockwise as seen from
    ''' the tip of pvista. Example: u=(1,0,0), v=(0,-1,0) and pvista=(0,0,1) give a negative mixed
    ''' product, so the result is 3*PI/2.
    ''' </summary>
    Public Function AngoloTraDueVettorAntiorario_(ByVal u() As Double, ByVal v() As Double, ByVal pvista() As Double, Optional ByRef ritorno As Integer = 1) As Double
        Dim angolo As Double
        Dim prodmix As Double
        angolo = System.Math.Acos(CosenoTraDueVettoriSpazio_(u, v, ritorno))
        If ritorno = 0 Then
            AngoloTraDueVettorAntiorario_ = 0 : Exit Function
        End If
        prodmix = ProdottoMisto_(u, v, pvista)
        If prodmix < 0 Then angolo = 2 * System.Math.PI - angolo
        AngoloTraDueVettorAntiorario_ = angolo
    End Function

    Public Sub InvertiVersoVettoreSpazio(ByVal t() As Double)
        t(0) = -t(0)
        t(1) = -t(1)
        t(2) = -t(2)
    End Sub

    ''' <summary>
    ''' Scales t to length lungh. A negative lungh also reverses its direction. A vector shorter
    ''' than the tolerance is left unchanged and ritorno becomes 0.
    ''' </summary>
    Public Sub fissa_lunghezza_vettore_spazio(ByVal t() As Double, ByRef lungh As Double, Optional ByRef ritorno As Integer = 1)
        Dim d As Double

        d = modulo_vettore_spazio_(t)
        If System.Math.Abs(d) < NULLOLOC_generico Then
            ritorno = 0 : Exit Sub
        End If
        ritorno = 1
        d = lungh / d
        t(0) = t(0) * d
        t(1) = t(1) * d
        t(2) = t(2) * d
    End Sub

    Public Function modulo_vettore_spazio_(ByVal t() As Double) As Double
        modulo_vettore_spazio_ = Math.Sqrt(t(0) * t(0) + t(1) * t(1) + t(2) * t(2))
    End Function
    ''' <summary>
    ''' The offset pi selects the first of the three elements, so each array needs at least pi+3
    ''' elements.
    ''' </summary>
    Public Sub sottrazione(ByVal u() As Double, ByVal v() As Double, ByVal t() As Double, Optional ByVal pi As Integer = 0)
        t(pi) = u(pi) - v(pi)
        t(pi + 1) = u(pi + 1) - v(pi + 1)
        t(pi + 2) = u(pi + 2) - v(pi + 2)
    End Sub

    Public Sub somma(ByVal u() As Double, ByVal v() As Double, ByVal t() As Double, Optional ByVal pi As Integer = 0)
        t(pi) = u(pi) + v(pi)
        t(pi + 1) = u(pi + 1) + v(pi + 1)
        t(pi + 2) = u(pi + 2) + v(pi + 2)
    End Sub

    ''' <summary>
    ''' t may be the same array as u or v, because each component reads only its own index.
    ''' </summary>
    Public Sub somma_con_moltiplicatori(ByVal u() As Double, ByVal moltiolicatore_u As Double, ByVal v() As Double, ByVal moltiolicatore_v As Double, ByVal t() As Double)

        t(0) = u(0) * moltiolicatore_u + v(0) * moltiolicatore_v
        t(1) = u(1) * moltiolicatore_u + v(1) * moltiolicatore_v
        t(2) = u(2) * moltiolicatore_u + v(2) * moltiolicatore_v
    End Sub

    Public Sub Assegna(ByVal v1 As Double, ByVal v2 As Double, ByVal v3 As Double, ByVal t() As Double, Optional ByVal pi As Integer = 0)
        t(pi) = v1
        t(pi + 1) = v2
        t(pi + 2) = v3
    End Sub

    Public Sub vettore_da_segmento(ByVal p1() As Double, ByVal p2() As Double, ByVal v() As Double)
        'costruisce il vettore spaziale (v) corrispondente al segmento che va da p1 a p2
        vettore_da_segmento(p1(0), p1(1), p1(2), p2(0), p2(1), p2(2), v)
    End Sub

    Public Sub vettore_da_segmento(ByVal x0 As Double, ByVal y0 As Double, ByVal z0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal v() As Double)
        'costruisce il vettore spaziale (v) corrispondente al segmento che va da p1 a p2
        v(0) = x1 - x0
        v(1) = y1 - y0
        v(2) = z1 - z0
    End Sub

    Public Sub versore_da_segmento(ByVal p1() As Double, ByVal p2() As Double, ByVal v() As Double)
        'costruisce il versore  spaziale (v) corrispondente al segmento che va da p1 a p2
        versore_da_segmento(p1(0), p1(1), p1(2), p2(0), p2(1), p2(2), v)
    End Sub

    Public Sub versore_da_segmento(ByVal x0 As Double, ByVal y0 As Double, ByVal z0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal v() As Double)
        'costruisce il versore spaziale (v) corrispondente al segmento che va da p1 a p2
        vettore_da_segmento(x0, y0, z0, x1, y1, z1, v)
        VersoreDaVettore(v)

    End Sub

    ''' <summary>
    ''' Gives the slope of v above the XY plane, in [-PI/2, PI/2]. Example: (1,0,1) gives PI/4. A
    ''' vector with no horizontal extent gives +/-PI/2 by the sign of z, and a zero vector gives
    ''' +PI/2.
    ''' </summary>
    Public Function inclinazione_vettore_(ByVal v() As Double) As Double
        'questo function calcola l'inclinzione del vettore v, benchè espresso in forma spaziale
        'in realtà si riferisce al segmento (sul piano) che si ottiene passando al sistema di riferimento globale
        Dim lungs As Double
        lungs = lunghezza_segmento_piano_(0, 0, v(0), v(1))
        If lungs < NULLOLOC_angolo Then
            'asta verticale
            If v(2) < 0 Then
                inclinazione_vettore_ = -System.Math.PI / 2
            Else
                inclinazione_vettore_ = System.Math.PI / 2
            End If
        Else
            inclinazione_vettore_ = System.Math.Atan(v(2) / lungs)
            'altrimenti il valore di inclinazione è compreso tra +/- PI/2
        End If
    End Function

    Public Sub Copia(ByVal u() As Double, ByVal t() As Double, Optional ByVal pi As Integer = 0)
        t(pi) = u(pi)
        t(pi + 1) = u(pi + 1)
        t(pi + 2) = u(pi + 2)
    End Sub

    Public Sub copia_vettore_e_fissa_lunghezza(ByVal u() As Double, ByVal t() As Double, ByVal lunghezza As Double)
        Copia(u, t)
        fissa_lunghezza_vettore_spazio(t, lunghezza)
    End Sub


    ''' <summary>
    ''' (u x v)·w, the signed volume spanned by the three vectors. Its sign tells whether they form
    ''' a right-handed set.
    ''' </summary>
    Public Function ProdottoMisto_(ByVal u() As Double, ByVal v() As Double, ByVal w() As Double) As Double
        Dim usv(2) As Double
        ProdottoVettoriale(u, v, usv)
        ProdottoMisto_ = ProdottoScalare_(usv, w)
    End Function

    Public Function ProdottoScalare_(ByVal t() As Double, ByVal v() As Double, Optional ByVal pi As Integer = 0) As Double
        ProdottoScalare_ = t(pi) * v(pi) + t(pi + 1) * v(pi + 1) + t(pi + 2) * v(pi + 2)
    End Function

    ''' <summary>
    ''' Ris must be a different array from u and v. Otherwise components would be overwritten before
    ''' they are read.
    ''' </summary>
    Public Sub ProdottoVettoriale(ByVal u() As Double, ByVal v() As Double, ByVal Ris() As Double, Optional ByVal pi As Integer = 0)
        Ris(pi + 0) = u(pi + 1) * v(pi + 2) - u(pi + 2) * v(pi + 1)
        Ris(pi + 1) = u(pi + 2) * v(pi + 0) - u(pi + 0) * v(pi + 2)
        Ris(pi + 2) = u(pi + 0) * v(pi + 1) - u(pi + 1) * v(pi + 0)
    End Sub

    ''' <summary>
    ''' pv = p0 + (p1-p0) x (p2-p0).
    ''' </summary>
    Public Sub ProdottoVettorialeDaPunti(ByVal p0() As Double, ByVal p1() As Double, ByVal p2() As Double, ByVal pv() As Double)

        'questa routine crea un punto pv tale che il vettore da p0 a pv sia il prodotto vettoriale
        'dei vettori da p0 a p1 e da p0 a p2
        Dim vetore_u(2) As Double
        Dim vettore_v(2) As Double
        Dim vettore_prod(2) As Double
        sottrazione(p1, p0, vetore_u)
        sottrazione(p2, p0, vettore_v)
        ProdottoVettoriale(vetore_u, vettore_v, vettore_prod)
        somma(p0, vettore_prod, pv)
    End Sub

    Public Sub puntopiuvettore(ByVal p0() As Double, ByVal p1() As Double, ByVal vettore() As Double)
        'partendo da p0 compone p1 con vettore aggiunto
        puntopiuvettore(p0(0), p0(1), p0(2), p1(0), p1(1), p1(2), vettore)
    End Sub

    Public Sub puntopiuvettore(ByVal x0 As Double, ByVal y0 As Double, ByVal z0 As Double, ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByVal v() As Double)
        'partendo da p0 compone p1 con vettore aggiunto
        x1 = x0 + v(0)
        y1 = y0 + v(1)
        z1 = z0 + v(2)
    End Sub

    ''' <summary>
    ''' Vectors shorter than NULLOLOC_generico are left as they are and no flag is raised. Callers
    ''' that need a unit vector must check the length themselves.
    ''' </summary>
    Public Sub VersoreDaVettore(ByVal Vett() As Double)
        Dim modulo_ As Double
        modulo_ = Math.Sqrt(Vett(0) ^ 2 + Vett(1) ^ 2 + Vett(2) ^ 2)
        If modulo_ > NULLOLOC_generico Then
            Vett(0) = Vett(0) / modulo_
            Vett(1) = Vett(1) / modulo_
            Vett(2) = Vett(2) / modulo_
        End If
    End Sub

    Public Sub VettorePerScalare(ByVal sc As Double, ByVal u() As Double)
        u(0) *= sc
        u(1) *= sc
        u(2) *= sc
    End Sub

    ''' <summary>
    ''' Computes the circumcentre of the three points, in their plane. When the circumradius is
    ''' below the tolerance, pc is left untouched and ritorno is 0.
    ''' </summary>
    Public Sub cerchio_per_tre_punti_centro(ByVal p0() As Double, ByVal p1() As Double, ByVal p2() As Double, ByVal pc() As Double, Optional ByRef ritorno As Integer = 1)
        ' il cerchio è determinato dalle proiezioni dei punti
        ' il punto pc ha la giacitura dei tre punti ed è il centro del cerchio circoscritto al triangolo
        Dim r01 As Double
        Dim r02 As Double
        Dim r12 As Double
        Dim r0 As Double
        Dim e As Double, angolo As Double
        Dim pmezzo01(2) As Double
        Dim u(2) As Double, v(2) As Double
        Dim verso_ra(2) As Double, verso_rp(2) As Double

        'calcolo le tre corde ed il valore del raggio del cerchio circoscritto
        r01 = lunghezza_segmento_spazio_(p0, p1)
        ' r02 holds the p1-p2 chord and r12 the p0-p2 chord. The side test below relies on these
        ' exact pairings.
        r02 = lunghezza_segmento_spazio_(p1, p2)
        r12 = lunghezza_segmento_spazio_(p0, p2)

        r0 = triangolo_raggio_cerchio_circoscritto_da_lati_(r01, r02, r12)

        ritorno = 1
        If r0 < NULLOLOC_geometria Then
            ritorno = 0
            Exit Sub
        End If

        'individuo la giacitura del piano
        vettore_da_segmento(p0, p1, u)
        vettore_da_segmento(p0, p2, v)

        ' With u=(1,0,0) and v=(0,1,0), verso_ra is (0,0,-1) and verso_rp is (0,-1,0). So verso_rp
        ' points away from p2, across the chord p0-p1.
        ProdottoVettoriale(v, u, verso_ra)   'vettore che è perpendicolare al piano che contiene i tre punti passati come parametri
        ProdottoVettoriale(verso_ra, u, verso_rp)   'vettore perpendicolare alla corda r01 nella giacitura del cerchio circoscritto

        punto_medio_spazio(p0, p1, pmezzo01)
        'individuo il centro del cerchio
        'parto dal punto medio della corda r01 e mi sposto di "e" lungo verso_rp

        'stabilisco se il centro sta da una o dall'altra parte della corda; ossia se il triangolo è acutangolo o ottusangolo
        ' per fare questo individuo l'angolo tra le corde
        e = (r0 ^ 2 - (r01 / 2) ^ 2)
        'il centro dista dal punto medio di r01 di e lungo la direzione perpendicolare a r01
        If e < -0.1 Then
            ' il che in teoria non avviene mai
        Else
            ' This is the distance squared from the midpoint of p0-p1 to the centre. Example: an
            ' equilateral triangle of side 2 has r0^2 = 4/3, so e = 1/3 and the distance is about
            ' 0.577. Small negatives from rounding are clamped to 0.
            If e < 0 Then e = 0
            e = System.Math.Sqrt(e)
            Dim u01() As Double = {p1(0) - p2(0), p1(1) - p2(1), p1(2) - p2(2)}
            Dim u02() As Double = {p0(0) - p2(0), p0(1) - p2(1), p0(2) - p2(2)}
            ' This is the angle at p2, opposite the chord p0-p1. Only when it is obtuse does the
            ' centre lie on the far side of the chord from p2, along +verso_rp. Otherwise e is
            ' negated so the centre moves toward p2.
            angolo = AngoloTraDueVettori_(u01, u02)
            If Not (r01 > r02 And r01 > r12 And angolo > System.Math.PI / 2) Then
                e = -e
            End If
            ' A negative e makes the vector point the opposite way.
            fissa_lunghezza_vettore_spazio(verso_rp, e)
            'verso_rp va trasformato in un vettore di modulo e.

            puntopiuvettore(pmezzo01, pc, verso_rp)
            ' in pc c'è il centro del cerchio, posto a distanza e dal punto medio sul piano dei tre punti e sulla normale alla corda r01.
            Exit Sub
        End If
        ' Reached only when e < -0.1, a threshold on a squared length. In that case pc becomes a
        ' copy of p2.
        ritorno = 0
        Copia(p2, pc)
    End Sub

    ''' <summary>
    ''' beta is the dot product of the plane normal (a,b,c) with the segment. The parallel threshold
    ''' NULLOLOC_area is absolute, so it scales with both the length of (a,b,c) and the length of
    ''' the segment.
    ''' </summary>
    Public Function IntersezioneSegmentoPiano_(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal x2 As Double, ByVal Y2 As Double, ByVal z2 As Double,
                                                  ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal d As Double, ByRef xInt As Double, ByRef yInt As Double, ByRef zInt As Double) As Integer
        'calcola i valori (xInt, yInt, zInt) del punto di intersezione tra: 
        'il segmento che va da (x1,y1,z1) a  (x2, y2, z2)  e il piano di equazione: (a x+ b y+ c z + d = 0)
        'il valore ritornato può assumere i seguenti tre valori:
        '  1 (il segmento incrocia il piano)
        '  0 (il segmento è paralello al piano e non lo interseca  o giace sullo stesso piano )
        ' -1 (la retta del segmento interseca il piano fuori dal segmento)

        Dim classe As Integer
        Dim beta As Double
        Dim v(3) As Double, usp(3) As Double
        v(0) = x2 - x1
        v(1) = Y2 - y1
        v(2) = z2 - z1
        usp(0) = a
        usp(1) = b
        usp(2) = c
        beta = ProdottoScalare_(usp, v)
        If System.Math.Abs(beta) < NULLOLOC_area Then
            'vettore normale del piano e vettore (x2,y2,z2) ortogonali:
            'il segmento è // o giace tutto sul piano
            classe = 0
        Else
            ' beta becomes the parameter t of the hit point P1 + t*(P2-P1). Example: the plane z=1
            ' as (0,0,1,-1) and the segment (0,0,0)-(0,0,2) give t = 0.5, which is the point
            ' (0,0,1).
            beta = (-usp(0) * x1 - usp(1) * y1 - usp(2) * z1 - d) / beta
            xInt = x1 + v(0) * beta
            yInt = y1 + v(1) * beta
            zInt = z1 + v(2) * beta

            ' The hit point is tested against the segment's bounding box on each axis, with
            ' tolerance NULLOLOC_generico. On the line this is the same as asking whether t lies
            ' outside [0,1].
            If (xInt < x1 - NULLOLOC_generico And xInt < x2 - NULLOLOC_generico) Or (xInt > x1 + NULLOLOC_generico And xInt > x2 + NULLOLOC_generico) Then
                classe = -1
            ElseIf (yInt < y1 - NULLOLOC_generico And yInt < Y2 - NULLOLOC_generico) Or (yInt > y1 + NULLOLOC_generico And yInt > Y2 + NULLOLOC_generico) Then
                classe = -1
            ElseIf (zInt < z1 - NULLOLOC_generico And zInt < z2 - NULLOLOC_generico) Or (zInt > z1 + NULLOLOC_generico And zInt > z2 + NULLOLOC_generico) Then
                classe = -1
            Else
                classe = 1
            End If
        End If
        IntersezioneSegmentoPiano_ = classe

    End Function
    ''' <summary>
    ''' The normal is (p3-p1) x (p2-p1). It is not normalised: its length is twice the triangle's
    ''' area, and collinear points give aa=bb=cc=0. Example: (0,0,0), (1,0,0), (0,1,0) give
    ''' 0,0,-1,0, which is the plane -z = 0.
    ''' </summary>
    Public Sub PianoDaTrePunti(ByVal p1() As Double, ByVal p2() As Double, ByVal p3() As Double, ByRef aa As Double, ByRef bb As Double, ByRef cc As Double, ByRef dd As Double)
        'legge i tre punti e ritorna i parametri del piano nella forma: aa*x + bb*y + cc*z + dd = 0

        Dim v1(2) As Double, v2(2) As Double

        sottrazione(p3, p1, v1)
        sottrazione(p2, p1, v2)

        aa = v1(1) * v2(2) - v1(2) * v2(1)
        bb = v1(2) * v2(0) - v1(0) * v2(2)
        cc = v1(0) * v2(1) - v1(1) * v2(0)

        dd = -p1(0) * aa - p1(1) * bb - p1(2) * cc

    End Sub

    ''' <summary>
    ''' The line through pr1 and pr2 is treated as unbounded, so the hit may lie outside that
    ''' segment. Collinear plane points give beta = 0 and take the parallel branch. On success
    ''' ritorno is left as the caller passed it.
    ''' </summary>
    Public Sub IntersezioneRettaPianoDaPunti(ByVal pp1() As Double, ByVal pp2() As Double, ByVal pp3() As Double, ByVal pr1() As Double, ByVal pr2() As Double, ByVal pi() As Double, Optional ByRef ritorno As Integer = 1)
        'legge 3 punti che individuano un piano e due punti che individuano una retta, ritorna le coordinate del punto di intersezione pi
        'se la retta è parallela al piano, ritorno vale zero e pi assume le coordinate di pp1

        Dim aa As Double, bb As Double, cc As Double, dd As Double, beta As Double, k As Double, alfa As Double, usp(2) As Double
        sottrazione(pr2, pr1, usp)

        PianoDaTrePunti(pp1, pp2, pp3, aa, bb, cc, dd)

        beta = aa * usp(0) + bb * usp(1) + cc * usp(2)
        If System.Math.Abs(beta) < NULLOLOC_generico Then
            'non esiste un punto di intersezione, in quanto retta e piano sono "paralleli"
            ritorno = 0
            Copia(pp1, pi)
            Exit Sub
        End If
        ' k is the parameter of pr1 + k*(pr2-pr1) on the plane. usp is scaled in place and then
        ' added to pr1.
        alfa = -(aa * pr1(0) + bb * pr1(1) + cc * pr1(2) + dd)
        k = alfa / beta
        VettorePerScalare(k, usp)
        somma(pr1, usp, pi)
    End Sub

    ''' <summary>
    ''' A member counts as vertical when its horizontal extent is under 0.01% of its length.
    ''' Example: a 10 m member with a horizontal offset under 1 mm. A member shorter than the
    ''' tolerance returns 0.
    ''' </summary>
    Public Function cad3d_astaVerticale_(ByVal p0() As Double, ByVal p1() As Double) As Integer
        'il valore di ritorno è:
        '1 se l'asta è verticale
        '0 se non è verticale o è indeterminata

        Dim orizz As Double, vert_ As Double

        vert_ = lunghezza_segmento_spazio_(p0(0), p0(1), p0(2), p1(0), p1(1), p1(2))
        orizz = lunghezza_segmento_piano_(p0(0), p0(1), p1(0), p1(1))
        If vert_ < NULLOLOC_geometria Then
            cad3d_astaVerticale_ = 0
        ElseIf orizz / vert_ < M3VERA Then
            cad3d_astaVerticale_ = 1
        Else
            cad3d_astaVerticale_ = 0
        End If
    End Function

    Public Function cad3d_astaVertOrizz_(ByVal p0() As Double, ByVal p1() As Double) As Integer

        'questo è un metodo utilizzato per le elaborazioni; il valore di ritorno è:
        '1 se l'asta è verticale
        '2 se l'asta è orizzontale
        '0 indeterminata

        'il riconoscimento è fatto sulle misure di cad con un errore tollerato dello 0.1 per mille
        Dim orizz As Double, vert_ As Double

        vert_ = lunghezza_segmento_spazio_(p0(0), p0(1), p0(2), p1(0), p1(1), p1(2))
        orizz = lunghezza_segmento_piano_(p0(0), p0(1), p1(0), p1(1))
        If vert_ < NULLOLOC_geometria Then
            cad3d_astaVertOrizz_ = 0
        ElseIf orizz / vert_ < M3VERA Then
            cad3d_astaVertOrizz_ = 1
        ElseIf System.Math.Abs(p1(2) - p0(2)) / vert_ < M3VERA Then
            cad3d_astaVertOrizz_ = 2
        Else
            cad3d_astaVertOrizz_ = 0
        End If
    End Function
    Public Sub cad3d_versoriSistemaLocalAsta(ByVal p0() As Double, ByVal p1() As Double, ByVal orientam As Double, ByVal versX() As Double, ByVal versY() As Double, ByVal versZ() As Double)
        '    'il vettore x_loc è quello che individua l'asse di congiungimento dell'asta
        '    'il vettore z_loc è perpendicolare all'asta e parallelo ad un piano
        '    'cioè (vertical plane of reference) parallelo al piano xz del sistema golbale
        '    'il vettore y_loc è quello che entra perpendicolarmente nella pagina
        '    'l'angolo di orientamento permette di ruotare gli assi y_loc e z_loc
        'Dichiarazione delle variabili
        Dim versor(2) As Double, versprop(2) As Double
        Dim orizz As Integer

        ' versX is the raw member vector here. It becomes a unit vector only at the end.
        sottrazione(p1, p0, versX)

        ' inutile riportare il modulo x_loc a mm1, tanto poi viene di nuovo trasformato in versore.
        orizz = cad3d_astaVertOrizz_(p1, p0)
        If orizz = 1 Then
            ' For a vertical member, versX keeps only its z component and versZ is fixed to global
            ' -Y. Example: versX=(0,0,L) gives versY along -X.
            versX(0) = 0
            versX(1) = 0
            versZ(0) = 0
            versZ(1) = -1
            versZ(2) = 0
            ProdottoVettoriale(versZ, versX, versY)
        ElseIf orizz = 2 Then
            ' For a horizontal member, z is dropped from versX, versY is global +Z, and versZ =
            ' versX x versY is horizontal.
            versX(2) = 0
            versY(0) = 0
            versY(1) = 0
            versY(2) = 1
            ProdottoVettoriale(versX, versY, versZ)
        Else
            ' In the general case versZ is horizontal, perpendicular to the vertical plane through
            ' the member, and versY lies in that plane. Example: versX (1,0,1) gives versZ
            ' (0,-1,0) and versY (-1,0,1).
            versor(0) = versX(0)
            versor(1) = versX(1)
            versor(2) = 0
            ' All three branches produce a right-handed set (X x Y = Z).
            ProdottoVettoriale(versor, versX, versZ)
            ProdottoVettoriale(versZ, versX, versY)
        End If

        VersoreDaVettore(versX)
        VersoreDaVettore(versY)
        VersoreDaVettore(versZ)
        ' Reversing Y and Z together while keeping X is a half turn about X, so the set stays
        ' right-handed. In the horizontal branch versX(2) is 0, so this never applies there.
        If versX(2) < 0 Then
            'il disegno è più facile da capire se l'asse globale X è sempre diretto verso l'osservatore
            InvertiVersoVettoreSpazio(versY)
            InvertiVersoVettoreSpazio(versZ)
        End If
        'rotazione dell'asta per riallineare le travi alle nervature ed alle pilatrate
        If System.Math.Abs(orientam) > NULLOLOC_angolo Then
            'passo da sessagesimali a radianti (senso trigonometrico)
            orientam = orientam * System.Math.PI / 180
            ' This turns Y and Z about X by orientam: Y' = Y cos + Z sin and Z' = -Y sin + Z cos.
            ' Example: 90 degrees gives Y' = Z and Z' = -Y. Both results go to temporaries first,
            ' because each one needs the old Y and Z.
            somma_con_moltiplicatori(versY, System.Math.Cos(orientam), versZ, System.Math.Sin(orientam), versprop)
            somma_con_moltiplicatori(versY, -System.Math.Sin(orientam), versZ, System.Math.Cos(orientam), versor)
            Copia(versprop, versY)
            Copia(versor, versZ)
        End If
    End Sub
End Module
End Namespace
