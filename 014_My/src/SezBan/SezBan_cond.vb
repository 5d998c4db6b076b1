' Works on plane sections made of closed contours, stored as parallel arrays indexed (contour,
' vertex), with Z and Y coordinates and a radius R on each vertex. A non-zero R makes the edge
' from that vertex to the next one (the last wrapping to vertex 0) a circular arc. datiArco turns
' the two edge ends and a radius into a centre, end angles and an angular subdivision.
' caratteristiche_geometriche uses it to integrate area, moments and bounds over arc chords, and
' creaSezioneEsplosa uses it to rewrite arcs as point runs, giving an all-straight section.
Imports VB = Microsoft.VisualBasic
Imports VarBan.VarieBanali
Imports VarBan.VarieBanDrawing
Imports v2d.op_vett_piani_cond

Namespace SezBan

Module SezBan_cond

    'Settaggi locali
    Private Const NULLOLOC_generico As Double = 0.0000001
    ''' <summary>
    ''' Tolerance for the zero tests below: radii, vertical pieces, and the total area before
    ''' dividing by it.
    ''' </summary>
    Private Const NULLOLOC_geometria As Double = 0.0000001
    Private Const NULLOLOC_angolo As Double = 0.0000001

    'SUB DI SERVIZIO (banali e/o utility)

    Public Sub presenzadiarchiinsezione(ByVal nroCon_ori As Integer,
                                        ByVal nroVer_ori() As Integer,
                                        ByVal Rver_ori(,) As Double,
                                        ByRef archiinsezione As Integer,
                                        Optional ByVal archiincontorno() As Integer = Nothing)

        ' Stays 0 unless some vertex has |R| above the tolerance; archiincontorno, when passed,
        ' needs nroCon_ori slots and gets 1 or 0 per contour.
        archiinsezione = 0

        For nc = 0 To nroCon_ori - 1
            If Not archiincontorno Is Nothing Then archiincontorno(nc) = 0
            For nv = 0 To nroVer_ori(nc) - 1
                If Math.Abs(Rver_ori(nc, nv)) > NULLOLOC_geometria Then
                    If Not archiincontorno Is Nothing Then archiincontorno(nc) = 1
                    archiinsezione = 1
                    ' Leaves only the vertex loop, so later contours are still scanned and each
                    ' one gets its own flag.
                    Exit For
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Reads exploded-section radii such as the Resp_des output of creaSezioneEsplosa; returns 1
    ''' for a non-zero own radius, otherwise decides from the neighbours that punverCiclico_ gives
    ''' for punver - 1 and punver + 1.
    ''' </summary>
    Public Function sezesp_vertice_raccordato_(ByVal nroCon_esp As Integer,
                                               ByVal nroVer_esp() As Integer,
                                               ByVal Resp_esp(,) As Double,
                                               ByVal puncon As Integer, ByVal punver As Integer) As Integer

        If Math.Abs(Resp_esp(puncon, punver)) > NULLOLOC_geometria Then
            sezesp_vertice_raccordato_ = 1
            Exit Function
        End If

        ' A zero radius on the previous neighbour gives 0.
        If Math.Abs(Resp_esp(puncon, punverCiclico_(punver - 1, nroVer_esp(puncon)))) < NULLOLOC_geometria Then
            sezesp_vertice_raccordato_ = 0
            Exit Function
        End If

        ' The previous radius is non-zero here, so matching neighbours give 1: for example 5 and 5
        ' give 1, while 5 and 0 fall through to 0.
        If Math.Abs(Resp_esp(puncon, punverCiclico_(punver - 1, nroVer_esp(puncon))) -
                            Resp_esp(puncon, punverCiclico_(punver + 1, nroVer_esp(puncon)))) < NULLOLOC_geometria Then
            sezesp_vertice_raccordato_ = 1
            Exit Function
        End If

        sezesp_vertice_raccordato_ = 0

    End Function

    ''' <summary>
    ''' Fills per-contour and total signed area, the centroid and the Z/Y bounds by integrating
    ''' along each edge, with arc edges replaced by datiArco chords; each optional per-contour array
    ''' needs nroCon_sez slots.
    ''' </summary>
    Public Sub caratteristiche_geometriche(ByVal nroCon_sez As Integer,
                                           ByVal nroVer_sez() As Integer,
                                           ByVal Zver_sez(,) As Double,
                                           ByVal Yver_sez(,) As Double,
                                           Optional ByVal Rver_sez(,) As Double = Nothing,
                                           Optional ByVal Acon_sez() As Double = Nothing,
                                           Optional ByRef Atot_sez As Double = 0,
                                           Optional ByRef Zbar_sez As Double = 0, Optional ByRef Ybar_sez As Double = 0,
                                           Optional ByVal ZminCon_sez() As Double = Nothing, Optional ByVal ZmaxCon_sez() As Double = Nothing, Optional ByRef ZminTot_sez As Double = 0, Optional ByRef ZmaxTot_sez As Double = 0,
                                           Optional ByVal YminCon_sez() As Double = Nothing, Optional ByVal YmaxCon_sez() As Double = Nothing, Optional ByRef YminTot_sez As Double = 0, Optional ByRef YmaxTot_sez As Double = 0)

        Dim b, m, q As Double
        Dim nv, na, nar, nc, app As Integer

        Dim A_loc, AZ_loc, AY_loc As Double
        Dim Y1loc, Z1loc, Y10loc, Z10loc As Double
        Dim Zmin_loc, Zmax_loc, Ymin_loc, Ymax_loc As Double
        Dim Rloc, AngIni_loc, AngSet_loc, Zc_loc, Yc_loc As Double
        A_loc = 0 : AY_loc = 0 : AZ_loc = 0

        Atot_sez = 0

        ' Bounds are seeded from vertex 0 of contour 0, so at least one contour with one vertex is
        ' required.
        ZminTot_sez = Zver_sez(0, 0)
        ZmaxTot_sez = Zver_sez(0, 0)
        YminTot_sez = Yver_sez(0, 0)
        YmaxTot_sez = Yver_sez(0, 0)

        For nc = 0 To nroCon_sez - 1

            ' A_loc restarts per contour, but AZ_loc and AY_loc are never reset, so they build
            ' section totals for the centroid.
            A_loc = 0 : Zmin_loc = Zver_sez(nc, 0) : Zmax_loc = Zver_sez(nc, 0) : Ymin_loc = Yver_sez(nc, 0) : Ymax_loc = Yver_sez(nc, 0)
            For nv = 0 To nroVer_sez(nc) - 1

                If nv = nroVer_sez(nc) - 1 Then
                    app = 0
                Else
                    app = nv + 1
                End If

                nar = 1
                If Not Rver_sez Is Nothing Then
                    If Math.Abs(Rver_sez(nc, nv)) > NULLOLOC_geometria Then
                        m = lunghezza_segmento_piano_(Zver_sez(nc, nv), Yver_sez(nc, nv),
                                                         Zver_sez(nc, app), Yver_sez(nc, app))

                        ' A radius below half the chord cannot span it, so the edge stays
                        ' straight; a valid arc gets between 50 and 100 chords.
                        If Math.Abs(Rver_sez(nc, nv)) >= m / 2 Then
                            datiArco(Zver_sez(nc, nv), Yver_sez(nc, nv),
                                     Zver_sez(nc, app), Yver_sez(nc, app),
                                     Rver_sez(nc, nv),
                                     Zc_loc, Yc_loc, 0, 0, 1, AngIni_loc, AngSet_loc, nar, 2, 100, 50)
                        End If
                    End If
                End If

                If nar = 1 Then
                    Z10loc = Zver_sez(nc, nv) : Y10loc = Yver_sez(nc, nv) : Z1loc = Zver_sez(nc, app) : Y1loc = Yver_sez(nc, app)
                Else
                    ' Chord ends are rebuilt with |R|, because the sign only chose the arc side
                    ' inside datiArco.
                    Rloc = Rver_sez(nc, nv)
                End If

                For na = 0 To nar - 1

                    If nar > 1 Then
                        b = AngIni_loc + AngSet_loc * na
                        Z10loc = Zc_loc + Math.Abs(Rloc) * Math.Cos(b)
                        Y10loc = Yc_loc + Math.Abs(Rloc) * Math.Sin(b)
                        b = AngIni_loc + AngSet_loc * (na + 1)
                        Z1loc = Zc_loc + Math.Abs(Rloc) * Math.Cos(b)
                        Y1loc = Yc_loc + Math.Abs(Rloc) * Math.Sin(b)
                    End If

                    ' The integrals run over dz, so a vertical piece adds nothing and is skipped,
                    ' which also avoids a division by zero in m.
                    If Math.Abs(Z10loc - Z1loc) > NULLOLOC_geometria Then

                        ' With y = m·z + q, the three sums are ∫y dz, ∫y²/2 dz and ∫z·y dz. For
                        ' the unit square (0,0),(0,1),(1,1),(1,0) only the top edge counts (m=0,
                        ' q=1), giving area 1, AY 0.5, AZ 0.5 and a centroid of (0.5, 0.5).
                        ' Reversed traversal flips every sign.
                        m = (Y1loc - Y10loc) / (Z1loc - Z10loc)
                        q = Y10loc - Z10loc * m
                        b = m * (Z1loc ^ 2 - Z10loc ^ 2) / 2 + q * (Z1loc - Z10loc)
                        A_loc = A_loc + b

                        b = m ^ 2 * (Z1loc ^ 3 - Z10loc ^ 3) / 6 + m * q * (Z1loc ^ 2 - Z10loc ^ 2) / 2 + q ^ 2 * (Z1loc - Z10loc) / 2
                        AY_loc = AY_loc + b

                        b = m * (Z1loc ^ 3 - Z10loc ^ 3) / 3 + q * (Z1loc ^ 2 - Z10loc ^ 2) / 2
                        AZ_loc = AZ_loc + b

                    End If

                    ' Only end points are tested, since each piece starts where the previous one
                    ' ended and the first vertex seeded the bounds.
                    Zmin_loc = Math.Min(Zmin_loc, Z1loc) : Zmax_loc = Math.Max(Zmax_loc, Z1loc)
                    Ymin_loc = Math.Min(Ymin_loc, Y1loc) : Ymax_loc = Math.Max(Ymax_loc, Y1loc)

                Next

            Next

            If Not Acon_sez Is Nothing Then Acon_sez(nc) = A_loc
            Atot_sez = Atot_sez + A_loc

            If Not ZminCon_sez Is Nothing Then ZminCon_sez(nc) = Zmin_loc
            If Not ZmaxCon_sez Is Nothing Then ZmaxCon_sez(nc) = Zmax_loc
            If Not YminCon_sez Is Nothing Then YminCon_sez(nc) = Ymin_loc
            If Not YmaxCon_sez Is Nothing Then YmaxCon_sez(nc) = Ymax_loc

            ZminTot_sez = Math.Min(ZminTot_sez, Zmin_loc) : ZmaxTot_sez = Math.Max(ZmaxTot_sez, Zmax_loc)
            YminTot_sez = Math.Min(YminTot_sez, Ymin_loc) : YmaxTot_sez = Math.Max(YmaxTot_sez, Ymax_loc)

        Next

        ' A total at or below the tolerance, including a negative total from reversed traversal,
        ' leaves the centroid at 0.
        If Atot_sez > NULLOLOC_geometria Then
            Zbar_sez = AZ_loc / Atot_sez
            Ybar_sez = AY_loc / Atot_sez
        Else
            Zbar_sez = 0
            Ybar_sez = 0
        End If

    End Sub

    ''' <summary>
    ''' Copies every contour into the _des arrays, replacing arc edges with points from datiArco.
    ''' ritorno becomes 0 on a bad radius or a full destination, and contours already processed stay
    ''' written.
    ''' </summary>
    Public Sub creaSezioneEsplosa(ByVal nroCon_ori As Integer,
                                  ByVal nroVer_ori() As Integer,
                                  ByVal Zver_ori(,) As Double,
                                  ByVal Yver_ori(,) As Double,
                                  ByVal Rver_ori(,) As Double,
                                  ByRef nroCon_des As Integer,
                                  ByVal nroVer_des() As Integer,
                                  ByVal Zver_des(,) As Double,
                                  ByVal Yver_des(,) As Double,
                                  ByRef ritorno As Integer,
                                  Optional ByVal visualizzaerrore As Integer = 1,
                                  Optional ByVal distanzamaxarchi As Double = 2,
                                  Optional ByVal sudmaxarc As Integer = 20, Optional ByVal sudminarc As Integer = 5,
                                  Optional ByVal nroset_come As Integer = 0,
                                  Optional ByVal nset_ori(,) As Integer = Nothing,
                                  Optional ByVal Resp_des(,) As Double = Nothing,
                                  Optional ByVal punverorigine_des(,) As Integer = Nothing)

        ritorno = 1
        nroCon_des = nroCon_ori

        Dim angver As Double
        Dim ZiniArco, YiniArco, AngIniArco, angset As Double
        Dim atini As Double
        Dim ia, na, nv1, nv0 As Integer

        For nc = 0 To nroCon_ori - 1

            nroVer_des(nc) = 0

            For nv1 = 0 To nroVer_ori(nc) - 1

                If nv1 = nroVer_ori(nc) - 1 Then nv0 = 0 Else nv0 = nv1 + 1

                ' VERIFICA
                atini = lunghezza_segmento_piano_(Zver_ori(nc, nv1), Yver_ori(nc, nv1), Zver_ori(nc, nv0), Yver_ori(nc, nv0))
                ' A non-zero |R| below half the chord has no circle through both ends and stops
                ' the whole conversion.
                If Math.Abs(Rver_ori(nc, nv1)) > NULLOLOC_geometria AndAlso Math.Abs(Rver_ori(nc, nv1)) < atini / 2 - NULLOLOC_geometria Then
                    If visualizzaerrore = 1 Then MsgBox("Raggio arco non compatibile (contorno " & Str(nc + 1) & " - vertice " & Str(nv1 + 1) & ").", MsgBoxStyle.Exclamation, "SEZIONE - GESTIONE ARCHI")
                    ritorno = 0
                    Exit Sub
                End If

                ' With nroset_come = 1, the counts an earlier call stored in nset_ori are passed
                ' negated, so datiArco reuses exactly that count and the section explodes into the
                ' same number of points again.
                If nroset_come = 1 Then
                    datiArco(Zver_ori(nc, nv1), Yver_ori(nc, nv1),
                             Zver_ori(nc, nv0), Yver_ori(nc, nv0), Rver_ori(nc, nv1),
                             ZiniArco, YiniArco, 0, 0, 1, AngIniArco, angset, na, 2,
                             -nset_ori(nc, nv1), 5)
                Else
                    datiArco(Zver_ori(nc, nv1), Yver_ori(nc, nv1),
                             Zver_ori(nc, nv0), Yver_ori(nc, nv0), Rver_ori(nc, nv1),
                             ZiniArco, YiniArco, 0, 0, 1, AngIniArco, angset, na, distanzamaxarchi, sudmaxarc, sudminarc)
                    If Not nset_ori Is Nothing Then nset_ori(nc, nv1) = na
                End If

                If na > 0 Then
                    For ia = 0 To na - 1
                        ' aini is the angle of vertex nv1, so ia = 0 recreates that vertex, while
                        ' ia = na would land on nv0, which is written when nv0 is itself
                        ' processed.
                        angver = AngIniArco + angset * ia
                        ' The point goes in slot nroVer_des(nc) - 1, the count incrIndice_ checks
                        ' against the second bound of Zver_des; a 0 result abandons the routine.
                        ritorno = incrIndice_(nroVer_des(nc), UBound(Zver_des, 2), "vertici esplosi", 1, 0) : If ritorno = 0 Then Exit Sub
                        Zver_des(nc, nroVer_des(nc) - 1) = ZiniArco + Math.Abs(Rver_ori(nc, nv1)) * Math.Cos(angver)
                        Yver_des(nc, nroVer_des(nc) - 1) = YiniArco + Math.Abs(Rver_ori(nc, nv1)) * Math.Sin(angver)
                        ' Only points after the first get the source radius.
                        If Not Resp_des Is Nothing And ia > 0 Then Resp_des(nc, nroVer_des(nc) - 1) = Rver_ori(nc, nv1)
                        If Not punverorigine_des Is Nothing Then punverorigine_des(nc, nroVer_des(nc) - 1) = nv1
                    Next
                Else
                    ritorno = incrIndice_(nroVer_des(nc), UBound(Zver_des, 2), "vertici esplosi", 1, 0) : If ritorno = 0 Then Exit Sub
                    Zver_des(nc, nroVer_des(nc) - 1) = Zver_ori(nc, nv1)
                    Yver_des(nc, nroVer_des(nc) - 1) = Yver_ori(nc, nv1)
                    If Not Resp_des Is Nothing Then Resp_des(nc, nroVer_des(nc) - 1) = 0
                    If Not punverorigine_des Is Nothing Then punverorigine_des(nc, nroVer_des(nc) - 1) = nv1
                End If

            Next

        Next

    End Sub

    'Calcola centro, angoli e suddivisioni dell'arco
    Public Sub datiArco(ByVal z0 As Double, ByVal y0 As Double,
                        ByVal z1 As Double, ByVal y1 As Double,
                        ByVal raggio As Double,
                        ByRef zc As Double, ByRef yc As Double,
                        Optional ByRef a0 As Double = 0, Optional ByRef a1 As Double = 0,
                        Optional ByVal infosudd As Integer = 0,
                        Optional ByRef aini As Double = 0, Optional ByRef aset As Double = 0,
                        Optional ByRef nset As Integer = 0,
                        Optional ByVal dismaxarc As Double = 2,
                        Optional ByVal sudmaxarc As Integer = 20, Optional ByVal sudminarc As Integer = 5)

        ' Builds the circle of the given radius through both ends: the centre zc, yc, then a0 as
        ' the angle of centre→(z1,y1) and a1 as the angle of centre→(z0,y0), both taken after the
        ' swap below. A non-zero infosudd also yields the start angle aini, the signed step aset
        ' and the count nset.
        Dim verso As Integer
        Dim app As Double
        Dim vetort() As Double
        Dim vetseg(1) As Double
        ReDim vetort(1)

        ' Zero radius: only nset is set to 0, and the centre and angles keep the values passed in.
        If Math.Abs(raggio) < NULLOLOC_geometria Then
            nset = 0
            Exit Sub
        End If

        ' A negative radius swaps the ends, so the same construction puts the centre on the other
        ' side of the chord; verso records the swap.
        If raggio < 0 Then
            verso = 0
            raggio = -raggio
            app = z0 : z0 = z1 : z1 = app
            app = y0 : y0 = y1 : y1 = app
        Else
            verso = 1
        End If

        vettore_da_segmento(z0, y0, z1, y1, vetseg)
        app = lunghezza_segmento_piano_(z0, y0, z1, y1) / 2
        fissa_lunghezza_vettore(vetseg, app, 0)

        vettoreortogonale(vetseg, vetort)
        invertiversovettore(vetort)
        ' The midpoint-to-centre distance is √(R² − (c/2)²): chord 2 with R = √2 gives 1, and
        ' chord 2 with R = 1 gives 0, putting the centre on the midpoint.
        app = Math.Sqrt(Math.Abs(raggio * raggio - app * app))
        fissa_lunghezza_vettore(vetort, app, 0)

        ' Centre = start point + half-chord vector + perpendicular offset.
        puntopiuvettore(z0, y0, zc, yc, vetseg)
        puntopiuvettore(zc, yc, zc, yc, vetort)

        vettore_da_segmento(zc, yc, z1, y1, vetseg)
        vettore_da_segmento(zc, yc, z0, y0, vetort)
        a0 = angolo_vettore_(vetseg)
        a1 = angolo_vettore_(vetort)

        If infosudd = 0 Then Exit Sub

        ' Sweep from a0 to a1, raised by 2π when negative; for example a0 = 3 and a1 = 1 give ≈
        ' 4.28 rad.
        aset = a1 - a0
        If aset < 0 Then aset = aset + 2 * Math.PI

        ' A negative limit forces the count: −8 gives 8 pieces regardless of length.
        If sudmaxarc < 0 Then
            nset = Math.Abs(sudmaxarc)
        Else
            ' Step angle for arc pieces about dismaxarc long: R = 10, dismaxarc 2 and sweep π/2
            ' give a step of 0.2 and CInt(7.85) + 1 = 9, which lies inside the default 5–20 clamp.
            app = dismaxarc / Math.Abs(raggio)
            nset = CInt(aset / app) + 1
            If nset > sudmaxarc Then
                nset = sudmaxarc
            ElseIf nset < sudminarc Then
                nset = sudminarc
            End If
        End If

        ' Both branches start at the caller's first vertex (a1 unswapped, a0 swapped) and step
        ' toward the second, going backwards when unswapped.
        If verso = 1 Then
            aini = a1
            aset = -aset / nset
        Else
            aini = a0
            aset = aset / nset
        End If

    End Sub

End Module

End Namespace
