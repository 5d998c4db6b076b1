''' <summary>
''' Plane-geometry helpers for points given as coordinate pairs and vectors held as Double arrays
''' (index 0 horizontal, index 1 vertical), with 0.000001 used throughout as the zero tolerance. The
''' Subs write their results into the elements of the arrays passed to them, so callers see the
''' change even though the arrays are passed ByVal. RegionMember_ classifies a point against a
''' polygon by counting where a horizontal ray crosses its edges. dati_arco chains the vector
''' helpers to find an arc's centre, its end angles and how many steps to draw it in, and
''' angolo_vettore_ keeps every angle in [0, 2π).
''' </summary>
Module VarieFunzioni

    Function Lunghezza_Segmento_Piano_(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        ' Euclidean distance between two points, e.g. (0,0) and (3,4) give 5.
        Lunghezza_Segmento_Piano_ = Math.Sqrt((x1 - x2) * (x1 - x2) + (y1 - y2) * (y1 - y2))
    End Function

    ''' <summary>
    ''' Dato in ingresso la lista delle coordinate dei vertici di un poligono da verificare se un punto
    ''' in ingresso appartiene all'area poligonale racchiusa dal poligono, la funzione CHECK REGION 
    ''' MEMBERSHIP fornisce in uscita una variabile intera che vale:
    ''' = 0  se il punto non appartiene all'area racchiusa dal poligono (esterno)
    ''' = 1  se il punto appartiene alla suddetta area (interno)
    ''' = 2  se il punto cade su una linea del perimetro poligonale
    ''' </summary>
    ''' <param name="xPt">[in] Coordinata orizzontale del punto da verificare (in cm)</param>
    ''' <param name="yPt">[in] Coordinata verticale del punto da verificare (in cm)</param>
    ''' <param name="nLineReg">[in] numero dei lati del poligono</param>
    ''' <param name="XLReg">[in] coordinate orizzontali dei vertici del poligono</param>
    ''' <param name="YLReg">[in] coordinate verticali dei vertici del poligono</param>
    ''' <returns>codice attributo: 0 = esterno ; 1 = interno; 2 = bordo</returns>
    ''' <remarks></remarks>
    Function RegionMember_(ByVal xPt As Double, ByVal yPt As Double, ByVal nLineReg As Integer, ByVal XLReg() As Double, ByVal YLReg() As Double) As Integer
        ' Vertices are read from indices 1 to nLineReg, so index 0 of XLReg and YLReg is ignored.
        ' Edge i runs from vertex i to vertex i+1.
        Dim RegionMember As Integer
        Dim Int1 As Integer, i As Integer, flag As Integer
        Dim raggx As Double, raggy As Double, aux As Double
        Dim x1 As Integer

        ' RegionMember counts crossings of the ray that starts at the point and runs towards
        ' greater x. flag starts as 1 (inside) and is lowered to 0 after the loop if the count is
        ' even.
        RegionMember = 0
        ' Int1 holds a pending vertex hit: 0 means none, 1 means the edge's midpoint lay above the
        ' ray, -1 means below.
        Int1 = 0
        flag = 1

        For i = 1 To nLineReg
            Dim xa As Double, ya As Double, xb As Double, yb As Double
            '
            'take care of perimeter point
            '
            xa = XLReg(i)
            ya = YLReg(i)
            ' The last edge closes the polygon back to vertex 1.
            If i = nLineReg Then
                xb = XLReg(1)
                yb = YLReg(1)
            Else
                xb = XLReg(i + 1)
                yb = YLReg(i + 1)
            End If

            raggx = Math.Abs(xa - xb)
            '
            raggy = Math.Abs(ya - yb)

            ' Only edges that are not horizontal can cross the ray; horizontal ones are tested
            ' only for the point lying on them.
            If raggy > 0.000001 Then
                If Math.Abs(yPt - ya) > 0.000001 And Math.Abs(yPt - yb) > 0.000001 Then

                    ' x where the edge meets the ray's height, by linear interpolation, e.g. edge
                    ' (0,0)-(4,2) with yPt=1 gives aux=2.
                    aux = ((yPt - ya) / (yb - ya)) * (xb - xa) + xa
                ElseIf Math.Abs(yPt - ya) <= 0.000001 Then
                    aux = xa
                ElseIf Math.Abs(yPt - yb) <= 0.000001 Then
                    aux = xb
                End If


                'check ch1 e ch2  e ch3  e ch4

                If (Math.Abs(xa - aux) - raggx <= 0.000001) And (Math.Abs(xb - aux) - raggx <= 0.000001) And _
                    (Math.Abs(ya - yPt) - raggy <= 0.000001) And (Math.Abs(yb - yPt) - raggy <= 0.000001) Then

                    ' A crossing counts only if it lies to the right of the point by more than the
                    ' tolerance. This check runs only after aux and yPt are confirmed inside the
                    ' edge's bounding box.
                    If aux >= (xPt + 0.000001) Then
                        ' The ray passes exactly through a vertex that two edges share, so the two
                        ' hits are paired through Int1. If both edges lie on the same side of the
                        ' ray, the count rises by 2, leaving its parity unchanged. If they lie on
                        ' opposite sides, it rises by 1, as for a true crossing.
                        If (Math.Abs(aux - xa) < 0.000001 And Math.Abs(yPt - ya) < 0.000001) Or (Math.Abs(aux - xb) < 0.000001 And Math.Abs(yPt - yb) < 0.000001) Then
                            If Int1 = 0 Then
                                RegionMember = RegionMember + 1
                                If ((yb + ya) / 2 - yPt > 0) Then
                                    Int1 = 1
                                Else
                                    Int1 = -1
                                End If
                            ElseIf Int1 = 1 Then
                                If ((yb + ya) / 2 - yPt > 0) Then
                                    RegionMember = RegionMember + 1
                                    Int1 = 0
                                Else
                                    Int1 = 0
                                End If
                            ElseIf Int1 = -1 Then
                                If ((yb + ya) / 2 - yPt > 0) Then
                                    Int1 = 0
                                Else
                                    RegionMember = RegionMember + 1
                                    Int1 = 0
                                End If
                            End If
                        Else
                            ' A plain crossing inside the edge counts once and clears any pending
                            ' vertex state.
                            RegionMember = RegionMember + 1
                            Int1 = 0
                        End If
                    ElseIf Math.Abs(aux - xPt) < 0.000001 Then
                        ' The crossing x equals the point's x, so the point is on the perimeter
                        ' and the result is 2 at once.
                        flag = 2
                        GoTo jump_fuori
                    End If
                End If
            Else
                ' A horizontal edge contains the point when the heights match and the point's x
                ' lies within the edge's x-span.
                If Math.Abs(yPt - ya) < 0.000001 And Math.Abs(xa - xPt) - raggx <= 0.000001 And _
                    Math.Abs(xb - xPt) - raggx <= 0.000001 Then
                    flag = 2
                    GoTo jump_fuori
                End If
            End If

            If i = 1 Then
                ' The pending state after the first edge is kept so it can be compared with the
                ' state left when the loop ends.
                x1 = Int1
            End If
        Next i

        If x1 * Int1 = -1 Then
            ' When the first-edge state and the final state have opposite signs (product -1), one
            ' crossing is taken off the count.
            RegionMember = RegionMember - 1
        End If

        ' Parity test: 3 crossings gives Int(1.5)=1, which is not 1.5, so flag stays 1 (inside); 2
        ' or 0 crossings give 0 (outside).
        If Int(RegionMember / 2) = RegionMember / 2 Then
            flag = 0
        End If

        'check if point is inside contour 

jump_fuori:
        ' Boundary hits jump straight here with flag = 2.
        Return flag

    End Function

    ''' <summary>
    ''' Outputs are the centre (zc,yc), the angles a0 and a1 of the vectors from the centre to the
    ''' end and start points, the start angle aini, the per-step angle aset, and the step count
    ''' nset. A negative radius swaps the endpoints and gives a positive step; a positive radius
    ''' starts at a1 and gives a negative step.
    ''' </summary>
    Sub dati_arco(ByVal dismaxarc As Double, ByVal sudmaxarc As Integer, ByVal sudminarc As Integer, _
                 ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal raggio As Double, _
                 ByRef zc As Double, ByRef yc As Double, ByRef a0 As Double, ByRef a1 As Double, _
                 ByRef aini As Double, ByRef aset As Double, ByRef nset As Integer)
        'calcolo le caratteristiche per disegnare e scrivere l'arco

        Dim orario As Integer
        Dim delta As Double
        Dim u(2), vm(2) As Double

        If (Math.Abs(raggio) < 0.000001) Then
            ' A zero radius yields nset = 0 and leaves the other outputs untouched.
            nset = 0
            Exit Sub
        End If

        If (raggio < 0.0) Then
            orario = 0
            raggio = -raggio
            delta = z0
            z0 = z1
            z1 = delta
            delta = y0
            y0 = y1
            y1 = delta
        Else
            orario = 1
        End If

        ' The centre is found by moving from the start point along half the chord (u), then along
        ' the chord rotated -90° (vm) by sqrt(r²-h²). E.g. (0,0) to (2,0) with radius √2 gives
        ' u=(1,0), vm=(0,-1) and centre (1,-1).
        vettore_da_segmento(z0, y0, z1, y1, u)
        delta = Lunghezza_Segmento_Piano_(z0, y0, z1, y1) / 2
        fissa_lunghezza_vettore(u, delta, 0)
        vettoreortogonale(u, vm)
        invertiversovettore(vm)
        ' Math.Abs keeps the root real when the half chord exceeds the radius.
        delta = Math.Sqrt(Math.Abs(raggio * raggio - delta * delta))
        fissa_lunghezza_vettore(vm, delta, 0)

        puntopiuvettore(z0, y0, zc, yc, u)
        puntopiuvettore(zc, yc, zc, yc, vm)
        vettore_da_segmento(zc, yc, z1, y1, u)
        vettore_da_segmento(zc, yc, z0, y0, vm)

        a0 = angolo_vettore_(u)
        a1 = angolo_vettore_(vm)

        ' Angle subtended by one segment of length dismaxarc, since arc length = radius × angle.
        delta = dismaxarc / Math.Abs(raggio)
        aset = a1 - a0

        ' Sweep from a0 to a1 brought into [0, 2π).
        If (aset < 0) Then
            aset = aset + 2 * Math.PI
        End If

        ' E.g. a sweep of π/2, radius 100 and dismaxarc 10 give a step of 0.1, and CInt(15.7)+1 =
        ' 17. The count is then clamped between sudminarc and sudmaxarc.
        nset = CInt(aset / delta) + 1

        If (nset > sudmaxarc) Then
            nset = sudmaxarc      'nr. segmenti e di punti da disegnare
        Else
            If (nset < sudminarc) Then
                nset = sudminarc
            End If
        End If

        ' aset becomes the signed angle of a single step.
        If (orario = 1) Then
            aini = a1
            aset = -aset / nset
        Else
            aini = a0
            aset = aset / nset
        End If

    End Sub

    Function vettore_interno_da_angoli_(ByVal a1 As Double, ByVal a2 As Double, ByVal Ai As Double) As Integer
        vettore_interno_da_angoli_ = 0
        ' Ai is inside the counterclockwise range from a1 to a2. When a2 < a1 the range wraps past
        ' zero, so Ai must lie in [0, a2) or from a1 up to the fixed upper bound.
        If a2 >= a1 And Ai < a2 + 0.000001 And Ai > a1 - 0.000001 Then
            vettore_interno_da_angoli_ = 1
        ElseIf a2 < a1 AndAlso ((Ai < a2 And Ai > -0.000001) Or (Ai > a1 - 0.000001 And Ai < 6.283186307179586)) Then
            vettore_interno_da_angoli_ = 1
        End If
    End Function

    Function angolo_travettori_(ByVal u() As Double, ByVal v() As Double) As Double
        ' Counterclockwise angle from u to v, e.g. π/2 to π/4 gives 7π/4.
        angolo_travettori_ = angolo_vettore_(v) - angolo_vettore_(u)
        If angolo_travettori_ < 0 Then
            angolo_travettori_ = angolo_travettori_ + 2 * Math.PI
        End If
    End Function

    Function angolo_vettore_(ByVal v() As Double) As Double
        ' Atan only covers (-π/2, π/2), so quadrants are corrected, e.g. (-1,-1) becomes π/4+π =
        ' 5π/4 and (1,-1) becomes -π/4+2π = 7π/4. A vertical or zero vector is handled separately;
        ' zero gives 3π/2.
        If Math.Abs(v(0)) < 0.000001 Then
            If v(1) > 0 Then
                angolo_vettore_ = Math.PI / 2
            Else
                angolo_vettore_ = 3 * Math.PI / 2
            End If
        Else
            angolo_vettore_ = Math.Atan(v(1) / v(0))
            If v(0) < 0 Then
                angolo_vettore_ = angolo_vettore_ + Math.PI
            ElseIf v(1) < 0 Then
                angolo_vettore_ = angolo_vettore_ + 2 * Math.PI
            End If
        End If
    End Function

    Function vettore_calcola_lunghezza_(ByVal t() As Double) As Double
        vettore_calcola_lunghezza_ = Math.Sqrt(t(1) * t(1) + t(0) * t(0))
    End Function

    Sub fissa_lunghezza_vettore(ByVal t() As Double, ByVal lungh As Double, ByRef ritorno As Integer)
        Dim modulo As Double

        modulo = modulo_vettore_(t)
        ' A vector too short to scale is set to zero and ritorno reports 0.
        If Math.Abs(modulo) < 0.000001 Then
            t(0) = 0
            t(1) = 0
            ritorno = 0
            Exit Sub
        End If

        ritorno = 1
        modulo = lungh / modulo
        t(0) = t(0) * modulo
        t(1) = t(1) * modulo
    End Sub

    Sub copia_vettore_e_fissa_lunghezza(ByVal ori() As Double, ByVal dest() As Double, ByVal risclala As Integer, ByVal lungh As Double, ByRef ritorno As Integer)
        dest(0) = ori(0)
        dest(1) = ori(1)
        ritorno = 1
        ' Only risclala = 1 rescales the copy; otherwise ritorno stays 1.
        If risclala = 1 Then
            fissa_lunghezza_vettore(dest, lungh, ritorno)
        End If
    End Sub

    Sub invertiversovettore(ByVal t() As Double)
        t(0) = -t(0)
        t(1) = -t(1)
    End Sub

    Function modulo_vettore_(ByVal t() As Double) As Double
        modulo_vettore_ = Math.Sqrt(t(0) * t(0) + t(1) * t(1))
    End Function

    Sub puntopiuvettore(ByVal z0 As Double, ByVal y0 As Double, ByRef z1 As Double, ByRef y1 As Double, ByVal v() As Double)
        z1 = z0 + v(0)
        y1 = y0 + v(1)
    End Sub

    Function segno_prodotto_vettoriale(ByVal u() As Double, ByVal w() As Double) As Integer
        Dim prodotto As Double

        ' Sign of the z component of the 2D cross product, reversed. E.g. u=(1,0), w=(0,1) gives
        ' +1, which returns -1 (counterclockwise turn); a clockwise turn returns 1 and parallel
        ' vectors return 0.
        prodotto = u(0) * w(1) - u(1) * w(0)
        If Math.Abs(prodotto) < 0.000001 Then
            segno_prodotto_vettoriale = 0
        ElseIf prodotto < 0 Then
            segno_prodotto_vettoriale = 1
        Else
            segno_prodotto_vettoriale = -1
        End If
    End Function

    Sub somma_vettori(ByVal u() As Double, ByVal v() As Double, ByVal t() As Double)
        t(0) = u(0) + v(0)
        t(1) = u(1) + v(1)
    End Sub

    Sub vettore_da_angolo(ByVal Modulo As Double, ByVal ang As Double, ByVal v() As Double)
        v(0) = Modulo * Math.Cos(ang)
        v(1) = Modulo * Math.Sin(ang)
    End Sub

    Sub vettore_da_segmento(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double)
        v(0) = z1 - z0
        v(1) = y1 - y0
    End Sub

    Sub versore_da_segmento(ByVal z0 As Double, ByVal y0 As Double, ByVal z1 As Double, ByVal y1 As Double, ByVal v() As Double, Optional ByRef ritorno As Integer = 0)
        v(0) = z1 - z0
        v(1) = y1 - y0
        ' Unit vector from the first point to the second, or zero when the points coincide.
        fissa_lunghezza_vettore(v, 1, ritorno)
    End Sub

    Sub vettoreortogonale(ByVal v() As Double, ByVal t() As Double)
        ' Rotates by +90°, e.g. (1,0) becomes (0,1).
        t(0) = -v(1)
        t(1) = v(0)
    End Sub

    Function prodottoscalare_(ByVal u() As Double, ByVal v() As Double) As Double
        prodottoscalare_ = u(0) * v(0) + u(1) * v(1)
    End Function

    Sub prodottovettoriale_(ByVal u() As Double, ByVal v() As Double, ByVal p() As Double)
        ' Needs three-element arrays. p must not be u or v, because p(0) is overwritten before
        ' u(0) and v(0) are read again.
        p(0) = u(1) * v(2) - u(2) * v(1)
        p(1) = u(2) * v(0) - u(0) * v(2)
        p(2) = u(0) * v(1) - u(1) * v(0)
    End Sub

    Sub versoredavettore3d(ByVal p() As Double)
        Dim lpiano As Double, lung As Double

        lpiano = Math.Sqrt(p(0) ^ 2 + p(1) ^ 2)
        lung = Math.Sqrt(lpiano ^ 2 + p(2) ^ 2)
        ' A zero vector divides 0 by 0 and gives NaN components.
        p(0) = p(0) / lung
        p(1) = p(1) / lung
        p(2) = p(2) / lung
    End Sub

    Function interpola_valore_linearmente(ByVal x1 As Double, ByVal x2 As Double, ByVal y1 As Double, _
                                          ByVal y2 As Double, ByVal xp As Double) As Double
        ' Coincident x values return the mean of y1 and y2. Otherwise, e.g. x1=0, x2=10, y1=2,
        ' y2=4, xp=5 gives 3; xp outside the range extrapolates.
        If (Math.Abs(x1 - x2) < 0.000001) Then
            interpola_valore_linearmente = (y1 + y2) / 2
        Else
            interpola_valore_linearmente = (y1 * (x2 - xp) + y2 * (xp - x1)) / (x2 - x1)
        End If

    End Function
End Module
