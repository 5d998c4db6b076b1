Imports System.Math
Imports VarBan.VarieBanali

Namespace v2d
''' <summary>
''' Vectors here are two-element Double arrays: index 0 is the horizontal component and index 1 the
''' vertical one. Angles are radians measured counterclockwise from +x. Arrays passed ByVal are
''' still changed in place, so results come back through them.
''' </summary>
Module op_vett_piani_cond

    ''' <summary>
    ''' Every "zero" test uses these fixed thresholds rather than values scaled to the data.
    ''' Lengths, determinants and discriminants below 1e-7 count as nothing whatever the units.
    ''' </summary>
    Private Const NULLOLOC_generico As Double = 0.0000001
    Private Const NULLOLOC_geometria = 0.0000001
    Private Const NULLOLOC_angolo = 0.0000001

    ''' <summary>
    ''' Zero components count as positive: (0,0) and (1,0) give 1, (-1,0) gives 2, and (0,-1) gives
    ''' 4.
    ''' </summary>
    Public Function quadranteVettore_(ByVal u() As Double) As Integer ' lavora nel piano
        If u(0) >= 0 And u(1) >= 0 Then
            '
            '\    /     (+,+)
            ' \  /      |\1/|
            '  \/       |2X4|
            '  /\       |/3\|
            ' /  \      (-,-)
            '/    \     
            Return 1
        ElseIf u(0) < 0 And u(1) >= 0 Then
            Return 2
        ElseIf u(0) < 0 And u(1) < 0 Then
            Return 3
        Else
            Return 4
        End If

    End Function

    ''' <summary>
    ''' Angles are expected in [0, 2π), and both ends are widened by the angle tolerance. When a2
    ''' &lt; a1 the range wraps through 0. With a1 = 5.5 and a2 = 0.5, ai = 0.2 and ai = 6.0 give 1,
    ''' while ai = 3 gives 0.
    ''' </summary>
    Public Function vettore_interno_da_angoli_(ByVal a1 As Double, ByVal a2 As Double, ByVal ai As Double) As Integer
        'controlla se l'angolo ai passato sta fra gli altri, ritorna 1 se True, 0 altrimenti
        vettore_interno_da_angoli_ = 0
        If a2 >= a1 And ai < a2 + NULLOLOC_angolo And ai > a1 - NULLOLOC_angolo Then
            'caso vettore interno normale
            vettore_interno_da_angoli_ = 1
        ElseIf a2 < a1 Then
            If (ai < a2 + NULLOLOC_angolo And ai > -NULLOLOC_angolo) Or (ai > a1 - NULLOLOC_angolo And ai < Math.PI * 2 + NULLOLOC_angolo) Then
                vettore_interno_da_angoli_ = 1
            End If
        End If
    End Function

    ''' <summary>
    ''' Both angles lie in [0, 2π), so their difference is above -2π and one added turn is enough.
    ''' Example: u at 6.109 and v at 0.175 give 0.349 instead of -5.934.
    ''' </summary>
    Public Function angolo_travettori_(ByVal u() As Double, ByVal v() As Double) As Double
        'Fornisce in radianti l'angolo che porta da u(0), u(1)  in senso antiorario (0 a 2pi)
        ' ad annullarsi con v(0), v(1)
        Dim angV0 As Double
        angV0 = angolo_vettore_(v)
        Dim angU0 As Double
        angU0 = angolo_vettore_(u)
        angolo_travettori_ = angV0 - angU0
        If angolo_travettori_ < 0 Then
            angolo_travettori_ = angolo_travettori_ + Math.PI * 2
        End If
    End Function

    ''' <summary>
    ''' The result lies in [0, 2π). Atan alone covers only (-π/2, π/2), so the left half-plane adds
    ''' π and the lower right quadrant adds 2π. Example: (-1,-1) gives 5π/4 and (1,-1) gives 7π/4.
    ''' </summary>
    Public Function angolo_vettore_(ByVal v() As Double) As Double
        'Fornisce in radianti l'angolo che v(0), v(1) forma col vettore (1,0)
        If Abs(v(0)) < NULLOLOC_angolo Then
            If v(1) > 0 Then
                angolo_vettore_ = Math.PI / 2
            Else
                angolo_vettore_ = 3 / 2 * Math.PI
            End If
            Exit Function
        End If
        angolo_vettore_ = Atan((v(1) / v(0)))
        If v(0) < 0 Then
            angolo_vettore_ = angolo_vettore_ + Math.PI
        ElseIf v(1) < 0 Then
            angolo_vettore_ = angolo_vettore_ + Math.PI * 2
        End If
    End Function

    ''' <summary>
    ''' ritorno is ByVal here, so the outcome of fissa_lunghezza_vettore does not reach the caller.
    ''' </summary>
    Public Sub ruota_vettore_e_fissa_lunghezza(ByVal v() As Double, ByVal ang As Double, ByVal lunghezza As Double, Optional ByVal ritorno As Integer = 1)
        ruota_vettore(v, ang)
        fissa_lunghezza_vettore(v, lunghezza, ritorno)
    End Sub
    ''' <summary>
    ''' The vector is rebuilt from its length and absolute angle, so a zero vector stays zero.
    ''' </summary>
    Public Sub ruota_vettore(ByVal v() As Double, ByVal ang As Double)
        ' ruota il vettore nel piano in senso antioriario di ang
        Dim modv As Double
        modv = modulo_vettore_(v)
        ang = ang + angolo_vettore_(v)
        v(0) = modv * Cos(ang)
        v(1) = modv * Sin(ang)
    End Sub
    Public Sub vettore_per_scalare(ByVal t() As Double, ByVal scalare As Double)
        'moltiplica il vettore per uno scalare
        t(0) = t(0) * scalare
        t(1) = t(1) * scalare
    End Sub
    ''' <summary>
    ''' Both components are scaled by the same factor, so the direction is kept and a negative lungh
    ''' reverses it. Example: (3,4) with lungh 10 gives factor 2 and (6,8).
    ''' </summary>
    Public Sub fissa_lunghezza_vettore(ByVal t() As Double, ByVal lungh As Double, Optional ByRef ritorno As Integer = 0)
        'applica il valore di lunghezza al vettore, il ritorno
        'è falso (0) quando la lunghezza iniziale era nulla e quindi non e'possibile fissare una direzione,
        'in tal caso il vettore viene azzerato
        'Specifiche: preso un vettore v e calcolatone il r(modulo) ne definisco l'orientazione
        ' come l'angolo a che e' dato da cos a=v(0)/r e sin a= v(1)/r e quindi
        'se applico un valore di lunghezza direttamente ai due componenti
        'modifichero' l'orientazione; nel caso in oggetto invece modifichero' solo
        'il modulo cosi' da ottenere un vettore con una certa orientazione e lunghezza specificata
        Dim lang As Double
        lang = modulo_vettore_(t)
        If Abs(lang) < NULLOLOC_geometria Then
            t(0) = 0
            t(1) = 0
            ritorno = 0
            Exit Sub
        End If
        ritorno = 1
        lang = lungh / lang
        t(0) = t(0) * lang
        t(1) = t(1) * lang
    End Sub

    Public Sub copia_vettore_e_fissa_lunghezza(ByVal ori() As Double, ByVal dest() As Double, ByVal lungh As Double, Optional ByRef ritorno As Integer = 1)
        'copia il vettore ori nel vett dest e ne fissa la lunghezza
        dest(0) = ori(0)
        dest(1) = ori(1)
        ritorno = 1
        fissa_lunghezza_vettore(dest, lungh, ritorno)
    End Sub

    Public Sub copia_vettore(ByVal ori() As Double, ByVal dest() As Double)
        dest(0) = ori(0)
        dest(1) = ori(1)
    End Sub

    Public Sub invertiversovettore(ByVal t() As Double)
        'inverte il verso del vettore
        t(0) = -t(0)
        t(1) = -t(1)
    End Sub
    Public Function modulo_vettore_(ByVal t() As Double) As Double
        Dim v As Double
        v = t(0) * t(0) + t(1) * t(1)
        modulo_vettore_ = Sqrt(v)
    End Function
    Public Sub puntopiuvettore(ByVal z0 As Double, ByVal y0 As Double, ByRef z1 As Double, ByRef y1 As Double, ByVal v() As Double)
        'somma il vettore al punto dato ritornando le coord dell'estremo libero del vettore
        z1 = z0 + v(0)
        y1 = y0 + v(1)
    End Sub
    Public Sub puntomenovettore(ByVal z0 As Double, ByVal y0 As Double, ByRef z1 As Double, ByRef y1 As Double, ByVal v() As Double)
        'sottrae il vettore al punto dato ritornando le coord dell'estremo libero del vettore
        z1 = z0 - v(0)
        y1 = y0 - v(1)
    End Sub
    '
    Public Function segno_prodotto_vettoriale(ByVal u() As Double, ByVal w() As Double) As Integer
        'restituisce 1 se il prodotto vettor e' neg, 
        '            - 1 se pos 
        '            0  e' i pp sono // e concordi
        '
        Dim v As Double
        ' This is the z-component of u × w. Example: u (1,0) and w (0,1) give 1, so the result is
        ' -1. Opposite vectors also give 0. The threshold is absolute, so its meaning depends on
        ' the vector lengths.
        v = u(0) * w(1) - u(1) * w(0)

        If Abs(v) < NULLOLOC_geometria Then
            'se nullo i pp sono considerati // e quindi concordi
            segno_prodotto_vettoriale = 0

        ElseIf v < 0 Then
            'ruotop da prod vett negativo sta a dx
            segno_prodotto_vettoriale = 1

        Else
            'ruotp da prod vett pos sta a sx
            segno_prodotto_vettoriale = -1

        End If
    End Function

    ''' <summary>
    ''' t may be the same array as u or v, since each slot is read before it is written.
    ''' </summary>
    Public Sub somma_vettori(ByVal u() As Double, ByVal v() As Double, ByVal t() As Double)
        ' le somme il vett u al v restituendo t
        t(0) = u(0) + v(0)
        t(1) = u(1) + v(1)
    End Sub
    Public Sub somma_vettori(ByVal u() As Double, ByVal v() As Double, ByVal w() As Double, ByVal t() As Double)
        t(0) = u(0) + v(0) + w(0)
        t(1) = u(1) + v(1) + w(1)
    End Sub
    Public Sub vettore_da_angolo(ByVal Modulo As Double, ByVal ang As Double, ByVal v() As Double)
        ' crea un vettore modulo ang dato in radianti antioraro rispetto all'asse x
        v(0) = Modulo * Cos(ang)
        v(1) = Modulo * Sin(ang)
    End Sub
    Public Sub vettore_da_segmento(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double)
        'applica le coord al vettore
        v(0) = z1 - z0
        v(1) = y1 - y0
    End Sub
    Public Sub vettore_da_segmento_e_fissa_lunghezza(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double, ByVal lunghezza As Double)
        'crea vettore da 2 pt e ne fissa la lunghezza
        v(0) = z1 - z0
        v(1) = y1 - y0
        ' The flag goes to a temporary, so a zero-length segment silently yields the zero vector.
        fissa_lunghezza_vettore(v, lunghezza, 0)
    End Sub
    Public Sub versore_da_segmento(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double)
        'crea vettore versore da 2 pt e ne fissa la lunghezza
        v(0) = z1 - z0
        v(1) = y1 - y0
        '
        fissa_lunghezza_vettore(v, 1, 0)
        '
    End Sub
    ''' <summary>
    ''' This turns v 90° counterclockwise, so (1,0) becomes (0,1). t must be a different array from
    ''' v, or v(0) is overwritten before it is read.
    ''' </summary>
    Public Sub vettoreortogonale(ByVal v() As Double, ByVal t() As Double)
        't() e' ortogonale a v() e ruotato di 90 gradi rispetto a v()
        t(0) = -v(1)
        t(1) = v(0)
    End Sub
    Public Sub vettoreortogonale_e_fissa_lunghezza(ByVal v() As Double, ByVal t() As Double, ByVal lunghezza As Double)
        '
        vettoreortogonale(v, t)
        'trova t() ortog a v() che ha la stessa lung di v()
        t(0) = -v(1)
        t(1) = v(0)
        ' A negative lunghezza puts the result on the clockwise side of v.
        fissa_lunghezza_vettore(t, lunghezza, 0)
        '
    End Sub
    ''' <summary>
    ''' Returns a unit normal on the counterclockwise side of P1→P2. Coincident points give the zero
    ''' vector.
    ''' </summary>
    Public Sub vettore_ortogonale_da_segmento(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double)
        'trova il versore del segmento
        Dim vers(1) As Double
        versore_da_segmento(z0, y0, z1, y1, vers)
        'ruota il versore e ne fissa la lunghezza in v
        vettoreortogonale(vers, v)
        '
    End Sub
    Public Sub vettore_ortogonale_da_segmento_e_fissa_lunghezza(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double, ByVal lunghezza As Double)
        'note le coordinate di un segm restituisce il vettore ortogonale a tale segmento e con lunghezza pari a lunghezza
        vettore_ortogonale_da_segmento(z0, y0, z1, y1, v)
        'ruota il versore e ne fissa la lunghezza in v
        fissa_lunghezza_vettore(v, lunghezza)
    End Sub
    Public Function prodottoscalare_(ByVal u() As Double, ByVal v() As Double) As Double
        'restituisce il prodotto scalare dei vettori u v
        prodottoscalare_ = u(0) * v(0) + u(1) * v(1)
    End Function

    Public Sub centro_cerchio(ByVal x1 As Double, ByVal y1 As Double, _
                              ByVal x2 As Double, ByVal y2 As Double, _
                              ByVal x3 As Double, ByVal y3 As Double, _
                              ByRef xc As Double, ByRef yc As Double)
        'costruisce il cerchio passante per i 3 punti
        Dim a As Double, b As Double, c As Double
        Dim q(2, 2) As Double
        'trova il cerchio per 3 punti passante per x1 y1, x2 y2, x3 y3
        q(0, 0) = x1 * x1 + y1 * y1
        q(1, 0) = x2 * x2 + y2 * y2
        q(2, 0) = x3 * x3 + y3 * y3
        q(0, 1) = y1
        q(1, 1) = y2
        q(2, 1) = y3
        q(0, 2) = 1.0#
        q(1, 2) = 1.0#
        q(2, 2) = 1.0#
        b = -determin3_(q)
        q(0, 1) = x1
        q(1, 1) = x2
        q(2, 1) = x3
        c = -determin3_(q)
        q(0, 0) = x1
        q(1, 0) = x2
        q(2, 0) = x3
        q(0, 1) = y1
        q(1, 1) = y2
        q(2, 1) = y3
        a = determin3_(q)
        ' Below this fixed limit, which is not the module tolerance, no centre is computed. A
        ' midpoint of two input points is returned instead.
        If Abs(a) < 1.0E-20 Then
            If lunghezza_segmento_piano_(x1, y1, x2, y2) < NULLOLOC_geometria Then
                'se due punti sono sovrapposti prendo il punto medio tra il primo e il terzo
                punto_medio_segmento(x1, y1, x3, y3, xc, yc)
            Else
                punto_medio_segmento(x1, y1, x2, y2, xc, yc)
            End If
        Else
            xc = -b / (2 * a)
            yc = c / (2 * a)
        End If
    End Sub
    ''' <summary>
    ''' The sign of raggio chooses the side of the centre. Positive puts it to the right of P1→P2,
    ''' negative to the left, and either way the resulting arc is the shorter one. Example: P1
    ''' (-1,0), P2 (1,0), raggio √2 gives centre (0,-1); raggio -√2 gives (0,1).
    ''' </summary>
    Public Sub centro_cerchio(ByVal x1 As Double, ByVal y1 As Double, _
                              ByVal x2 As Double, ByVal y2 As Double, _
                              ByVal raggio As Double, ByRef xc As Double, ByRef yc As Double, _
                              Optional ByRef ritorno As Integer = 1)
        'Restituisce le coordinate del punto CENTRO di rotazione dell' arco  approssimato da due punti 
        'ritorno = 0 se l'arco non puo' essere applicato, in tal caso il centro e' il punto medio, 
        ' altrimenti ritorno e' uguale a 1
        'se il raggio e' maggiore della semidist il centro
        ' appartiene al segm normale passante per il punto medio 
        'viceversa lo si pone uguale al punto medio
        ritorno = 1
        Dim cc() As Double
        Dim L2, H As Double
        Dim vn() As Double
        ReDim cc(1), vn(1)
        L2 = lunghezza_segmento_piano_(x1, y1, x2, y2) / 2
        ' A radius shorter than half the chord cannot reach both points. A raggio of 0 with
        ' distinct points also ends here.
        If Abs(raggio) < L2 Then
            ' semiraggio troppo piccolo, considero il cerchio come il punto medio
            ritorno = 0
            punto_medio_segmento(x1, y1, x2, y2, xc, yc)
            Exit Sub
        End If
        ' altrimenti
        vettore_da_segmento_e_fissa_lunghezza(x1, y1, x2, y2, cc, L2)
        Dim pmX As Double, pmy As Double 'coord del pt medio
        puntopiuvettore(x1, y1, pmX, pmy, cc)
        '
        H = Sqrt(raggio * raggio - L2 * L2)
        ' The half-chord is turned -90° for positive raggio and +90° for negative, so it points
        ' toward the centre. Length H then places the centre on the chord's perpendicular
        ' bisector.
        ruota_vettore_e_fissa_lunghezza(cc, -Math.PI / 2 * Sign(raggio), H)
        puntopiuvettore(pmX, pmy, xc, yc, cc)
    End Sub
    ''' <summary>
    ''' The result carries the sign of raggio. P1 (-1,0), P2 (1,0), raggio √2 gives √2·π/2 ≈ 2.221,
    ''' and raggio -√2 gives ≈ -2.221. When the arc cannot be built, the opening stays at its
    ''' initial 0 and so does the length.
    ''' </summary>
    Function lunghezzaArco_(ByVal x1 As Double, ByVal y1 As Double, _
                            ByVal x2 As Double, ByVal y2 As Double, _
                            ByVal raggio As Double) As Double
        'ATTENZIONE: in via provvisoria preleviamo la sua apertura angolare quindi la lunghezza
        ' deve essere calcolata in base a AngAperCorda chiamando la FNLunghezzaArco
        Dim a, b, xc, yc As Double
        Dim ang As Integer
        ang = 1
        arco_per_due_punti_e_raggio(x1, y1, x2, y2, raggio, xc, yc, b, a, ang)
        lunghezzaArco_ = raggio * a
    End Function
    ''' <summary>
    ''' Example: P1 (-1,0), P2 (1,0), raggio √2 gives centre (0,-1), angPar π/4 (towards P2) and
    ''' angApe π/2. With raggio -√2 it gives centre (0,1), angPar 5π/4 (towards P1) and angApe π/2.
    ''' On ritorno 0, angPar and angApe are left unchanged.
    ''' </summary>
    Public Sub arco_per_due_punti_e_raggio(ByVal x1 As Double, ByVal y1 As Double,
                                           ByVal x2 As Double, ByVal y2 As Double,
                                           ByVal raggio As Double,
                                           ByRef xc As Double, ByRef yc As Double, ByRef angPar As Double, ByRef angApe As Double,
                                           Optional ByRef ritorno As Integer = 1)
        ' trova le caratteristiche dell'arco, un arco viene variato modificandone il raggio
        ' e ha solo due singolarita': quando i punti dati sono sovrapposti e quando raggio = 0
        ' 1) In quest'ultimo caso il cerchio va nullo 
        ' 2)a) se raggio > 0 giro in senso antiorario e l'angolo parte viene assunto come quello compreso tra
        '      asse x e BoaxC e l'angolo di apertura va da angPar + alfa;
        '   b) se raggio < 0 allora l'angolo parte viene assunto come quello tra asse x e angoloAC
        '      e l'apertura angolare va da angPar a angPar - alfa
        '
        'angolo angPar e' assunto col senso antiorario rispetto ad asse x ATTENZ angolo di partenza!!!!!
        Dim BoaxC, AoaxC As Double()
        ReDim BoaxC(1), AoaxC(1)

        centro_cerchio(x1, y1, x2, y2, raggio, xc, yc, ritorno)
        If ritorno = 0 Then Exit Sub
        vettore_da_segmento(xc, yc, x2, y2, BoaxC)
        vettore_da_segmento(xc, yc, x1, y1, AoaxC)
        If raggio > 0 Then
            angPar = angolo_vettore_(BoaxC)
            angApe = angolo_travettori_(BoaxC, AoaxC)
        Else
            angPar = angolo_vettore_(AoaxC)
            angApe = angolo_travettori_(AoaxC, BoaxC)
        End If
    End Sub
    ''' <summary>
    ''' The start point is (raggio, 0) from the centre, turned by angPar; the end point is a further
    ''' angApe on. With a negative raggio the start vector points along -x, so both points sit half
    ''' a turn from the angles given.
    ''' </summary>
    Public Sub arco_per_dolmenplan(ByVal raggio As Double, ByVal xc As Double, ByVal yc As Double,
                                   ByVal angPar As Double, ByVal angApe As Double,
                                   ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double)
        'momentaneo, da togliere, usa angoli solidali con prima
        'restituisce le coordinate iniziali e finali dell'arco. Raggio >0 ver. antior
        Dim acor() As Double
        ReDim acor(1)
        vettore_da_segmento(xc, yc, xc + raggio, yc, acor)
        ruota_vettore(acor, angPar)
        puntopiuvettore(xc, yc, x1, y1, acor)
        ruota_vettore(acor, angApe)
        puntopiuvettore(xc, yc, x2, y2, acor)

    End Sub
    ''' <summary>
    ''' Keeps the circle intersections whose angle from the centre falls in [angPar, angPar +
    ''' angApe], widened by the angle tolerance. Valid points are packed from index 0 and counted in
    ''' nroInt. xint and yint need two slots.
    ''' </summary>
    Public Sub intersezioni_retta_arco(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal xc As Double, ByVal yc As Double, ByVal Raggio As Double, _
                                       ByVal angPar As Double, ByVal angApe As Double,
                                       ByRef xint() As Double, ByRef yint() As Double, ByRef nroInt As Integer, _
                                       Optional ByRef ritorno As Double = 1)

        'Nota: chiamare perche' calcola gli angoli!
        ' semplicemente richiama cerchio e ricava gli angoli interni
        'ATTENZ angolo di partenza!!!!!
        Dim kk, cc As Integer
        Dim M() As Double
        'usiamo il vettore am come area memoria che ci serve
        ' e potrebbe essere rinominata senza nuocere
        ReDim M(1)
        nroInt = 0
        intersezioni_retta_cerchio(a1, b1, c1, xc, yc, Raggio, xint, yint, cc, ritorno)
        If ritorno = 0 Then
            Exit Sub
        ElseIf cc = 0 Then
            Exit Sub
        End If
        '
        For kk = 0 To cc - 1
            'angolo tra il cen e l'intersez ii e l'asse x
            vettore_da_segmento(xc, yc, xint(kk), yint(kk), M)
            Dim ang As Double
            ang = angolo_vettore_(M)
            If ang < angPar - NULLOLOC_angolo Then ang = ang + 2 * Math.PI
            If ang < angPar + angApe + NULLOLOC_angolo And ang > angPar - NULLOLOC_angolo Then
                nroInt = nroInt + 1
                ' Only a lone valid second point is moved. If both points are valid they already
                ' sit in slots 0 and 1.
                If nroInt = 1 And kk = 1 Then
                    'scambiamo le var in modo da mettere in 0 il punto valido
                    xint(0) = xint(1) : yint(0) = yint(1)
                End If
            End If
        Next kk
    End Sub
    ''' <summary>
    ''' cc receives the count of points already on the arc, packed from index 0, so only those are
    ''' tested against the segment. Coincident endpoints give a1 = b1 = 0 and end with ritorno 0.
    ''' </summary>
    Public Sub intersezioni_segmento_arco(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xc As Double, ByVal yc As Double, ByVal Raggio As Double, _
                                          ByVal angPar As Double, ByVal angApe As Double, ByRef xint() As Double, ByRef yint() As Double, ByRef nroInt As Integer, _
                                          Optional ByRef ritorno As Double = 1)
        Dim a1, b1, c1 As Double
        Dim kk, cc As Integer
        Dim M() As Double
        'usiamo il vettore am come area memoria che ci serve
        ' e potrebbe essere rinominata senza nuocere
        ReDim M(1)
        nroInt = 0
        retta_per_due_punti(x1, y1, x2, y2, a1, b1, c1)
        intersezioni_retta_arco(a1, b1, c1, xc, yc, Raggio, angPar, angApe, xint, yint, cc, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        '
        For kk = 0 To cc - 1
            If punto_su_segmento_(x1, y1, x2, y2, xint(kk), yint(kk)) = 1 Then
                nroInt = nroInt + 1
                If nroInt = 1 And kk = 1 Then
                    'scambiamo le var in modo da mettere in 0 il punto valido
                    xint(0) = xint(1) : yint(0) = yint(1)
                End If
            End If
        Next kk
    End Sub

    '
    Public Sub intersezioni_retta_cerchio(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal xc As Double, ByVal yc As Double, ByVal Raggio As Double, ByRef xint() As Double, ByRef yint() As Double, ByRef nroInt As Integer _
                                    , Optional ByRef ritorno As Double = 1)
        'calcola intersez retta - cerchio in restituisce il numero di pt in nroint 
        ' e le coordinate dei pt nei vett xint yint gestendo tutte le configurazioni
        '   le soluzioni possono essere 0,1 (tangente), 2(normale)
        Dim Dscr As Double
        Dim aa, bb, cc As Double
        Dim mm, q As Double
        ritorno = 1
        ' With both coefficients near zero there is no line, so nroInt and ritorno are both 0.
        If Abs(a1) < NULLOLOC_geometria And Abs(b1) < NULLOLOC_geometria Then
            nroInt = 0
            ritorno = 0
            Exit Sub
        End If
        If Abs(b1) < NULLOLOC_geometria Then
            '
            'LA RETTA E' VERTICALE, quindi non i puo' usare la formula con la y in funz della x
            Dim xc1 As Double
            xc1 = -c1 / a1

            ' Dscr is the squared half-chord height, so the tangent threshold is compared against
            ' a squared length.
            Dscr = Raggio * Raggio - (xc1 - xc) ^ 2.0#
            '
            If Dscr < -NULLOLOC_geometria Then
                'non esiste intersezione, la retta e il cerchio sono disgiunti
                nroInt = 0
            ElseIf Dscr < NULLOLOC_geometria Then
                '2 punti coincidenti la retta e' tangente
                nroInt = 1
                xint(0) = xc1
                yint(0) = yc
                xint(1) = xint(0)
                yint(1) = yint(0)
            Else
                nroInt = 2
                xint(0) = xc1
                yint(0) = yc + Sqrt(Dscr)
                xint(1) = xc1
                yint(1) = yc - Sqrt(Dscr)
            End If
        Else
            '
            'espongo la y in funz della x
            mm = -a1 / b1
            q = -c1 / b1
            '
            'trovo l'intersezione con il cerchio
            'esiste soluzione se il radicando e' >0 oppure =0
            aa = mm * mm + 1.0#
            ' These come from substituting y = mm·x + q into (x-xc)² + (y-yc)² = Raggio². Example:
            ' the line y = 0 and the unit circle at the origin give aa 1, bb 0, cc -1 and Dscr 4,
            ' so x = 1 and x = -1.
            bb = 2 * mm * q - 2.0# * mm * yc - 2.0# * xc
            cc = q * q + yc * yc - 2 * q * yc + xc * xc - Raggio * Raggio
            Dscr = bb * bb - 4.0# * aa * cc
            If Dscr < -NULLOLOC_geometria Then
                nroInt = 0
            ElseIf Dscr < NULLOLOC_geometria Then
                nroInt = 1
                xint(0) = -bb / (2.0# * aa)
                yint(0) = mm * xint(0) + q
                xint(1) = xint(0)
                yint(1) = yint(0)
            Else
                nroInt = 2
                xint(0) = (-bb + Sqrt(Dscr)) / (2.0# * aa)
                yint(0) = mm * xint(0) + q
                xint(1) = (-bb - Sqrt(Dscr)) / (2.0# * aa)
                yint(1) = mm * xint(1) + q
            End If
        End If
    End Sub
    ''' <summary>
    ''' xint and yint need two slots, and the tangent cases write the same point into both.
    ''' Coincident centres always give 0 points, even for equal radii.
    ''' </summary>
    Public Sub intersezioni_cerchi(ByVal xc1 As Double, ByVal yc1 As Double, ByVal rc1 As Double,
                                   ByVal xc2 As Double, ByVal yc2 As Double, ByVal rc2 As Double,
                                   ByRef xint() As Double, ByRef yint() As Double, ByRef nroInt As Integer)
        ' nroint contiene il numero di intessezioni trovate e sono ritornate in xint yint
        'Route 66 b08 pag 439 intersez entità 2/2
        'nroInt =0 se non ci sono int,
        '       =1 se sono tg
        '       =2 se si devono calcolare le int
        Dim cosTetha As Double, d As Double
        Dim vv1(1), vv2(1) As Double

        'vettore passante per i due centri scaligero a 1 e orientato dal cerchio 1 al 2
        nroInt = 0
        d = lunghezza_segmento_piano_(xc1, yc1, xc2, yc2)
        If d < NULLOLOC_geometria Then
            'c1 e c2 coincidenti, non esiste soluzione
            nroInt = 0
        ElseIf Abs(d - (rc1 + rc2)) < NULLOLOC_geometria Then
            'sono tg  esterni
            vettore_da_segmento_e_fissa_lunghezza(xc1, yc1, xc2, yc2, vv1, rc1)
            puntopiuvettore(xc1, yc1, xint(0), yint(0), vv1)
            nroInt = 1
            xint(1) = xint(0) : yint(1) = yint(0)
        Else
            ' For inside tangency the contact point lies on the larger circle, on the line through
            ' the centres, at the side of the smaller circle.
            If Abs(rc2 - (rc1 + d)) < NULLOLOC_geometria Then
                'il cerchio 2 contiene il cer 1 int tangenti
                vettore_da_segmento_e_fissa_lunghezza(xc2, yc2, xc1, yc1, vv1, rc2)
                puntopiuvettore(xc2, yc2, xint(0), yint(0), vv1)
                nroInt = 1
                xint(1) = xint(0) : yint(1) = yint(0)
            Else
                If Abs(rc1 - (rc2 + d)) < NULLOLOC_geometria Then
                    'il cerchio 1 contiene il cer 2 int  tangenti
                    vettore_da_segmento_e_fissa_lunghezza(xc1, yc1, xc2, yc2, vv1, rc1)
                    puntopiuvettore(xc1, yc1, xint(0), yint(0), vv1)
                    nroInt = 1
                    xint(1) = xint(0) : yint(1) = yint(0)
                Else
                    If d > rc1 + rc2 Or rc2 > d + rc1 Or rc1 > d + rc2 Then
                        'cerchi disgiunti
                        nroInt = 0
                    Else
                        '
                        'cerchi secanti
                        d = lunghezza_segmento_piano_(xc1, yc1, xc2, yc2)
                        ' This is the law of cosines at centre 1; the variable holds the angle
                        ' itself, as returned by Acos. The disjoint tests above keep the Acos
                        ' argument within [-1, 1]. Example: rc1 = rc2 = 1 and d = 1 give 0.5, so
                        ' the angle is π/3.
                        cosTetha = Acos((rc1 * rc1 + d * d - rc2 * rc2) / (2 * rc1 * d))
                        'determino le coordinate dei due pt
                        vettore_da_segmento_e_fissa_lunghezza(xc1, yc1, xc2, yc2, vv1, rc1)
                        copia_vettore(vv1, vv2)
                        ' Turning the centre-to-centre vector by ±angle yields both points. With
                        ' centre 1 at (0,0), centre 2 at (1,0) and unit radii, slot 0 gets (0.5,
                        ' 0.866) and slot 1 gets (0.5, -0.866).
                        ruota_vettore(vv1, cosTetha)
                        ruota_vettore(vv2, -cosTetha)
                        nroInt = 2
                        puntopiuvettore(xc1, yc1, xint(0), yint(0), vv1)
                        puntopiuvettore(xc1, yc1, xint(1), yint(1), vv2)
                    End If
                End If
            End If
        End If

    End Sub
    Sub limitiArcPerDuePunti(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal raggio As Double _
                            , Optional ByRef xmin As Double = 0, Optional ByRef xmax As Double = 0, Optional ByRef ymin As Double = 0, Optional ByRef ymax As Double = 0, Optional ByVal aggiornaValori As Integer = 0)
        Dim a, b, xc, yc As Double
        Dim ang As Integer
        ang = 1
        arco_per_due_punti_e_raggio(x1, y1, x2, y2, raggio, xc, yc, b, a, ang)
        limitiArco(xc, yc, Abs(raggio), b, a, xmin, xmax, ymin, ymax, aggiornaValori)
    End Sub
    ''' <summary>
    ''' The box holds both end points plus each axis extreme that the counterclockwise sweep
    ''' crosses. With aggiornaValori = 0 the incoming bounds are discarded; otherwise they are
    ''' widened. Example: centre (0,0), raggio 1, angIni π/4, angApe π/2 gives x from -0.707 to
    ''' 0.707 and y from 0.707 to 1.
    ''' </summary>
    Sub limitiArco(ByVal xc As Double, ByVal yc As Double, ByVal raggio As Double, ByVal angIni As Double, ByVal angApe As Double _
                    , Optional ByRef xmin As Double = 0, Optional ByRef xmax As Double = 0, Optional ByRef ymin As Double = 0, Optional ByRef ymax As Double = 0, Optional ByVal aggiornaValori As Integer = 0)

        'lavora in senso antiorario da angini a angFin
        'ci muoviamo in senso antioriario rispetto all'asse x
        Dim angFin As Double
        Dim x1, y1 As Double


        ' Only one turn is removed, so angIni is expected in [0, 4π).
        If angIni > 2 * Math.PI Then angIni -= 2 * Math.PI

        angFin = angIni + angApe
        If angFin > 2 * Math.PI Then angFin -= 2 * Math.PI


        'parto da dx in senso ANTIORARIO
        'Creo x1 y1 dell'arco
        x1 = xc + raggio * Cos(angIni)
        y1 = yc + raggio * Sin(angIni)
        If aggiornaValori = 0 Then
            xmin = x1
            ymin = y1
            xmax = xmin
            ymax = ymin
        Else
            xmin = Min(xmin, x1)
            ymin = Min(ymin, y1)
            xmax = Max(xmax, x1)
            ymax = Max(ymax, y1)
        End If
        'punto finale
        x1 = xc + raggio * Cos(angFin)
        y1 = yc + raggio * Sin(angFin)
        xmin = Min(xmin, x1)
        ymin = Min(ymin, y1)
        xmax = Max(xmax, x1)
        ymax = Max(ymax, y1)
        'verifico se intercetta gli assi principali
        'e completo eventualmente i limiti
        'asse y in alto
        If (angIni < Math.PI / 2 And angFin > Math.PI / 2) Or (angFin < angIni And (angIni < Math.PI / 2 Or angFin > Math.PI / 2)) Then ymax = Max(ymax, yc + raggio)
        'asse x sx
        If (angIni < Math.PI And angFin > Math.PI) Or (angFin < angIni And (angIni < Math.PI Or angFin > Math.PI)) Then xmin = Min(xmin, xc - raggio)
        'asse y in basso
        If (angIni < 3 / 2 * Math.PI And angFin > 3 / 2 * Math.PI) Or (angFin < angIni And (angIni < 3 / 2 * Math.PI Or angFin > 3 / 2 * Math.PI)) Then ymin = Min(ymin, yc - raggio)
        'asse x dx
        If angIni < 2 * Math.PI And angFin > 0 And angFin < angIni Then xmax = Max(xmax, xc + raggio)
    End Sub
    Public Sub punto_medio_segmento(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByRef xm As Double, ByRef ym As Double)
        ' ritorna in xm e ym le coordinate del punto medio del segmento
        xm = (x1 + x2) / 2.0#
        ym = (y1 + y2) / 2.0#
    End Sub
    ''' <summary>
    ''' The coefficients are not normalised, and (a1, b1) is P1→P2 turned clockwise. Example: (0,0)
    ''' to (2,0) gives 0, -2, 0, which is -2y = 0. Coincident points give all three zero.
    ''' </summary>
    Public Sub retta_per_due_punti(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByRef a1 As Double, ByRef b1 As Double, ByRef c1 As Double)
        a1 = y2 - y1
        b1 = x1 - x2
        c1 = -b1 * y1 - a1 * x1
    End Sub
    ''' <summary>
    ''' This applies Cramer's rule to unnormalised coefficients. parallele is only ever set to 1, so
    ''' pass it in as 0. On parallel lines xint and yint are left unchanged. Example: x - 1 = 0 and
    ''' y - 2 = 0 give dd 1 and the point (1, 2).
    ''' </summary>
    Public Sub intersezione_rette(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal a2 As Double, ByVal b2 As Double, ByVal c2 As Double, ByRef xint As Double, ByRef yint As Double, Optional ByRef parallele As Integer = 0)
        'trova l' intesezione di due rette a1x+b1y+c1 = 0 a2x+b2y+c2
        ' * restituisce le coordinate dell'intersezione.
        ' Se le rette sono parallele lo segnala non dando nessun valore sensato in xint yint!!!!!
        Dim dd As Double
        dd = a1 * b2 - a2 * b1
        If Abs(dd) < NULLOLOC_geometria Then
            parallele = 1
        Else
            xint = (c2 * b1 - c1 * b2) / dd
            yint = (c1 * a2 - c2 * a1) / dd
        End If

    End Sub
    Public Sub intersezione_rette(ByVal xp1 As Double, ByVal yp1 As Double, ByVal xp2 As Double, ByVal yp2 As Double, ByVal xs1 As Double, ByVal ys1 As Double, ByVal xs2 As Double, ByVal ys2 As Double, ByRef xint As Double, ByRef yint As Double, Optional ByRef parallele As Integer = 0)
        'trova intersezione fra due rette passanti per due pt
        Dim a1, b1, c1, a2, b2, c2 As Double
        retta_per_due_punti(xp1, yp1, xp2, yp2, a1, b1, c1)
        retta_per_due_punti(xs1, ys1, xs2, ys2, a2, b2, c2)
        intersezione_rette(a1, b1, c1, a2, b2, c2, xint, yint, parallele)
    End Sub
    ''' <summary>
    ''' Returns 1 when the segments touch within toller and 0 otherwise. Because endpoints are
    ''' tested first, collinear segments that touch still return 1 even though their lines count as
    ''' parallel.
    ''' </summary>
    Public Function intersezione_segmenti_(ByVal xp1 As Double, ByVal yp1 As Double, ByVal xp2 As Double, ByVal yp2 As Double, ByVal xs1 As Double, ByVal ys1 As Double, ByVal xs2 As Double, ByVal ys2 As Double, _
                                       Optional ByRef xint As Double = 0, Optional ByRef yint As Double = 0, Optional ByRef parallele As Integer = 0, Optional ByRef estremi As Integer = 0, Optional ByVal toller As Double = NULLOLOC_generico) As Integer
        Dim distXp, distxs As Double
        Dim xxx, yyy, xxs, yys As Double

        estremi = 0
        'controllo estremi
        xxx = xp1 : yyy = yp1 : xxs = xp2 : yys = yp2
        If distanza_punto_segmento_(xxx, yyy, xxs, yys, xs1, ys1) < toller Then
            estremi = 1
            xint = xs1 : yint = ys1
        Else
            xxx = xp1 : yyy = yp1 : xxs = xp2 : yys = yp2
            If distanza_punto_segmento_(xxx, yyy, xxs, yys, xs2, ys2) < toller Then
                estremi = 1
                xint = xs2 : yint = ys2
            Else
                xxx = xs1 : yyy = ys1 : xxs = xs2 : yys = ys2
                If distanza_punto_segmento_(xxx, yyy, xxs, yys, xp1, yp1) < toller Then
                    estremi = 1
                    xint = xp1 : yint = yp1
                Else
                    xxx = xs1 : yyy = ys1 : xxs = xs2 : yys = ys2
                    If distanza_punto_segmento_(xxx, yyy, xxs, yys, xp2, yp2) < toller Then
                        estremi = 1
                        xint = xp2 : yint = yp2
                    End If
                End If
            End If
        End If
        ' cerco intersezioni fuori segmento
        intersezione_rette(xp1, yp1, xp2, yp2, xs1, ys1, xs2, ys2, xint, yint, parallele)
        If estremi = 0 Then
            'intersezione non su sgmento
            If parallele = 0 Then
                distXp = distanza_punto_segmento_(xp1, yp1, xp2, yp2, xint, yint)
                distxs = distanza_punto_segmento_(xs1, ys1, xs2, ys2, xint, yint)
                If distXp < toller And distxs < toller Then intersezione_segmenti_ = 1
            End If
        Else
            intersezione_segmenti_ = 1
        End If
    End Function
    ''' <summary>
    ''' (b1, -a1) is the original line's direction, used here as the new normal, and c2 makes (x1,
    ''' y1) satisfy the new line.
    ''' </summary>
    Public Sub retta_perpendicolare_per_punto(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, _
                                              ByVal x1 As Double, ByVal y1 As Double, _
                                              ByRef a2 As Double, ByRef b2 As Double, ByRef c2 As Double)
        'Trova la retta Perpendic passante per P
        a2 = b1
        b2 = -a1
        c2 = a1 * y1 - b1 * x1
    End Sub
    ''' <summary>
    ''' The result is shifted against the normal (a1, b1), which is to the left of P1→P2 for a
    ''' positive distanza. Example: P1 (0,0), P2 (1,0), distanza 2 gives y = 2, and dove = 1 gives y
    ''' = -2.
    ''' </summary>
    Public Sub retta_parallela(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal distanza As Double, ByRef a1 As Double, ByRef b1 As Double, ByRef c1 As Double, Optional ByVal dove As Integer = 0)
        'la distanza va nella direzione del vettore normale, dove individua il verso determinato dalla
        'posizione di x1 y1 (che identifica l' accoppiamento a1, b1)  rispetto alla retta
        'se dove =0 a sinistra (lascio c1 uguale MENTRE SE dove =1 vado a dx del vettore normale
        'ATTENZ nell' intersez con altre figure potrei dover usare il -c1
        retta_per_due_punti(x1, y1, x2, y2, a1, b1, c1)
        If dove = 1 Then distanza = -distanza
        c1 = distanza * Sqrt(a1 * a1 + b1 * b1) - (a1 * x1 + b1 * y1)
    End Sub

    ''' <summary>
    ''' Only line direction matters: 10° and 190° both become 10° and give True. The default
    ''' tolerance is 45°.
    ''' </summary>
    Public Function rette_quasi_parallele_(ByVal ang1 As Double, ByVal ang2 As Double, Optional ByVal angToll As Double = Math.PI / 4) As Boolean
        Dim delta As Double
        rette_quasi_parallele_ = False
        delta = Abs(normalizza_angolo_retta_(ang1) - normalizza_angolo_retta_(ang2))
        If delta > Math.PI / 2 Then delta = Math.PI - delta
        If delta <= angToll Then
            Return True
        End If
    End Function
    Public Function normalizza_angolo_retta_(ByVal angolo As Double) As Double
        'si porta all'itervallo -PI/2, PI/2
        Dim kk As Integer
        ' At most four half-turns are applied, so inputs further out come back shifted by 4π only.
        For kk = 0 To 3
            If angolo <= -Math.PI / 2 Then
                angolo += Math.PI
            ElseIf angolo > Math.PI / 2 Then
                angolo -= Math.PI
            Else
                Exit For
            End If
        Next
        Return angolo
    End Function
    '
    Public Sub proiezione_punto_su_retta(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal xpun As Double, ByVal ypun As Double, ByRef xint As Double, ByRef yint As Double)
        'dato il punto trova il punto sulla retta in modo che la distanza di xpun ypun sia minima
        '
        Dim a2 As Double, b2 As Double, c2 As Double
        '
        'determina la retta perpendic per punto
        retta_perpendicolare_per_punto(a1, b1, c1, xpun, ypun, a2, b2, c2)
        ' Here dd equals -(a1² + b1²), so the lines count as parallel only for a degenerate first
        ' line. xint and yint then keep their incoming values.
        intersezione_rette(a1, b1, c1, a2, b2, c2, xint, yint)
        '
    End Sub
    Public Sub proiezione_punto_su_retta(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xpun As Double, ByVal ypun As Double, ByRef xint As Double, ByRef yint As Double)
        'dato il punto trova il punto sulla retta in modo che la distanza di xpun ypun sia minima
        '
        Dim a1 As Double, b1 As Double, c1 As Double
        Dim a2 As Double, b2 As Double, c2 As Double
        '
        'determina la retta passante per 2 punti
        retta_per_due_punti(x1, y1, x2, y2, a1, b1, c1)
        'determina la retta perpendic per punto
        retta_perpendicolare_per_punto(a1, b1, c1, xpun, ypun, a2, b2, c2)
        intersezione_rette(a1, b1, c1, a2, b2, c2, xint, yint)
        '
    End Sub
    ''' <summary>
    ''' Pinterno and Iinterno are computed only when the caller passes a value other than -99.
    ''' Pinterno tests the given point and Iinterno tests its projection.
    ''' </summary>
    Public Sub proiezione_punto_su_segmento(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xpun As Double, ByVal ypun As Double, Optional ByRef xint As Double = 0, Optional ByRef yint As Double = 0, Optional ByRef Pinterno As Integer = -99, Optional ByRef Iinterno As Integer = -99, Optional ByVal toller As Double = NULLOLOC_geometria)
        proiezione_punto_su_retta(x1, y1, x2, y2, xpun, ypun, xint, yint)
        If Pinterno <> -99 Then
            Pinterno = punto_su_segmento_(x1, y1, x2, y2, xpun, ypun, toller)
        End If
        If Iinterno <> -99 Then
            Iinterno = punto_su_segmento_(x1, y1, x2, y2, xint, yint, toller)
        End If
    End Sub
    Public Function distanza_punto_retta_(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal xpun As Double, ByVal ypun As Double) As Double
        'usare questa funz per riconoscere il punto piu' prossimo individuato da a1 b1 c1 e punto xpun ypun
        Dim xint As Double, yint As Double
        proiezione_punto_su_retta(a1, b1, c1, xpun, ypun, xint, yint)
        ' With a degenerate line, xint and yint stay at 0 and this returns the distance to the
        ' origin.
        distanza_punto_retta_ = lunghezza_segmento_piano_(xpun, ypun, xint, yint)

    End Function
    Public Function distanza_punto_retta_(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xpun As Double, ByVal ypun As Double) As Double
        'usare questa funz per riconoscere il punto piu' prossimo individuato da x1 y1 x2 y2 e punto xpun ypun
        Dim xint As Double, yint As Double
        Dim a1 As Double, b1 As Double, c1 As Double
        retta_per_due_punti(x1, y1, x2, y2, a1, b1, c1)
        proiezione_punto_su_retta(a1, b1, c1, xpun, ypun, xint, yint)
        distanza_punto_retta_ = lunghezza_segmento_piano_(xpun, ypun, xint, yint)
    End Function

    ''' <summary>
    ''' Example: segment (0,0)-(2,0) and point (3,1) project to (3,0). That is 3 from the first end,
    ''' more than the length 2, so the nearer end (2,0) is used and √2 is returned.
    ''' </summary>
    Public Function distanza_punto_segmento_(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xpun As Double, ByVal ypun As Double _
                                    , Optional ByRef xint As Double = 0, Optional ByRef yint As Double = 0) As Double
        'determina la distanza minima dal segmento tenendo cto degli estremi
        'se il punto proiettato e' interno si usa la distanza dalla proiezione
        'se il p proiettato e' esterno al seg si usa la minore delle distanze dagli estremi
        Dim d1int, d2int, das, a1, b1, c1 As Double
        retta_per_due_punti(x1, y1, x2, y2, a1, b1, c1)
        proiezione_punto_su_retta(a1, b1, c1, xpun, ypun, xint, yint)
        d1int = lunghezza_segmento_piano_(xint, yint, x1, y1)
        d2int = lunghezza_segmento_piano_(xint, yint, x2, y2)
        das = lunghezza_segmento_piano_(x1, y1, x2, y2)
        ' The projection lies outside when it is farther from either end than the ends are from
        ' each other.
        If d1int > das Or d2int > das Then
            'proiettato esterno al segmento
            d1int = lunghezza_segmento_piano_(xpun, ypun, x1, y1)
            d2int = lunghezza_segmento_piano_(xpun, ypun, x2, y2)
            If d1int < d2int Then
                xint = x1
                yint = y1
                Return d1int
            Else
                xint = x2
                yint = y2
                Return d2int
            End If
        End If
        Return lunghezza_segmento_piano_(xpun, ypun, xint, yint)

    End Function
    ''' <summary>
    ''' Returns 0 when the point is off the segment. When estremi is given, a point within toll of
    ''' an end returns 1 at once and names that end.
    ''' </summary>
    Public Function punto_su_segmento_(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xpun As Double, ByVal ypun As Double _
                                        , Optional ByVal toll As Double = NULLOLOC_geometria, Optional ByRef estremi As Integer = -99) As Integer
        'controlla se il punto sta sul segmento,
        'Se estremi = -99 esegue solo il controllo standard
        'se estremi =0 - sta fuori dagli estremi
        '           =1 - ovvero sta all'estremo 1
        '           =2 - ovvero sta all'estremo 2
        ' punto_su_segmento_ = 1 se e' True
        ' tollera una imprecisione pari a la toll
        Dim dis As Double

        If estremi <> -99 Then
            If lunghezza_segmento_piano_(x1, y1, xpun, ypun) < toll Then
                estremi = 1
                Return 1
            ElseIf lunghezza_segmento_piano_(x2, y2, xpun, ypun) < toll Then
                estremi = 2
                Return 1
            Else
                estremi = 0
            End If
        End If

        dis = distanza_punto_segmento_(x1, y1, x2, y2, xpun, ypun)
        If dis < toll Then Return 1
    End Function
    Public Function orientaSegmento_(ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double) As Integer
        'scambia le coord dei pt in modo da averli in senso concorde con le ascisse
        'restituisce 1 se avvenuto uno scambio e 0 altrimenti
        If Abs(x2 - x1) > NULLOLOC_geometria AndAlso x2 < x1 Then
            scambio(x1, x2)
            scambio(y1, y2)
            Return 1
        ElseIf Abs(x2 - x1) <= NULLOLOC_geometria AndAlso y2 < y1 Then
            scambio(x1, x2)
            scambio(y1, y2)
            Return 1
        End If
        Return 0
    End Function

End Module
End Namespace
