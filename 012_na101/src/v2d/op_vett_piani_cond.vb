Imports na101.VarBan

Namespace v2d
Module op_vett_piani_cond
    ''' <summary>
    ''' All three are absolute tolerances in drawing units or radians; they are not scaled to the
    ''' size of the geometry.
    ''' </summary>
    Private Const NULLOLOC_generico As Double = 0.0000001
    Private Const NULLOLOC_geometria As Double = 0.0000001
    Private Const NULLOLOC_angolo As Double = 0.0000001

    'ritorna  1 se il vettore appartiene al primo quadrante, 2 al sec. 3 sel terzo, 4 sel quarto.
    Function quadranteVettore_(ByVal u() As Double) As Integer
        ' Points on the axes go by these tests. The origin and the positive x and y axes give 1,
        ' the negative x axis gives 2, and the negative y axis gives 4.
        If u(0) >= 0 And u(1) >= 0 Then
            quadranteVettore_ = 1
        ElseIf u(0) < 0 And u(1) >= 0 Then
            quadranteVettore_ = 2
        ElseIf u(0) < 0 And u(1) < 0 Then
            quadranteVettore_ = 3
        Else
            quadranteVettore_ = 4
        End If
    End Function


    'determina se il vettore con angolo ai è compreso tra i vettori con angla1, ang2 da sinistra (in senso antiorario).
    ' ritorna 1 se è compreso, 0 se no.
    Function vettore_interno_da_angoli_(ByVal a1 As Double, ByVal a2 As Double, ByVal ai As Double) As Integer
        Dim app As Integer

        app = 0

        ' Angles are assumed in [0, 2π]. When a2 < a1 the range wraps through 0, so it is tested
        ' as two pieces. Both bounds are included within the tolerance.
        If a2 >= a1 And ai < a2 + NULLOLOC_angolo And ai > a1 - NULLOLOC_angolo Then
            app = 1
        ElseIf a2 < a1 Then
            If (ai < a2 + NULLOLOC_angolo And ai > -NULLOLOC_angolo) Or (ai > a1 - NULLOLOC_angolo And ai < 2 * Math.PI + NULLOLOC_angolo) Then app = 1
        End If

        vettore_interno_da_angoli_ = app

    End Function


    Function angolo_travettori_(ByVal u() As Double, ByVal v() As Double) As Double

        Dim ang As Double

        ' Counterclockwise angle from u to v in [0, 2π). For u at 3π/2 and v at π/2: −π + 2π = π.
        ang = angolo_vettore_(v) - angolo_vettore_(u)
        If ang < 0 Then ang = ang + 2 * Math.PI

        angolo_travettori_ = ang

    End Function

    Function angolo_vettore_(ByVal v() As Double) As Double

        Dim ang As Double

        ' An x within tolerance counts as vertical. The zero vector falls here too and gets 3π/2.
        If Math.Abs(v(0)) < NULLOLOC_geometria Then
            If v(1) > 0 Then
                ang = Math.PI / 2
            Else
                ang = 3 * Math.PI / 2
            End If
        Else
            ' Atan covers only (−π/2, π/2); these shifts map the result onto [0, 2π). For (−1,−1):
            ' π/4 + π = 5π/4.
            ang = Math.Atan(v(1) / v(0))
            If v(0) < 0 Then
                ang = ang + Math.PI
            Else
                If v(1) < 0 Then ang = 2 * Math.PI + ang
            End If
        End If

        angolo_vettore_ = ang

    End Function
    'PROCEDURE DI BASE. RUOTA IL VETTORE V E LO RENDE LUNGO LUNGHEZZA
    Sub ruota_vettore_e_fissa_lunghezza(ByVal v() As Double, ByVal ang As Double, ByVal lunghezza As Double, Optional ByVal ritorno As Integer = 1)
        Call ruota_vettore(v, ang)
        Call fissa_lunghezza_vettore(v, lunghezza, ritorno)
    End Sub
    Sub ruota_vettore(ByVal v() As Double, ByVal ang As Double)

        Dim modulo As Double

        ' Goes through polar form, so a zero vector stays zero whatever angle angolo_vettore_
        ' gives it.
        modulo = modulo_vettore_(v)
        ang = angolo_vettore_(v) + ang
        v(0) = modulo * Math.Cos(ang)
        v(1) = modulo * Math.Sin(ang)

    End Sub
    'PROCEDURE DI BASE. MOLTIPLICA IL VETTORE PER SCALARE
    Sub vettore_per_scalare(ByVal t() As Double, ByVal scalare As Double)

        t(0) = t(0) * scalare
        t(1) = t(1) * scalare

    End Sub
    'PROCEDURE DI BASE. FISSA LA LUNGHEZZA DI T (UNITARIO IN CASO DI VETTORE_0)
    Sub fissa_lunghezza_vettore(ByVal t() As Double, ByVal lungh As Double, Optional ByRef ritorno As Integer = 0)

        Dim modulo As Double

        modulo = modulo_vettore_(t)
        ' A vector shorter than the tolerance becomes (0,0) and sets ritorno to 0; it is not made
        ' unit. A negative length reverses the direction.
        If Math.Abs(modulo) < NULLOLOC_geometria Then
            t(0) = 0 : t(1) = 0 : ritorno = 0
            Exit Sub
        End If
        ritorno = 1
        modulo = lungh / modulo

        t(0) = t(0) * modulo
        t(1) = t(1) * modulo

    End Sub
    'PROCEDURE DI BASE.-FISSA LA LUNGHEZZA DEL VETTORE ORI E LO COPIA IN DEST 
    Sub copia_vettore_e_fissa_lunghezza(ByVal ori() As Double, ByVal dest() As Double, ByVal lungh As Double, Optional ByRef ritorno As Integer = 1)
        ' ori stays as it is; only dest is scaled.
        dest(0) = ori(0) : dest(1) = ori(1) : ritorno = 1
        Call fissa_lunghezza_vettore(dest, lungh, ritorno)

    End Sub
    'PROCEDURE DI BASE.-COPIA VETTORE ORI IN DEST 
    Sub copia_vettore(ByVal ori() As Double, ByVal dest() As Double)
        dest(0) = ori(0) : dest(1) = ori(1)
    End Sub
    'PROCEDURE DI BASE. INVERTE IL VERSO DEL VETTORE
    Sub invertiversovettore(ByVal t() As Double)
        t(0) = -t(0) : t(1) = -t(1)
    End Sub
    'PROCEDURE DI BASE. FORNISCE IL MODULO DEL VETTORE T (CAMPO VARIABILE := ZONA)
    Function modulo_vettore_(ByVal t() As Double) As Double
        modulo_vettore_ = Math.Sqrt(t(0) * t(0) + t(1) * t(1))
    End Function
    'PROCEDURE DI BASE. VETTORE = PUNTO + VETTORE
    Sub puntopiuvettore(ByVal z0 As Double, ByVal y0 As Double, ByRef z1 As Double, ByRef y1 As Double, ByVal v() As Double)
        z1 = z0 + v(0) : y1 = y0 + v(1)
    End Sub
    'PROCEDURE DI BASE. VETTORE = PUNTO - VETTORE
    Sub puntomenovettore(ByVal z0 As Double, ByVal y0 As Double, ByRef z1 As Double, ByRef y1 As Double, ByVal v() As Double)
        z1 = z0 - v(0) : y1 = y0 - v(1)
    End Sub
    'PROCEDURE DI BASE. funzione segno del prodotto vettoriale tra i vettori u e w
    'restituisce -1 se il prodotto vettoriale è positivo, 0 se il prodotto è 0,
    '1 se negativo
    Function segno_prodotto_vettoriale(ByVal u() As Double, ByVal w() As Double) As Integer
        Dim app1 As Double
        Dim app As Integer

        ' The tolerance applies to the raw cross product, so very short vectors read as parallel.
        app1 = u(0) * w(1) - u(1) * w(0)

        If Math.Abs(app1) < NULLOLOC_geometria Then
            app = 0
        ElseIf app1 < 0 Then
            app = 1
        Else
            app = -1
        End If

        segno_prodotto_vettoriale = app

    End Function
    'PROCEDURE DI BASE. SOMMA DUE VETTORI
    Sub somma_vettori(ByVal u() As Double, ByVal v() As Double, ByVal t() As Double)
        t(0) = u(0) + v(0) : t(1) = u(1) + v(1)
    End Sub
    'PROCEDURE DI BASE. SOMMA TRE VETTORI
    Sub somma_vettori(ByVal u() As Double, ByVal v() As Double, ByVal w() As Double, ByVal t() As Double)
        t(0) = u(0) + v(0) + w(0) : t(1) = u(1) + v(1) + w(1)
    End Sub
    'PROCEDURE DI BASE. TROVA IL VETTORE DALL'ANGOLO RISPETTO ALL'ASSE Z
    'IL PRIMO ARGOMENTO INDICA IL MODULO DI V
    Sub vettore_da_angolo(ByVal Modulo As Double, ByVal ang As Double, ByVal v() As Double)
        v(0) = Modulo * Math.Cos(ang)
        v(1) = Modulo * Math.Sin(ang)
    End Sub
    'PROCEDURE DI BASE. FORNISCE IL VETTORE CHE CONGIUNGE DUE PUNTI (1 E 2)
    Sub vettore_da_segmento(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double)
        v(0) = z1 - z0 : v(1) = y1 - y0
    End Sub
    'PROCEDURE DI BASE. FORNISCE IL VETTORE CHE CONGIUNGE DUE PUNTI (1 E 2) E LO RENDE LUNGO LUNGHEZZA
    Sub vettore_da_segmento_e_fissa_lunghezza(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double, ByVal lunghezza As Double)
        v(0) = z1 - z0 : v(1) = y1 - y0
        Call fissa_lunghezza_vettore(v, lunghezza)
    End Sub
    'PROCEDURE DI BASE. FORNISCE IL VERSORE CHE CONGIUNGE DUE PUNTI (1 E 2)
    Sub versore_da_segmento(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double)
        v(0) = z1 - z0 : v(1) = y1 - y0
        Call fissa_lunghezza_vettore(v, 1)
    End Sub
    'PROCEDURE DI BASE. FORNISCE IL VETTORE ORTOGONALE A V
    Sub vettoreortogonale(ByVal v() As Double, ByVal t() As Double)
        ' Turns v by +90°, counterclockwise: (1,0) gives (0,1).
        t(0) = -v(1) : t(1) = v(0)
    End Sub
    'PROCEDURE DI BASE. FORNISCE IL VETTORE ORTOGONALE A V E LUNGO LUNGHEZZA
    Sub vettoreortogonale_e_fissa_lunghezza(ByVal v() As Double, ByVal t() As Double, ByVal lunghezza As Double)
        Call vettoreortogonale(v, t)
        t(0) = -v(1) : t(1) = v(0)
        Call fissa_lunghezza_vettore(t, lunghezza)
    End Sub
    'PROCEDURE DI BASE. FORNISCE IL VETTORE ORTOGONALE AL SEGMENTO (1 E 2)
    Sub vettore_ortogonale_da_segmento(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double)
        Dim ver(1) As Double
        ' The normal has unit length, or is zero when the two points coincide.
        Call versore_da_segmento(z0, y0, z1, y1, ver)
        Call vettoreortogonale(ver, v)
    End Sub
    'PROCEDURE DI BASE. FORNISCE IL VETTORE ORTOGONALE AL SEGMENTO (1 E 2) E LUNGO LUNGHEZZA
    Sub vettore_ortogonale_da_segmento_e_fissa_lunghezza(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double, ByVal lunghezza As Double)
        Call vettore_ortogonale_da_segmento(z0, y0, z1, y1, v)
        Call fissa_lunghezza_vettore(v, lunghezza)
    End Sub
    'PROCEDURE DI BASE. RESTITUISCE IL PRODOTTO SCALARE DEI VETTORI U E V
    Function prodottoscalare_(ByVal u() As Double, ByVal v() As Double) As Double
        prodottoscalare_ = u(0) * v(0) + u(1) * v(1)
    End Function
    'PROCEDURE DI C.G. DATI TRE PUNTI 2D RESTITUISCE IL CENTRO DEL CERCHIO PASSANTE PER ESSI
    Sub centro_cerchio(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, ByVal y3 As Double, ByRef xc As Double, ByRef yc As Double)
        Dim deter As Double
        Dim determx As Double
        Dim determy As Double
        Dim matr(2, 2) As Double

        matr(0, 0) = x1 * x1 + y1 * y1
        matr(1, 0) = x2 * x2 + y2 * y2
        matr(2, 0) = x3 * x3 + y3 * y3
        matr(0, 1) = y1
        matr(1, 1) = y2
        matr(2, 1) = y3
        matr(0, 2) = 1
        matr(1, 2) = 1
        matr(2, 2) = 1
        determy = -determin3_(matr)
        matr(0, 1) = x1
        matr(1, 1) = x2
        matr(2, 1) = x3
        determx = -determin3_(matr)
        matr(0, 0) = x1
        matr(1, 0) = x2
        matr(2, 0) = x3
        matr(0, 1) = y1
        matr(1, 1) = y2
        matr(2, 1) = y3
        deter = determin3_(matr)
        ' A determinant near zero means the three points lie on one line or coincide. This
        ' threshold is absolute and much smaller than the geometry tolerance. The fallback gives
        ' the midpoint of points 1 and 3 when points 1 and 2 coincide, otherwise the midpoint of
        ' points 1 and 2.
        If Math.Abs(deter) < 1.0E-20 Then
            If lunghezza_segmento_piano_(x1, y1, x2, y2) < NULLOLOC_generico Then
                Call punto_medio_segmento(x1, y1, x3, y3, xc, yc)
            Else
                Call punto_medio_segmento(x1, y1, x2, y2, xc, yc)
            End If
        Else
            'aperto
            xc = -determy / (2 * deter)
            yc = determx / (2 * deter)
        End If
    End Sub
    'PROCEDURE DI C.G.-DATI DUE PUNTI E IL RAGGIO DELL'ARCO CHE CONGIUNGE I PUNTI RESTITUISCE IL CENTRO 
    'IL RAGGIO VIENE SEMPRE PRESO COME POSITIVO E IL SENSO E' DATO DAL VERSO DEL SEGMENTO
    Sub centro_cerchio(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal raggio As Double, ByRef xc As Double, ByRef yc As Double, Optional ByRef ritorno As Integer = 1)

        Dim mv As Double
        Dim vett1(1) As Double
        Dim vp(1) As Double

        ritorno = 1

        mv = lunghezza_segmento_piano_(x1, y1, x2, y2) / 2

        ' No circle of this radius reaches both points when it is shorter than half the chord;
        ' ritorno is 0 and the centre falls back to the chord midpoint.
        If Math.Abs(raggio) < mv Then
            ritorno = 0
            punto_medio_segmento(x1, y1, x2, y2, xc, yc)
            Exit Sub
        End If

        vettore_da_segmento_e_fissa_lunghezza(x1, y1, x2, y2, vett1, mv)
        Call puntopiuvettore(x1, y1, vp(0), vp(1), vett1)
        mv = Math.Sqrt(raggio * raggio - mv * mv)
        ' A positive radius turns the half-chord clockwise, which puts the centre to the right of
        ' the direction from point 1 to point 2; a negative radius puts it to the left. For (0,0),
        ' (2,0) and radius √2 the half chord is 1, the offset is √(2−1)=1 and the centre is
        ' (1,−1).
        Call ruota_vettore_e_fissa_lunghezza(vett1, -Math.PI / 2 * Math.Sign(raggio), mv, 1)
        Call puntopiuvettore(vp(0), vp(1), xc, yc, vett1)

    End Sub
    'PROCEDURE DI C.G. Dati due punti e il raggio dell'arco passante per essi,
    ' calcola la lunghezza dell'arco
    'IL RAGGIO VIENE SEMPRE PRESO COME POSITIVO E IL SENSO E' DATO DAL VERSO DEL SEGMENTO
    Function lunghezzaArco_(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal raggio As Double) As Double
        Dim xc As Double, yc As Double, angPar As Double, angApe As Double

        Call arco_per_due_punti_e_raggio(x1, y1, x2, y2, raggio, xc, yc, angPar, angApe)

        ' The opening is never negative, so the length takes the sign of raggio. When no arc fits,
        ' angApe keeps its starting 0 and the length is 0.
        lunghezzaArco_ = raggio * angApe
    End Function
    'PROCEDURE DI C.G. DATI DUE PUNTI E IL RAGGIO DELL'ARCO CHE CONGIUNGE I PUNTI RESTITUISCE IL CENTRO,
    ' L'ANGOLO PARTENTE E QUELLO APERTURA
    'IL RAGGIO VIENE SEMPRE PRESO COME POSITIVO E IL SENSO E' DATO DAL VERSO DEL SEGMENTO
    Sub arco_per_due_punti_e_raggio(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal raggio As Double, ByRef xc As Double, ByRef yc As Double, ByRef angPar As Double, ByRef angApe As Double, Optional ByRef ritorno As Integer = 1)
        Dim vett1(1) As Double
        Dim vett2(1) As Double

        Call centro_cerchio(x1, y1, x2, y2, raggio, xc, yc, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        Call vettore_da_segmento(xc, yc, x2, y2, vett1)
        Call vettore_da_segmento(xc, yc, x1, y1, vett2)
        ' With a positive radius the arc starts at point 2 and opens counterclockwise to point 1;
        ' with a negative radius it starts at point 1. For the centre (1,−1) above, the start
        ' angle is π/4 and the opening is π/2.
        If (raggio > 0) Then
            angPar = angolo_vettore_(vett1)
            angApe = angolo_travettori_(vett1, vett2)
        Else
            angPar = angolo_vettore_(vett2)
            angApe = angolo_travettori_(vett2, vett1)
        End If
    End Sub
    'PROCEDURE DI C.G. DATI RAGGIO E CENTRO, al limite angPar e angApe di un arco, ricava le coord
    'degli estremi dell'arco
    Sub arco_per_dolmenplan(ByVal raggio As Double, ByVal xc As Double, ByVal yc As Double, ByVal angPar As Double, ByVal angApe As Double, ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double)
        Dim vet(1) As Double

        Call vettore_da_segmento(xc, yc, xc + raggio, yc, vet)
        Call ruota_vettore(vet, angPar)
        Call puntopiuvettore(xc, yc, x1, y1, vet)
        Call ruota_vettore(vet, angApe)
        Call puntopiuvettore(xc, yc, x2, y2, vet)

    End Sub
    'PROCEDURE DI C.G. PER IL CALCOLO DEI PUNTI DI INTERSEZIONE TRA UN ARCO ED UNA RETTA
    'L'ARCO E' DEFINITO PER UN PUNTO , RAGGIO PARTENZA E AMPIEZZA,IL VERSO CONTINUA A PARTITE DALL'ANGPAR
    'LA RETTA PER TRE COEFFICIENTI: A1,B1,C1
    'restituisce gli zero interni all'arco come da calcoli di intersezione_retta_cerchio.
    'manda in errore se a1=b1=0, risetta se ritorno = 0
    'appena un estremo interno all'arco si annulla, lo sposta nella posizione della prima intersezione e riduce il numero degli zeri interni
    'SUB  INTERSEZIONE_RETTA_ARCO()
    Sub intersezioni_retta_arco(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal xc As Double, ByVal yc As Double, ByVal Raggio As Double, ByVal angPar As Double, ByVal angApe As Double, ByRef xint() As Double, ByRef yint() As Double, ByRef nroInt As Integer, Optional ByRef ritorno As Double = 1)

        Dim nrointer As Integer, interno As Integer

        Dim vetI(1) As Double
        Dim ang As Double

        nroInt = 0
        Call intersezioni_retta_cerchio(a1, b1, c1, xc, yc, Raggio, xint, yint, nrointer, ritorno)

        ' ritorno is 0 only when a1 and b1 are both near zero; nroInt is then left at 0 and the
        ' arrays are untouched.
        If ritorno = 0 Then Exit Sub
        ' se sono qui risetta per a1 e b1 null e/o ritorno 0 
        If nrointer = 0 Then Exit Sub

        For interno = 0 To nrointer - 1
            'per ogni candidato vede se è interno all'arco ed eventualmente lo aggiunge
            Call vettore_da_segmento(xc, yc, xint(interno), yint(interno), vetI)
            ang = angolo_vettore_(vetI)
            If ang < angPar - NULLOLOC_angolo Then ang = ang + 2 * Math.PI
            If (ang < angPar + angApe + NULLOLOC_angolo) And (ang > angPar - NULLOLOC_angolo) Then
                nroInt = nroInt + 1
                ' Keeps the points inside the arc packed at the front of the arrays. If only the
                ' second candidate lies on the arc, it is copied into slot 0; a first candidate
                ' inside needs no move.
                If nroInt = 1 And interno = 1 Then
                    'è esterno un estremo
                    xint(0) = xint(1)
                    yint(0) = yint(1)
                End If
            End If
        Next
    End Sub
    'PROCEDURE DI C.G. PER IL CALCOLO DEI PUNTI DI INTERSEZIONE TRA UN ARCO ED UN SEGMENTO
    'L'ARCO E' DEFINITO PER UN PUNTO , RAGGIO PARTENZA E AMPIEZZA
    'SUB INTERSEZIONI_SEGMENTO_ARCO()
    Sub intersezioni_segmento_arco(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xc As Double, ByVal yc As Double, ByVal Raggio As Double, ByVal angPar As Double, ByVal angApe As Double, ByRef xint() As Double, ByRef yint() As Double, ByRef nroInt As Integer, Optional ByRef ritorno As Double = 1)
        Dim a1 As Double, b1 As Double, c1 As Double
        Dim i As Integer, nrointer As Integer

        Dim vetI(1) As Double

        nroInt = 0
        Call retta_per_due_punti(x1, y1, x2, y2, a1, b1, c1)
        Call intersezioni_retta_arco(a1, b1, c1, xc, yc, Raggio, angPar, angApe, xint, yint, nrointer, ritorno)
        If ritorno = 0 Then Exit Sub


        For i = 0 To nrointer - 1
            If punto_su_segmento_(x1, y1, x2, y2, xint(i), yint(i)) = 1 Then
                nroInt = nroInt + 1
                ' Same packing as for the arc: if only the second point also lies on the segment,
                ' it moves into slot 0.
                If nroInt = 1 And i = 1 Then
                    'è esterno un estremo
                    xint(0) = xint(1)
                    yint(0) = yint(1)
                End If
            End If

        Next
    End Sub
    'PROCEDURE DI C.G. PER IL CALCOLO DEI PUNTI DI INTERSEZIONE TRA UN CERCHIO ED UNA RETTA
    'LA RETTA PER TRE COEFFICIENTI: A1,B1,C1
    'MANDA IN USCITA UN VALORE 0 IN CORRISPONDENZA DELL'INTERSEZIONE SE, CIOè QUANDO
    'L'INTERSEZIONE AVVIENE NELL'ESTREMO DEL SEGMENTO. SE A1 E B1 SONO NULLI MANDA IN ERRORE.
    'SUB INTERSEZIONI_RETTA_CERCHIO()
    Sub intersezioni_retta_cerchio(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal xc As Double, ByVal yc As Double, ByVal Raggio As Double, ByRef xint() As Double, ByRef yint() As Double, ByRef nroInt As Integer, Optional ByRef ritorno As Double = 1)
        Dim coeffa As Double, coeffb As Double, coeffc As Double, delta As Double, b0 As Double, a0 As Double
        ritorno = 1.0#
        If Math.Abs(a1) < NULLOLOC_geometria And Math.Abs(b1) < NULLOLOC_geometria Then
            'errore
            nroInt = 0
            ritorno = 0.0#
            Exit Sub
        End If

        ' A near-zero b1 means a vertical line x = −c1/a1, which the slope form below cannot
        ' express.
        If Math.Abs(b1) < NULLOLOC_geometria Then
            'retta verticale
            b0 = -c1 / a1  'termine noto
            delta = Raggio * Raggio - (b0 - xc) ^ 2
            If delta < -NULLOLOC_geometria Then
                'caso sia senza intersezione
                nroInt = 0
            ElseIf delta < NULLOLOC_geometria Then
                'tangenza
                nroInt = 1
                ' Both slots get filled even for one point, so xint and yint need at least two
                ' elements. With no intersection they are not written at all.
                xint(0) = b0 : yint(0) = yc
                xint(1) = xint(0) : yint(1) = yint(0)
            Else
                'secante
                nroInt = 2
                xint(0) = b0 : yint(0) = yc + Math.Sqrt(delta)
                xint(1) = b0 : yint(1) = yc - Math.Sqrt(delta)
            End If
        Else
            'retta non verticale
            a0 = -a1 / b1  'm
            b0 = -c1 / b1  'q

            coeffa = a0 * a0 + 1
            coeffb = 2 * a0 * b0 - 2 * a0 * yc - 2 * xc
            coeffc = b0 * b0 + yc * yc - 2 * b0 * yc + xc * xc - Raggio * Raggio
            delta = coeffb * coeffb - 4 * coeffa * coeffc

            ' The tolerance applies to the discriminant itself, not to a distance, so what counts
            ' as tangent depends on the scale of the coordinates.
            If delta < -NULLOLOC_geometria Then
                'caso sia senza intersezione
                nroInt = 0
            ElseIf delta < NULLOLOC_geometria Then
                'tangenza
                nroInt = 1
                xint(0) = -coeffb / (2 * coeffa)
                yint(0) = a0 * xint(0) + b0
                xint(1) = xint(0)
                yint(1) = yint(0)
            Else
                'secante
                nroInt = 2
                xint(0) = (-coeffb + Math.Sqrt(delta)) / (2 * coeffa)
                yint(0) = a0 * xint(0) + b0
                xint(1) = (-coeffb - Math.Sqrt(delta)) / (2 * coeffa)
                yint(1) = a0 * xint(1) + b0
            End If
        End If

    End Sub
    'PROCEDURE DI C.G. PER IL CALCOLO DEI PUNTI DI INTERSEZIONE TRA DUE CERCHI
    'SUB INTERSEZIONE_CERCHI()
    Sub intersezioni_cerchi(ByVal xc1 As Double, ByVal yc1 As Double, ByVal rc1 As Double, ByVal xc2 As Double, ByVal yc2 As Double, ByVal rc2 As Double, ByRef xint() As Double, ByRef yint() As Double, ByRef nroInt As Integer)

        Dim d As Double, dd As Double, v1(1) As Double, v2(1) As Double

        nroInt = 0
        dd = lunghezza_segmento_piano_(xc1, yc1, xc2, yc2)
        ' Concentric circles, identical ones included, always report no intersection.
        If dd < NULLOLOC_generico Then
            'unico cerchio , nessuna intersezione
            nroInt = 0
            Exit Sub
        End If

        If Math.Abs(dd - (rc1 + rc2)) < NULLOLOC_generico Then
            'cerchi tangenti all'esterno
            Call vettore_da_segmento_e_fissa_lunghezza(xc1, yc1, xc2, yc2, v1, rc1)
            Call puntopiuvettore(xc1, yc1, xint(0), yint(0), v1)
            nroInt = 1
            xint(1) = xint(0)
            yint(1) = yint(0)

            Exit Sub
        End If

        ' Circle 1 lies inside circle 2 and touches it. The contact point is at distance rc2 from
        ' centre 2, in the direction of centre 1.
        If Math.Abs(rc2 - (rc1 + dd)) < NULLOLOC_generico Then
            'cerchi tangenti all'interno lato 1
            Call vettore_da_segmento_e_fissa_lunghezza(xc2, yc2, xc1, yc1, v1, rc2)
            Call puntopiuvettore(xc2, yc2, xint(0), yint(0), v1)
            nroInt = 1
            xint(1) = xint(0)
            yint(1) = yint(0)
            Exit Sub
        End If

        If Math.Abs(rc1 - (rc2 + dd)) < NULLOLOC_generico Then
            'cerchi tangenti all'interno lato 2
            Call vettore_da_segmento_e_fissa_lunghezza(xc1, yc1, xc2, yc2, v1, rc1)
            Call puntopiuvettore(xc1, yc1, xint(0), yint(0), v1)
            nroInt = 1
            xint(1) = xint(0)
            yint(1) = yint(0)
            Exit Sub
        End If

        ' The tangency checks run first, so a near-tangent case within tolerance yields one point
        ' rather than falling through to this exit.
        If dd > rc1 + rc2 Or rc2 > dd + rc1 Or rc1 > dd + rc2 Then  'ritorna quando non si hanno punti
            nroInt = 0
            Exit Sub
        End If


        dd = lunghezza_segmento_piano_(xc1, yc1, xc2, yc2)

        'angolo interno ad (xc1,yc1)
        d = Math.Acos((rc1 * rc1 + dd * dd - rc2 * rc2) / (2 * rc1 * dd))

        Call vettore_da_segmento_e_fissa_lunghezza(xc1, yc1, xc2, yc2, v1, rc1)
        Call copia_vettore(v1, v2)
        Call ruota_vettore(v1, d)
        Call ruota_vettore(v2, -d)

        nroInt = 2
        Call puntopiuvettore(xc1, yc1, xint(0), yint(0), v1)
        Call puntopiuvettore(xc1, yc1, xint(1), yint(1), v2)
    End Sub
    'PROCEDURE DI C.G. trova limiti arco per due punti con raggio e con il centro
    'nb: l'arco non è detto che viaggi dalla stessa parte del segmento che lo unisce
    Sub limitiArcPerDuePunti(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal raggio As Double, Optional ByRef xmin As Double = 0, Optional ByRef xmax As Double = 0, Optional ByRef ymin As Double = 0, Optional ByRef ymax As Double = 0, Optional ByVal aggiornaValori As Integer = 0)

        Dim xc As Double, yc As Double, angPar As Double, angApe As Double

        Call arco_per_due_punti_e_raggio(x1, y1, x2, y2, raggio, xc, yc, angPar, angApe)
        Call limitiArco(xc, yc, Math.Abs(raggio), angPar, angApe, xmin, xmax, ymin, ymax, aggiornaValori)

    End Sub
    'PROCEDURE DI C.G.con angApe è positivo
    'trova valori limite arco
    Sub limitiArco(ByVal xc As Double, ByVal yc As Double, ByVal raggio As Double, ByVal angIni As Double, ByVal angApe As Double, Optional ByRef xmin As Double = 0, Optional ByRef xmax As Double = 0, Optional ByRef ymin As Double = 0, Optional ByRef ymax As Double = 0, Optional ByVal aggiornaValori As Integer = 0)
        Dim xp As Double, yp As Double, angFin As Double
        ' Angles above 2π are reduced by one turn only; angApe is taken as positive.
        If angIni > 2 * Math.PI Then angIni = angIni - 2 * Math.PI
        angFin = angIni + angApe
        If angFin > 2 * Math.PI Then angFin = angFin - 2 * Math.PI

        xp = xc + raggio * Math.Cos(angIni)
        yp = yc + raggio * Math.Sin(angIni)
        ' aggiornaValori = 0 starts a new box from the start point. Any other value widens the box
        ' already passed in, so several arcs can build up one box.
        If aggiornaValori = 0 Then
            xmin = xp
            ymin = yp
            xmax = xmin
            ymax = ymin
        Else
            xmin = Math.Min(xmin, xp)
            ymin = Math.Min(ymin, yp)
            xmax = Math.Max(xmax, xp)
            ymax = Math.Max(ymax, yp)
        End If

        xp = xc + raggio * Math.Cos(angFin)
        yp = yc + raggio * Math.Sin(angFin)
        xmin = Math.Min(xmin, xp)
        ymin = Math.Min(ymin, yp)
        xmax = Math.Max(xmax, xp)
        ymax = Math.Max(ymax, yp)

        'ricerca massimi e minimi
        If (angIni < Math.PI / 2 And angFin > Math.PI / 2) Or (angFin < angIni And (angIni < Math.PI / 2 Or angFin > Math.PI / 2)) Then
            'presente massimo in y
            ymax = Math.Max(ymax, yc + raggio)
        End If

        If (angIni < Math.PI And angFin > Math.PI) Or (angFin < angIni And (angIni < Math.PI Or angFin > Math.PI)) Then
            'presente minimo in x
            xmin = Math.Min(xmin, xc - raggio)
        End If

        If (angIni < 3 * Math.PI / 2 And angFin > 3 * Math.PI / 2) Or (angFin < angIni And (angIni < 3 * Math.PI / 2 Or angFin > 3 * Math.PI / 2)) Then
            'presente minimo in y
            ymin = Math.Min(ymin, yc - raggio)
        End If

        ' An end angle below the start angle means the arc wraps past angle 0, so it passes the
        ' rightmost point of the circle.
        If angIni < 2 * Math.PI And angFin > 0 And angFin < angIni Then
            'presente massimo in x
            xmax = Math.Max(xmax, xc + raggio)
        End If

    End Sub
    'PROCEDURE DI C.G. PER CALCOLARE IL PUNTO MEDIO DI UN SEGMENTO
    Sub punto_medio_segmento(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByRef xm As Double, ByRef ym As Double)
        xm = (x1 + x2) / 2
        ym = (y1 + y2) / 2
    End Sub
    'PROCEDURE DI G.C. DATI DUE PUNTI RISALGO AI COEFFICIENTI DELLA RETTA. NON SI PUO' TROVARE
    'bi1.E I COEFF. DI UNA RETTA VERTICALE PER QUESTA PROCEDURE (SI MANDA IN ERRORE)
    Sub retta_per_due_punti(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByRef a1 As Double, ByRef b1 As Double, ByRef c1 As Double)
        ' Gives a·x + b·y + c = 0 through both points. For (0,0),(2,2): a=2, b=−2, c=0. Coinciding
        ' points give a = b = 0, which the intersection routines treat as an error.
        a1 = y2 - y1
        b1 = x1 - x2
        c1 = -b1 * y1 - a1 * x1
    End Sub
    'PROCEDURE DI C.G. TROVA PUNTO INTERSEZIONE TRA DUE RETTE
    'SENZA CONTROLLARE LA COMPATIBILITA'DEI SEGMENTI
    Sub intersezione_rette(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal a2 As Double, ByVal b2 As Double, ByVal c2 As Double, ByRef xint As Double, ByRef yint As Double, Optional ByRef parallele As Integer = 0)
        Dim d As Double
        ' Cramer's rule on a1·x + b1·y = −c1 and a2·x + b2·y = −c2. The parallel test applies to
        ' the raw determinant, so it depends on how large the coefficients are.
        d = (a1 * b2 - a2 * b1)
        If Math.Abs(d) < NULLOLOC_generico Then
            'sono parallele o coincidenti
            parallele = 1
            Exit Sub
        End If
        xint = (c2 * b1 - c1 * b2) / d
        yint = (c1 * a2 - c2 * a1) / d
    End Sub
    'PROCEDURE DI C.G. TROVA PUNTO INTERSEZIONE TRA DUE RETTE PER QUATTRO PUNTI
    'SENZA CONTROLLARE LA COMPATIBILITA'DEI SEGMENTI
    'SE LE RETTE NON SONO PARALLELE I COEFFICIENTI APP1,APP2 RESTITUISCONO COMPATIBILITA'
    'QUALI PARALLELO=0
    Sub intersezione_rette(ByVal xp1 As Double, ByVal yp1 As Double, ByVal xp2 As Double, ByVal yp2 As Double, ByVal xs1 As Double, ByVal ys1 As Double, ByVal xs2 As Double, ByVal ys2 As Double, ByRef xint As Double, ByRef yint As Double, Optional ByRef parallele As Integer = 0)
        Dim a1 As Double
        Dim b1 As Double
        Dim c1 As Double
        Dim a2 As Double
        Dim b2 As Double
        Dim c2 As Double

        Call retta_per_due_punti(xp1, yp1, xp2, yp2, a1, b1, c1)
        Call retta_per_due_punti(xs1, ys1, xs2, ys2, a2, b2, c2)
        Call intersezione_rette(a1, b1, c1, a2, b2, c2, xint, yint, parallele)
    End Sub
    'FUNZIONE DI C.G. BINARIA . TROVA PUNTO INTERSEZIONE TRA DUE SEGMENTI VERIFICANDO LA COMPATIBILITA'. 
    'RESTITUISCE IL PUNTO INERSEZIONE_SEGMENTI_
    'PARALLELE=O SE LE RETTE NON SONO PARALLELE 1 QUANDO SONO PARALLELE E SOVRAPPOSTE. 
    'NORMALMENTE L'UTENTE DEVE FARE DEI CONTROLLI SULLE PARALLELE E SI CONSIGLIA DI USARE
    'UNA SUA FUNZIONE CHE DEVE CONTROLLARE SE LE RETTE NON SONO PARALLELE PRIMA DI ARRIVARE
    'QUI. L'ULTIMO CONSIGLIO E QUELLO DI NON FARE I CONTROLLI PER POI USARE QUESTA PROCEDURA
    'in basso una serie di controlli controlla la compatibiltà san base all'interscezione
    Function intersezione_segmenti_(ByVal xp1 As Double, ByVal yp1 As Double, ByVal xp2 As Double, ByVal yp2 As Double, ByVal xs1 As Double, ByVal ys1 As Double, ByVal xs2 As Double, ByVal ys2 As Double, Optional ByRef xint As Double = 0, Optional ByRef yint As Double = 0, Optional ByRef parallele As Integer = 0, Optional ByRef estremi As Integer = 0) As Integer
        Dim app0 As Double
        Dim app1 As Double
        Dim app2 As Double

        estremi = 0

        app0 = distanza_punto_segmento_(xp1, yp1, xp2, yp2, xs1, ys1)
        '--------------------------------------------------
        If app0 < NULLOLOC_geometria Then
            'xs1,ys1 giace sul segmento p
            estremi = 1
            xint = xs1
            yint = ys1
        Else
            app0 = distanza_punto_segmento_(xp1, yp1, xp2, yp2, xs2, ys2)
            '--------------------------------------------------
            If app0 < NULLOLOC_geometria Then
                'xs2,ys2 giace sul segmento p
                estremi = 1
                xint = xs2
                yint = ys2
            Else
                app0 = distanza_punto_segmento_(xs1, ys1, xs2, ys2, xp1, yp1)
                '--------------------------------------------------
                If app0 < NULLOLOC_geometria Then
                    'xp1,yp1 giace sul segmento s
                    estremi = 1
                    xint = xp1
                    yint = yp1
                Else
                    'controllo altro valore---------solo per intersezione
                    app0 = distanza_punto_segmento_(xs1, ys1, xs2, ys2, xp2, yp2)
                    '--------------------------------------------------
                    If app0 < NULLOLOC_geometria Then
                        'xp2,yp2 giace sul segmento s
                        estremi = 1
                        xint = xp2
                        yint = yp2
                    End If
                End If
            End If
        End If
        Call intersezione_rette(xp1, yp1, xp2, yp2, xs1, ys1, xs2, ys2, xint, yint, parallele)
        If estremi = 0 Then
            If parallele = 0 Then
                app1 = distanza_punto_segmento_(xp1, yp1, xp2, yp2, xint, yint)
                app2 = distanza_punto_segmento_(xs1, ys1, xs2, ys2, xint, yint)
                ' Without end-point contact, the crossing of the two lines must lie on both
                ' segments within tolerance.
                If app1 < NULLOLOC_geometria AndAlso app2 < NULLOLOC_geometria Then
                    intersezione_segmenti_ = 1
                Else
                    intersezione_segmenti_ = 0
                End If
            Else
                intersezione_segmenti_ = 0
            End If
        Else
            intersezione_segmenti_ = 1
        End If
    End Function
    'PROCEDURE DI C.G. DATA LA RETTA PASSANTE PER IL PUNTO RISALGO AI COEFFICIENTI DELLA 2A RETTA.
    Sub retta_perpendicolare_per_punto(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal x1 As Double, ByVal y1 As Double, ByRef a2 As Double, ByRef b2 As Double, ByRef c2 As Double)
        ' The normal (a1,b1) becomes the direction, and c2 makes the line pass through (x1,y1). c1
        ' plays no part.
        a2 = b1
        b2 = -a1
        c2 = a1 * y1 - b1 * x1
    End Sub
    'PROCEDURE DI C.G. CALCOLA I COEFFICIENTI DI UNA RETTA PARALLELA AD UNA DATA
    Sub retta_parallela(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal distanza As Double, ByRef a1 As Double, ByRef b1 As Double, ByRef c1 As Double, Optional ByVal dove As Integer = 0)
        Call retta_per_due_punti(x1, y1, x2, y2, a1, b1, c1)
        If dove = 1 Then distanza = -distanza
        ' Shifts c so that every point of the original line has signed value distanza against the
        ' new line. For (0,0),(1,0) and distanza 2 the result is y = 2; with dove = 1 it is y =
        ' −2.
        c1 = distanza * Math.Sqrt(a1 * a1 + b1 * b1) - (a1 * x1 + b1 * y1)
    End Sub
    'funzione tri che restituisce le rette quasi parallele se il loro delta angolo è tra 0 e 45, non essendoci
    'comproblemi con la periodicità, i due valori vengono modificati e ricondotti nel range -90, + 90
    'NB: gli angoli sono in rad, anche angToll è in rad
    Function rette_quasi_parallele_(ByVal ang1 As Double, ByVal ang2 As Double, Optional ByVal angToll As Double = Math.PI / 4) As Boolean
        'normalizza angoli
        Dim app As Double

        ' Directions that differ by π describe the same line, so 0 and π both normalise to 0 and
        ' count as parallel.
        app = Math.Abs(normalizza_angolo_retta_(ang1) - normalizza_angolo_retta_(ang2))
        If app > Math.PI / 2 Then app = Math.PI - app
        If app <= angToll Then
            rette_quasi_parallele_ = True
        Else
            rette_quasi_parallele_ = False
        End If
    End Function
    'riconduce gli angoli nel range +-PI/2
    Function normalizza_angolo_retta_(ByVal angolo As Double) As Double
        Dim cont As Integer = 0

        ' Range is (−π/2, π/2]. The loop stops after four shifts of π, so inputs beyond π/2 + 4π,
        ' or below −π/2 − 4π, come back only partly reduced.
        Do While True
            If angolo <= -Math.PI / 2.0# Then
                angolo += Math.PI
            ElseIf angolo > Math.PI / 2.0# Then
                angolo -= Math.PI
            Else
                Exit Do
            End If
            cont += 1
            If cont > 3 Then
                'non è normalmente possibile
                Exit Do
            End If
        Loop

        normalizza_angolo_retta_ = angolo
    End Function
    'PROCEDURE DI C.G. PER CALCOLARE LA PROIEZIONE  DI UN PUNTO SU UNA RETTA ANCHE INFINITA
    Sub proiezione_punto_su_retta(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal xpun As Double, ByVal ypun As Double, ByRef xint As Double, ByRef yint As Double)
        Dim a2 As Double, b2 As Double, c2 As Double
        Call retta_perpendicolare_per_punto(a1, b1, c1, xpun, ypun, a2, b2, c2)
        ' The perpendicular always meets a proper line. Only when a1 = b1 = 0 are xint and yint
        ' left unchanged.
        Call intersezione_rette(a1, b1, c1, a2, b2, c2, xint, yint)
    End Sub
    ''''
    '''' FUNZIONI DI GEOMETRIA DEL PIANO
    ''''
    'PROCEDURE DI C.G. PER CALCOLARE LA PROIEZIONE  DI UN PUNTO SU UNA RETTA PER DUE PUNTI
    Sub proiezione_punto_su_retta(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xpun As Double, ByVal ypun As Double, ByRef xint As Double, ByRef yint As Double)
        Dim aago As Double, bago As Double, cago As Double, agop As Double, bagop As Double, cagop As Double

        Call retta_per_due_punti(x1, y1, x2, y2, aago, bago, cago)
        Call retta_perpendicolare_per_punto(aago, bago, cago, xpun, ypun, agop, bagop, cagop)
        Call intersezione_rette(aago, bago, cago, agop, bagop, cagop, xint, yint)
    End Sub
    'FUNZIONE DI C.G. PER CALCOLARE LA DISTANZA TRA PUNTO E RETTA 
    Function distanza_punto_retta_(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal xpun As Double, ByVal ypun As Double) As Double
        Dim xinte As Double, yinte As Double

        Call proiezione_punto_su_retta(a1, b1, c1, xpun, ypun, xinte, yinte)
        distanza_punto_retta_ = lunghezza_segmento_piano_(xpun, ypun, xinte, yinte)
    End Function
    'FUNZIONE DI C.G. PER CALCOLARE LA DISTANZA TRA PUNTO E RETTA 
    Function distanza_punto_retta_(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xpun As Double, ByVal ypun As Double) As Double
        Dim a1 As Double, b1 As Double, c1 As Double
        Dim xinte As Double, yinte As Double

        Call retta_per_due_punti(x1, y1, x2, y2, a1, b1, c1)
        Call proiezione_punto_su_retta(a1, b1, c1, xpun, ypun, xinte, yinte)
        distanza_punto_retta_ = lunghezza_segmento_piano_(xpun, ypun, xinte, yinte)
    End Function
    'CALCOLO IL PUNTO PIù VICINO IN UN SEGMENTO E DA IL VALORE DELLA DISTANZA
    Function distanza_punto_segmento_(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xpun As Double, ByVal ypun As Double, Optional ByRef xint As Double = 0, Optional ByRef yint As Double = 0) As Double
        Dim a1 As Double, b1 As Double, c1 As Double

        Call retta_per_due_punti(x1, y1, x2, y2, a1, b1, c1)
        Call proiezione_punto_su_retta(a1, b1, c1, xpun, ypun, xint, yint)
        a1 = lunghezza_segmento_piano_(xint, yint, x1, y1)
        b1 = lunghezza_segmento_piano_(xint, yint, x2, y2)
        c1 = lunghezza_segmento_piano_(x1, y1, x2, y2)
        ' The projection lies inside the segment when its distances to the two ends add up to the
        ' segment length. Otherwise the nearest end is returned, and on a tie it is end 2.
        If Math.Abs(c1 - (a1 + b1)) < NULLOLOC_geometria Then
            'proiezione interna
            a1 = lunghezza_segmento_piano_(xpun, ypun, xint, yint)
            distanza_punto_segmento_ = a1
        Else
            'proiezione esterna
            'ritorna punto estremo
            a1 = lunghezza_segmento_piano_(xpun, ypun, x1, y1)
            b1 = lunghezza_segmento_piano_(xpun, ypun, x2, y2)
            If a1 < b1 Then
                xint = x1
                yint = y1
                distanza_punto_segmento_ = a1
            Else
                xint = x2
                yint = y2
                distanza_punto_segmento_ = b1
            End If
        End If
    End Function
    '
    '-controlla se un punto appartiene ad un segmento-
    'la funzione restituisce 1 quando xpun,ypun appartengono al segmento x1,y1,x2,y2 con una approssimazione
    'su NULLOLOC_geometria
    Function punto_su_segmento_(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal xpun As Double, ByVal ypun As Double) As Integer
        Dim app As Double
        app = distanza_punto_segmento_(x1, y1, x2, y2, xpun, ypun)
        If app < NULLOLOC_geometria Then
            punto_su_segmento_ = 1
        Else
            punto_su_segmento_ = 0
        End If
    End Function
    'orienta il segmento da sinistra a destra, o dal basso in alto se verticale.
    'ritorna 1 se gli estremi vengono scambiati, 0 altrimenti
    Function orientaSegmento_(ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double) As Integer
        ' A horizontal gap within tolerance counts as vertical, and then only the y order decides.
        If (Math.Abs(x2 - x1) > NULLOLOC_geometria AndAlso x2 < x1) OrElse (Math.Abs(x2 - x1) <= NULLOLOC_geometria AndAlso y2 < y1) Then
            scambio(x1, x2)
            scambio(y1, y2)
            orientaSegmento_ = 1
        Else
            orientaSegmento_ = 0
        End If
    End Function
End Module
End Namespace
