' Prepares section checks for the shaft, foundation, key, rectangular strips and piles, and
' supplies the helpers those checks need. Each prepara_pfd_* routine clears a PfdEc2 object, loads
' materials, inserts the outline and the bars, recentres with aggiustasezione_pfd, sets tolerances
' and then writes internal actions into solage_ec2. Outlines come from cutting the 3D shaft or
' foundation geometry with a plane, and bars from cutting the bar polylines with the same plane.
' Actions are interpolated linearly from stored results for one load case. Most routines read
' shared module-level arrays and signal failure through a ByRef integer set to 0.
Imports MideVan
Imports MideVan.Geo
Imports p_calsez
Imports p_calsez.calcoli_CA.calcoliFacilitatiCA
Imports System.Math

Module ModuloCalcolo

    ''' <summary>
    ''' Cuts every bar polyline with the horizontal plane z = zq and returns one InfoFerro3D per
    ''' crossing. Each record holds the family index, the bar index, the index of the lower vertex
    ''' of the crossed segment and the crossing point. Bar coordinates are mapped as (Y, -X, Z), the
    ''' same mapping SezioneDa3D_fusto applies to the outline, so bars and section share one frame.
    ''' With tutti = 1 each crossing must also pass FerroInSezione_fusto_buono; any other value
    ''' keeps every crossing.
    ''' </summary>
    Friend Function FerriInSezione_fusto(ByVal zq As Double, ByVal tutti As Integer) As SDaTVector(Of InfoFerro3D)

        Dim i As Integer, j As Integer, k As Integer
        Dim p3dA As New G3dPunto, p3dB As New G3dPunto, p3dInt As New G3dPunto
        Dim raggio As Double

        ' The result is created before the loops, so an empty vector is returned when no bar
        ' crosses the plane.
        FerriInSezione_fusto = New SDaTVector(Of InfoFerro3D)

        ' Loops run over family, then segment j to j+1 of the family's shared vertex count
        ' fe1_nrover(i), then bar k; segments stop at nrover-2 because each one also reads vertex
        ' j+1.
        For i = 0 To fe1_nrofor - 1
            raggio = fe1_diamet(i) / 2
            For j = 0 To fe1_nrover(i) - 2
                For k = 0 To fe1_nrofer(i) - 1
                    p3dA = New G3dPunto(fe2_Yfer_(i, k, j), -fe2_Xfer_(i, k, j), fe2_Zfer_(i, k, j))
                    p3dB = New G3dPunto(fe2_Yfer_(i, k, j + 1), -fe2_Xfer_(i, k, j + 1), fe2_Zfer_(i, k, j + 1))
                    ' Only a return value of 1 from IntersecaSegmentoPiano counts as a crossing;
                    ' the plane passes through (0,0,zq) with normal (0,0,1).
                    If G3d.IntersecaSegmentoPiano(p3dA, p3dB, New G3dPunto(0, 0, zq), New G3dVettore(0, 0, 1), p3dInt) = 1 Then
                        If tutti = 1 Then 'i ferri sulla drittura della fondazione non vengono inseriti nella sezione di calcolo se tutti=0
                            ' A failed check runs Exit For, which leaves the k loop, so the
                            ' remaining bars of this family on the same segment j are not examined
                            ' and the search resumes at segment j+1.
                            If FerroInSezione_fusto_buono(i, p3dInt, j, j + 1) = False Then Exit For

                            'se il ferro e "buono"...
                            Dim infofer As New InfoFerro3D
                            infofer.ind_for = i
                            infofer.ind_fer = k
                            infofer.ind_ver = j
                            infofer.pnt_fer = p3dInt
                            FerriInSezione_fusto.Aggiungi(infofer)

                        Else 'tutti=0
                            'ho chiesto esplicitamente di considerare anche i ferri sulla drittura della fondazione (es. per calcolo anelli rotanti)
                            Dim infofer As New InfoFerro3D
                            infofer.ind_for = i
                            infofer.ind_fer = k
                            infofer.ind_ver = j
                            infofer.pnt_fer = p3dInt
                            FerriInSezione_fusto.Aggiungi(infofer)

                        End If
                    End If
                Next
            Next
        Next

    End Function

    ''' <summary>
    ''' Decides whether a bar crossing at pi3D lies far enough along the bar from both ends. It
    ''' measures the developed length of the family shape fe1_Xfor/fe1_Zfor from the first vertex to
    ''' the crossing and from the crossing to the last vertex. The bar is rejected if either length
    ''' is below Max(FEM_temp_lunganc_nd × diameter, FEM_temp_lunganc_lm). Example: nd = 40,
    ''' diameter 1.6 and lm = 50 give Max(64, 50) = 64. A bar passing both lengths must also have a
    ''' type containing "ferrimuro".
    ''' </summary>
    Friend Function FerroInSezione_fusto_buono(ByVal ifor As Integer, ByVal pi3D As G3dPunto, ByVal iverP As Integer, ByVal iverD As Integer) As Boolean

        ' iverP e iverD sono gli indici dei vertici tra cui interseca ferro pi3D

        'controllo se ferro e` a "distanza di rispetto" (considerando la diffusione dello sforzo nel cls)
        'dai bordi sempre se siamo vicini al colletto!
        'ritorna True se ferro e` buono!
        Dim i As Integer, P2d As G2dPunto
        Dim dispegno As Double, lunmin As Double
        Dim pi As G2dPunto
        Dim distcor As Double, distacorretto As Double

        dispegno = FEM_temp_lunganc_nd * fe1_diamet(ifor)
        lunmin = FEM_temp_lunganc_lm

        Dim iverZ As Integer
        ' FerriInSezione_fusto stored the point as (Y, -X, Z), so -y recovers X and the point can
        ' be compared with fe1_Xfor/fe1_Zfor.
        pi = New G2dPunto(-pi3D.y, pi3D.z)

        ' The swap keeps iverP as the lower index, so the first sum runs from vertex 0 up to it
        ' and the second from iverD to the end; callers passing j and j+1 already satisfy this.
        If iverP > iverD Then iverZ = iverP : iverP = iverD : iverD = iverZ

        distcor = 0 : distacorretto = 0
        'da colletto a vertice ferro P
        For i = 0 To iverP - 1
            P2d = New G2dPunto(fe1_Xfor(ifor, i), fe1_Zfor(ifor, i))
            distcor += G2d.DistanzaPuntoPunto(P2d, New G2dPunto(fe1_Xfor(ifor, i + 1), fe1_Zfor(ifor, i + 1)))
        Next
        ' Adds the partial piece between vertex iverP and the crossing, giving the developed
        ' length from the bar start to the section.
        distcor += G2d.DistanzaPuntoPunto(pi, New G2dPunto(fe1_Xfor(ifor, iverP), fe1_Zfor(ifor, iverP)))
        If distcor < Max(dispegno, lunmin) Then Return False

        'da vertice ferro D a grigia!
        For i = iverD To fe1_nrover(ifor) - 2
            P2d = New G2dPunto(fe1_Xfor(ifor, i), fe1_Zfor(ifor, i))
            distacorretto += G2d.DistanzaPuntoPunto(P2d, New G2dPunto(fe1_Xfor(ifor, i + 1), fe1_Zfor(ifor, i + 1)))
        Next
        distacorretto += G2d.DistanzaPuntoPunto(pi, New G2dPunto(fe1_Xfor(ifor, iverD), fe1_Zfor(ifor, iverD)))
        If distacorretto < Max(dispegno, lunmin) Then Return False

        ' The type test comes after both length tests, so a bar of another type is rejected even
        ' when its lengths suffice.
        If fe1_tipfer(ifor).Contains("ferrimuro") = False Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Same test as FerroInSezione_fusto_buono, applied to foundation bars. The crossing is used
    ''' directly as (x, z) because FerriInSezione_fnd keeps coordinates unrotated, and the accepted
    ''' type must contain "ferrifond".
    ''' </summary>
    Friend Function FerroInSezione_fnd_buono(ByVal ifor As Integer, ByVal pi3D As G3dPunto, ByVal iverP As Integer, ByVal iverD As Integer) As Boolean

        ' iverP e iverD sono gli indici dei vertici tra cui interseca ferro pi3D

        'controllo se ferro e` a "distanza di rispetto" (considerando la diffusione dello sforzo nel cls)
        'dai bordi sempre se siamo vicini al colletto!
        'ritorna True se ferro e` buono!
        Dim i As Integer, P2d As G2dPunto
        Dim dispegno As Double, lunmin As Double
        Dim pi As G2dPunto
        Dim distcor As Double, distacorretto As Double

        dispegno = FEM_temp_lunganc_nd * fe1_diamet(ifor)
        lunmin = FEM_temp_lunganc_lm

        Dim iverZ As Integer
        ' No axis swap here: FerriInSezione_fnd stores points as (X, Y, Z), so x and z already lie
        ' in the plane of fe1_Xfor/fe1_Zfor.
        pi = New G2dPunto(pi3D.x, pi3D.z)

        If iverP > iverD Then iverZ = iverP : iverP = iverD : iverD = iverZ

        distcor = 0 : distacorretto = 0
        'da colletto a vertice ferro P
        For i = 0 To iverP - 1
            P2d = New G2dPunto(fe1_Xfor(ifor, i), fe1_Zfor(ifor, i))
            distcor += G2d.DistanzaPuntoPunto(P2d, New G2dPunto(fe1_Xfor(ifor, i + 1), fe1_Zfor(ifor, i + 1)))
        Next
        distcor += G2d.DistanzaPuntoPunto(pi, New G2dPunto(fe1_Xfor(ifor, iverP), fe1_Zfor(ifor, iverP)))
        If distcor < Max(dispegno, lunmin) Then Return False

        'da vertice ferro D a grigia!
        For i = iverD To fe1_nrover(ifor) - 2
            P2d = New G2dPunto(fe1_Xfor(ifor, i), fe1_Zfor(ifor, i))
            distacorretto += G2d.DistanzaPuntoPunto(P2d, New G2dPunto(fe1_Xfor(ifor, i + 1), fe1_Zfor(ifor, i + 1)))
        Next
        distacorretto += G2d.DistanzaPuntoPunto(pi, New G2dPunto(fe1_Xfor(ifor, iverD), fe1_Zfor(ifor, iverD)))
        If distacorretto < Max(dispegno, lunmin) Then Return False

        If fe1_tipfer(ifor).Contains("ferrifond") = False Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Foundation counterpart of FerriInSezione_fusto. It cuts bars with the vertical plane x = xq
    ''' (normal (1,0,0)) in unrotated coordinates and returns InfoFerro3D_fnd records. With tutti =
    ''' 1 each crossing must pass FerroInSezione_fnd_buono; any other value keeps every crossing.
    ''' </summary>
    Friend Function FerriInSezione_fnd(ByVal xq As Double, ByVal tutti As Integer) As SDaTVector(Of InfoFerro3D_fnd)

        Dim i As Integer, j As Integer, k As Integer
        Dim p3dA As New G3dPunto, p3dB As New G3dPunto, p3dInt As New G3dPunto
        Dim raggio As Double

        FerriInSezione_fnd = New SDaTVector(Of InfoFerro3D_fnd)

        For i = 0 To fe1_nrofor - 1
            raggio = fe1_diamet(i) / 2
            For j = 0 To fe1_nrover(i) - 2
                For k = 0 To fe1_nrofer(i) - 1
                    p3dA = New G3dPunto(fe2_Xfer_(i, k, j), fe2_Yfer_(i, k, j), fe2_Zfer_(i, k, j))
                    p3dB = New G3dPunto(fe2_Xfer_(i, k, j + 1), fe2_Yfer_(i, k, j + 1), fe2_Zfer_(i, k, j + 1))
                    If G3d.IntersecaSegmentoPiano(p3dA, p3dB, New G3dPunto(xq, 0, 0), New G3dVettore(1, 0, 0), p3dInt) = 1 Then

                        If tutti = 1 Then 'i ferri sulla drittura della fondazione non vengono inseriti nella sezione di calcolo se tutti=0
                            ' As in the shaft version, a rejected crossing ends the k loop for the
                            ' current segment and skips the later bars of that family on that
                            ' segment.
                            If FerroInSezione_fnd_buono(i, p3dInt, j, j + 1) = False Then Exit For

                            'se il ferro e "buono"...
                            Dim infofer As New InfoFerro3D_fnd
                            infofer.ind_for_fnd = i
                            infofer.ind_fer_fnd = k
                            infofer.ind_ver_fnd = j
                            infofer.pnt_fer_fnd = p3dInt
                            FerriInSezione_fnd.Aggiungi(infofer)

                        Else 'tutti=0
                            'ho chiesto esplicitamente di considerare anche i ferri sulla drittura della fondazione (es. per calcolo anelli rotanti)
                            Dim infofer As New InfoFerro3D_fnd
                            infofer.ind_for_fnd = i
                            infofer.ind_fer_fnd = k
                            infofer.ind_ver_fnd = j
                            infofer.pnt_fer_fnd = p3dInt
                            FerriInSezione_fnd.Aggiungi(infofer)

                        End If
                    End If
                Next
            Next
        Next
    End Function

    ''' <summary>
    ''' Returns the shaft cross-section at height zq as one closed 3D polyline per contour. It takes
    ''' the first elevation segment whose bounds enclose zq and intersects each generator, from
    ''' vertex k of face 1 to vertex k of face 0, with the plane z = zq. Nothing is returned when no
    ''' segment encloses zq.
    ''' </summary>
    Friend Function SezioneDa3D_fusto(ByVal zq As Double) As G3dPolilinea()

        'torno indefinito se quota non appartiene a nessun concio fusto (anche al limite!)
        Dim i As Integer, j As Integer, k As Integer
        Dim spol3d As G3dPolilinea(), spol3d_p As G3dPolilinea, spol3d_s As G3dPolilinea
        Dim pint As New G3dPunto

        For i = 0 To ESG1_elev_conc_num - 1
            ' A segment is accepted when cp1_cz(i,1,0,0) ≤ zq ≤ cp1_cz(i,0,0,0), comparing only
            ' vertex 0 of contour 0. Both bounds are inclusive, so a height on a joint matches the
            ' lower-index segment.
            If zq <= cp1_cz(i, 0, 0, 0) Then
                If zq >= cp1_cz(i, 1, 0, 0) Then
                    ' Contour count and vertex counts come from the section referenced by
                    ' ESG1_elev_punSez_sup(i), and the same counts are used to read both faces 0
                    ' and 1.
                    ReDim spol3d(se2_ncon(ESG1_elev_punSez_sup(i)) - 1)
                    For j = 0 To se2_ncon(ESG1_elev_punSez_sup(i)) - 1
                        ' Each polyline gets one extra vertex so that it can be closed by
                        ' repeating vertex 0.
                        spol3d_s = New G3dPolilinea(se2_nver(ESG1_elev_punSez_sup(i), j) + 1)
                        spol3d_p = New G3dPolilinea(se2_nver(ESG1_elev_punSez_sup(i), j) + 1)
                        For k = 0 To spol3d_s.NumVertici - 2
                            ' Coordinates are mapped as (cy, -cx, cz), matching the bar mapping in
                            ' FerriInSezione_fusto, so outline and bars share one frame.
                            spol3d_s.Vertice(k) = New G3dPunto(cp1_cy(i, 0, j, k), -cp1_cx(i, 0, j, k), cp1_cz(i, 0, j, k))
                            spol3d_p.Vertice(k) = New G3dPunto(cp1_cy(i, 1, j, k), -cp1_cx(i, 1, j, k), cp1_cz(i, 1, j, k))
                        Next
                        spol3d_s.Vertice(spol3d_s.NumVertici - 1) = spol3d_s.Vertice(0)
                        spol3d_p.Vertice(spol3d_s.NumVertici - 1) = spol3d_p.Vertice(0)
                        spol3d(j) = New G3dPolilinea(spol3d_s.NumVertici)
                        ' This loop includes the closing vertex, so the last cut repeats the cut
                        ' of vertex 0. A generator that IntersecaSegmentoPiano does not report as
                        ' crossed leaves its vertex as the constructor created it.
                        For k = 0 To spol3d_s.NumVertici - 1
                            If G3d.IntersecaSegmentoPiano(spol3d_p.Vertice(k),
                                                          spol3d_s.Vertice(k),
                                                          New G3dPunto(0, 0, zq),
                                                          New G3dVettore(0, 0, 1),
                                                          pint) = 1 Then
                                spol3d(j).Vertice(k) = pint
                            End If
                        Next
                    Next
                    ' Returns at the first enclosing segment, so later segments are never
                    ' examined.
                    Return spol3d
                End If
            End If
        Next

        'difensivo!
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the foundation section at x = xq as a closed 5-vertex polyline. It cuts the closed
    ''' outline from cp2_c*(i,0) with the plane x = xq, keeps the first two distinct crossings, and
    ''' extrudes that segment by ESG1_intmod_val along y to form a rectangle.
    ''' </summary>
    Friend Function SezioneDa3D_fnd(ByVal xq As Double) As G3dPolilinea

        'torno indefinito se quota non appartiene a nessun concio fusto (anche al limite!)
        Dim spol3d As New G3dPolilinea, spol3d_p As New G3dPolilinea(8), spol3d_s As New G3dPolilinea(8)
        Dim pint As New G3dPunto

        ' Fills vertices 0 to 6 from cp2 and repeats vertex 0 at index 7 to close the outline.
        For i As Integer = 0 To spol3d_s.NumVertici - 2
            spol3d_s.Vertice(i) = New G3dPunto(cp2_cx(i, 0), cp2_cy(i, 0), cp2_cz(i, 0))
        Next
        spol3d_s.Vertice(spol3d_s.NumVertici - 1) = spol3d_s.Vertice(0)
        For i As Integer = 0 To spol3d_s.NumVertici - 2
            If G3d.IntersecaSegmentoPiano(spol3d_s.Vertice(i),
                                          spol3d_s.Vertice(i + 1),
                                          New G3dPunto(xq, 0, 0),
                                          New G3dVettore(1, 0, 0),
                                          pint) = 1 Then
                ' The first crossing is always kept, and later ones only if they lie more than
                ' 1e-6 from the last kept point. A plane through an outline vertex, reported by
                ' both adjacent edges, is therefore counted once.
                If spol3d.NumVertici = 0 Then
                    spol3d.Aggiungi(pint)
                ElseIf G3d.DistanzaPuntoPunto(spol3d.Vertice(spol3d.NumVertici - 1), pint) > 0.000001 Then
                    spol3d.Aggiungi(pint)
                End If
                ' Stops after two points, so the outline is taken as cut along exactly one
                ' segment.
                If spol3d.NumVertici = 2 Then Exit For
            End If
        Next
        ' Vertices 2 and 3 are the two cut points shifted by ESG1_intmod_val in y, in reverse
        ' order, and vertex 4 repeats vertex 0. The resulting sequence is p0, p1, p1+w, p0+w, p0.
        spol3d.Aggiungi(spol3d.Vertice(1).Traslato(0, ESG1_intmod_val, 0))
        spol3d.Aggiungi(spol3d.Vertice(0).Traslato(0, ESG1_intmod_val, 0))
        spol3d.Aggiungi(spol3d.Vertice(0))

        Return spol3d
    End Function

    ''' <summary>
    ''' Interpolates bending moment and normal force of load case ccas at height Zc from the shaft
    ''' results. Heights RIS_quo_elv decrease with index and hold RIS_num_elv + 1 entries, because i
    ''' + 1 is read. Both outputs stay zero when no interval encloses Zc. Example: heights 10 and 6,
    ''' moments 100 and 60 and Zc = 8 give (60 - 100) / (10 - 6) × (10 - 8) + 100 = 80.
    ''' </summary>
    Friend Sub MomNorm_da_Z_fusto(ByVal Zc As Double, ByVal ccas As Integer, ByRef Mom As Double, ByRef Nor As Double)
        Dim i As Integer

        ' Outputs are reset first because the loop may never assign them.
        Mom = 0 : Nor = 0
        For i = 0 To RIS_num_elv - 1
            ' Zero-length intervals are skipped so that the slope never divides by zero.
            If Abs(RIS_quo_elv(i) - RIS_quo_elv(i + 1)) <= 0.000001 Then Continue For
            ' Bounds are inclusive, so a Zc on a shared node takes the values of the first
            ' interval in index order.
            If RIS_quo_elv(i) >= Zc And RIS_quo_elv(i + 1) <= Zc Then
                Mom = (RIS_sol_elv_Mom(i + 1, ccas) - RIS_sol_elv_Mom(i, ccas)) / (-RIS_quo_elv(i + 1) + RIS_quo_elv(i)) * (RIS_quo_elv(i) - Zc)
                Mom += RIS_sol_elv_Mom(i, ccas)
                Nor = (RIS_sol_elv_Nor(i + 1, ccas) - RIS_sol_elv_Nor(i, ccas)) / (-RIS_quo_elv(i + 1) + RIS_quo_elv(i)) * (RIS_quo_elv(i) - Zc)
                Nor += RIS_sol_elv_Nor(i, ccas)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same interpolation as MomNorm_da_Z_fusto, applied to pile ipal with shear Tag added. Pile
    ''' heights RIS_quo_pal(ipal, ·) decrease with index, and all three outputs stay zero when Zc
    ''' lies outside every interval.
    ''' </summary>
    Friend Sub MomNorm_da_Z_pal(ByVal ipal As Integer, ByVal Zc As Double, ByVal ccas As Integer, ByRef Mom As Double, ByRef Nor As Double, ByRef Tag As Double)
        Dim i As Integer

        Mom = 0 : Nor = 0 : Tag = 0
        For i = 0 To RIS_num_pal(ipal) - 1
            If Abs(RIS_quo_pal(ipal, i) - RIS_quo_pal(ipal, i + 1)) <= 0.000001 Then Continue For
            If RIS_quo_pal(ipal, i) >= Zc And RIS_quo_pal(ipal, i + 1) <= Zc Then
                Mom = (RIS_sol_pal_Mom(ipal, i + 1, ccas) - RIS_sol_pal_Mom(ipal, i, ccas)) / (-RIS_quo_pal(ipal, i + 1) + RIS_quo_pal(ipal, i)) * (RIS_quo_pal(ipal, i) - Zc)
                Mom += RIS_sol_pal_Mom(ipal, i, ccas)
                Nor = (RIS_sol_pal_Nor(ipal, i + 1, ccas) - RIS_sol_pal_Nor(ipal, i, ccas)) / (-RIS_quo_pal(ipal, i + 1) + RIS_quo_pal(ipal, i)) * (RIS_quo_pal(ipal, i) - Zc)
                Nor += RIS_sol_pal_Nor(ipal, i, ccas)
                Tag = (RIS_sol_pal_Tag(ipal, i + 1, ccas) - RIS_sol_pal_Tag(ipal, i, ccas)) / (-RIS_quo_pal(ipal, i + 1) + RIS_quo_pal(ipal, i)) * (RIS_quo_pal(ipal, i) - Zc)
                Tag += RIS_sol_pal_Tag(ipal, i, ccas)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Computes the moment of the earth pressure on the key for load case ccas and soil stratum
    ''' pointer itf. It takes a vertical pressure from the foundation results, chooses factors from
    ''' the active standard and case type, and derives the design friction angle, cohesion and unit
    ''' weight. It then integrates the pressure over ten strips of the key height and adds the
    ''' result to the incoming Mom; prepara_pfd_dente passes a fresh local. When no pressure is
    ''' found it warns and sets Mom to -1.
    ''' </summary>
    Friend Sub MomNorm_Dente(ByVal ccas As Integer, _
               ByRef Mom As Double, _
               ByVal itf As Integer)


        Dim Pc_cr As Double, Pr_cr As Double
        Dim phi_d As Double, phi As Double, cd As Double, delta_d As Double
        Dim yterr As Boolean, yacq As Boolean
        Dim presp As Double, presp_acq As Double
        Dim gammaP As Double
        Dim phiK As Double
        Dim det_cls As Double, det_cls_p As Double

        Dim i As Integer

        ' Scans foundation stations in order and keeps the first one passing each test. presp uses
        ' the level cp2_cx(2,0) - ESG1_dent_bas and presp_acq that level lowered by ESG1_dent_alt,
        ' each accepted when its difference from RIS_quo_fnd(i) is below 10.
        For i = 0 To RIS_num_fnd - 1
            'codice utilizzato per inserimento dente sopra (o dentro) al traverso inclinato
            If yterr = True And yacq = True Then Exit For
            If yterr = False Then
                If cp2_cx(2, 0) - ESG1_dent_bas - RIS_quo_fnd(i) < 10 Then
                    presp = RIS_sol_fnd_Pre(i, ccas)
                    yterr = True
                End If
            End If
            If yacq = False Then
                If cp2_cx(2, 0) - ESG1_dent_bas - ESG1_dent_alt - RIS_quo_fnd(i) < 10 Then
                    presp_acq = RIS_sol_fnd_Pre(i, ccas)
                    yacq = True
                End If
            End If
        Next
        ' If either pressure is missing, the warning is shown in English or French when
        ' g_dp.CodiceLingua matches, case-insensitively, and in Italian otherwise. Mom = -1 is
        ' then the failure signal.
        If yterr = False Or yacq = False Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("pressure for the key not obtained....",
                                g_dp.TitoloProg,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("pression pour la bêche non obtenue....",
                                g_dp.TitoloProg,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            Else
                MessageBox.Show("pressione per dente non ricavata....",
                                g_dp.TitoloProg,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            End If
            Mom = -1
            Exit Sub
        End If

        'pressione per dente
        presp = (presp + presp_acq) / 2


        '*****************CALCOLO PRESSIONI
        'Calcolo cr relativo alla dente parametrico
        Dim npunti As Integer = 10
        ' Holds the pressure at the top of each of the ten strips; the loop below hardcodes 0 To 9
        ' rather than using npunti.
        Dim pd_s(npunti - 1) As Double

        ' Sets gammaP (divides cohesion), phiK (divides tan φ), det_cls (divides su_ter) and
        ' det_cls_p (divides the rock strength qu) from the standard, the EC approach and the case
        ' type.
        If NOR_nor = NormativaUsata.EC Then
            Select Case NOR_EC_appro
                Case ApprocciEC.approccio1
                    Select Case CAS1_tipo(ccas)
                        Case tipo_cas.SLU
                            gammaP = NOR_EC_M1_c
                            phiK = NOR_EC_M1_phi
                            det_cls = NOR_EC_M1_su
                            det_cls_p = 1
                        Case tipo_cas.SLU_GEO
                            gammaP = NOR_EC_M2_c
                            phiK = NOR_EC_M2_phi
                            det_cls = NOR_EC_M2_su
                            det_cls_p = 1.4
                        Case tipo_cas.SLU_EQU
                            gammaP = NOR_EC_M2_c
                            phiK = NOR_EC_M2_phi
                            det_cls = NOR_EC_M2_su
                            det_cls_p = 1.4
                    End Select
                Case ApprocciEC.approccio2
                    Select Case CAS1_tipo(ccas)
                        Case tipo_cas.SLU
                            gammaP = NOR_EC_M1_c
                            phiK = NOR_EC_M1_phi
                            det_cls = NOR_EC_M1_su
                            det_cls_p = 1
                        Case tipo_cas.SLU_EQU
                            gammaP = NOR_EC_M2_c
                            phiK = NOR_EC_M2_phi
                            det_cls = NOR_EC_M2_su
                            det_cls_p = 1.4
                    End Select
                Case ApprocciEC.approccio3
                    Select Case CAS1_tipo(ccas)
                        Case tipo_cas.SLU
                            gammaP = NOR_EC_M2_c
                            phiK = NOR_EC_M2_phi
                            det_cls = NOR_EC_M2_su
                            det_cls_p = 1.4
                        Case tipo_cas.SLU_EQU
                            gammaP = NOR_EC_M2_c
                            phiK = NOR_EC_M2_phi
                            det_cls = NOR_EC_M2_su
                            det_cls_p = 1.4
                    End Select
            End Select
        Else
            'ntc 2008
            If CAS1_Ssm_SI(ccas) = True Then
                gammaP = 1
                phiK = 1
                det_cls = 1
                det_cls_p = 1
            Else
                Select Case CAS1_tipo(ccas)
                    Case tipo_cas.SLU, tipo_cas.SLV
                        gammaP = NOR_NTC_M1_c
                        phiK = NOR_NTC_M1_phi
                        det_cls = NOR_NTC_M1_su
                        det_cls_p = 1
                    Case tipo_cas.SLU_GEO, tipo_cas.SLU_EQU
                        gammaP = NOR_NTC_M2_c
                        phiK = NOR_NTC_M2_phi
                        det_cls = NOR_NTC_M2_su
                        det_cls_p = 1.25
                End Select
            End If
        End If

        Dim fldsismico As Boolean = False
        ' fldsismico is set when cp2_cz(2,0) lies below TRF1_fld_h_M or TRF1_fld_h_V. In the
        ' branches that test it, delta_d then adds the (TRF1_ter_g_s - TRF1_ter_g_d) term scaled
        ' by CAS1_cM_fldC.
        If TRF1_fld_si = True Then
            If (cp2_cz(2, 0) < TRF1_fld_h_M) Or (cp2_cz(2, 0) < TRF1_fld_h_V) Then fldsismico = True
        End If

        Dim csm_ter As Boolean, su_ter As Double
        csm_ter = False

        ' Soil data come from stratum TRF1_str_punter(itf). A cohesive soil with su given takes
        ' the undrained branch (csm_ter = True, phi_d = 0, cd = 0); every other branch sets
        ' csm_ter = False and uses Kp.
        If TRF1_ter_tipo(TRF1_str_punter(itf)) = Tipo_Ter.coesivo Then
            If TRF1_ter_su_si(TRF1_str_punter(itf)) = True Then
                'cls al limite
                phi_d = 0 : cd = 0 : su_ter = TRF1_ter_su(TRF1_str_punter(itf))
                csm_ter = True
                'calcola la coes simulata........
                phi = Atan(Tan(phi_d * PI / 180) / phiK) * 180 / PI
                cd = cd / gammaP
                su_ter = su_ter / det_cls
                ' In the undrained branch delta_d always includes the CAS1_cM_fldC term, without
                ' testing fldsismico.
                delta_d = (TRF1_ter_g_s(TRF1_str_punter(itf)) - TRF1_ter_g_d(TRF1_str_punter(itf))) * CAS1_cM_fldC(ccas) +
                            TRF1_ter_g_d(TRF1_str_punter(itf)) * CAS1_cM_terC(ccas)
            Else
                'cls valori reali
                phi_d = TRF1_ter_phi(TRF1_str_punter(itf))
                ' Drained cohesive soil uses the characteristic φ and c, reduced by phiK and
                ' gammaP, with su_ter = 0.
                cd = TRF1_ter_coe(TRF1_str_punter(itf))
                su_ter = 0
                csm_ter = False
                'calcola la coes simulata........
                phi = Atan(Tan(phi_d * PI / 180) / phiK) * 180 / PI
                cd = cd / gammaP
                su_ter = su_ter / det_cls


                If fldsismico = True Then
                    'NO SOVRABBONDANZA
                    delta_d = (TRF1_ter_g_s(TRF1_str_punter(itf)) - TRF1_ter_g_d(TRF1_str_punter(itf))) * CAS1_cM_fldC(ccas) +
                                TRF1_ter_g_d(TRF1_str_punter(itf)) * CAS1_cM_terC(ccas)
                Else
                    ' Without fldsismico, only TRF1_ter_g_d scaled by CAS1_cM_terC is used.
                    delta_d = TRF1_ter_g_d(TRF1_str_punter(itf)) * CAS1_cM_terC(ccas)
                End If

            End If

        ElseIf TRF1_ter_tipo(TRF1_str_punter(itf)) = Tipo_Ter.non_coesivo Then

            phi_d = TRF1_ter_phi(TRF1_str_punter(itf))
            cd = TRF1_ter_coe(TRF1_str_punter(itf))
            su_ter = 0
            csm_ter = False

            'calcola la coes simulata........
            phi = Atan(Tan(phi_d * PI / 180) / phiK) * 180 / PI
            cd = cd / gammaP
            su_ter = su_ter / det_cls

            If fldsismico = True Then
                delta_d = (TRF1_ter_g_s(TRF1_str_punter(itf)) - TRF1_ter_g_d(TRF1_str_punter(itf))) * CAS1_cM_fldC(ccas) +
                            TRF1_ter_g_d(TRF1_str_punter(itf)) * CAS1_cM_terC(ccas)
            Else
                delta_d = TRF1_ter_g_d(TRF1_str_punter(itf)) * CAS1_cM_terC(ccas)
            End If

        ElseIf TRF1_ter_tipo(TRF1_str_punter(itf)) = Tipo_Ter.roccia Then
            ' Rock with qu given takes qu as cohesion with phi 0 and divides it by det_cls_p
            ' instead of gammaP. Rock without qu is handled exactly like granular soil.
            If TRF1_ter_qu_si(TRF1_str_punter(itf)) = True Then
                phi_d = 0
                cd = TRF1_ter_qu(TRF1_str_punter(itf))
                su_ter = 0
                csm_ter = False

                'calcola la coes simulata........
                phi = Atan(Tan(phi_d * PI / 180) / phiK) * 180 / PI
                cd = cd / det_cls_p
                su_ter = su_ter / det_cls

                If fldsismico = True Then
                    delta_d = (TRF1_ter_g_s(TRF1_str_punter(itf)) - TRF1_ter_g_d(TRF1_str_punter(itf))) * CAS1_cM_fldC(ccas) +
                                TRF1_ter_g_d(TRF1_str_punter(itf)) * CAS1_cM_terC(ccas)
                Else
                    delta_d = TRF1_ter_g_d(TRF1_str_punter(itf)) * CAS1_cM_terC(ccas)
                End If
            Else
                phi_d = TRF1_ter_phi(TRF1_str_punter(itf))
                cd = TRF1_ter_coe(TRF1_str_punter(itf))
                su_ter = 0
                csm_ter = False
                'calcola la coes simulata........
                phi = Atan(Tan(phi_d * PI / 180) / phiK) * 180 / PI
                cd = cd / gammaP
                su_ter = su_ter / det_cls

                If fldsismico = True Then
                    delta_d = (TRF1_ter_g_s(TRF1_str_punter(itf)) - TRF1_ter_g_d(TRF1_str_punter(itf))) * CAS1_cM_fldC(ccas) +
                                TRF1_ter_g_d(TRF1_str_punter(itf)) * CAS1_cM_terC(ccas)
                Else
                    delta_d = TRF1_ter_g_d(TRF1_str_punter(itf)) * CAS1_cM_terC(ccas)
                End If
            End If
        End If

        ' Kp comes from KpCoulomb with phi and three zero arguments; the cohesion term 2·cd·√Kp is
        ' added uniformly at every depth.
        Pc_cr = KpCoulomb(phi, 0, 0, 0)
        Pr_cr = 2 * cd * Sqrt(Pc_cr)

        ' Uses ten strips of height ESG1_dent_alt / 10, each evaluated at its top depth i·h/10, so
        ' the bottom edge of the key is never sampled.
        For i = 0 To 9

            If csm_ter = False Then
                ' Pressure at depth i·h/10 is (presp + depth·delta_d)·Pc_cr + Pr_cr; the undrained
                ' branch below adds 2·su_ter to the vertical pressure instead of using Pc_cr.
                pd_s(i) = (presp + ESG1_dent_alt / 10 * i * delta_d) * Pc_cr + Pr_cr
            Else
                pd_s(i) = (presp + ESG1_dent_alt / 10 * i * delta_d) + 2 * su_ter
            End If

            ' Each strip force pd·(h/10)·ESG1_intmod_val is multiplied by its depth i·h/10, so the
            ' moment is taken about the top of the key. Example: h = 50 and i = 3 give strip
            ' height 5 and lever arm 15.
            Mom += pd_s(i) * (ESG1_dent_alt / 10) * ESG1_intmod_val * (ESG1_dent_alt / 10 * i)
        Next


    End Sub

    ''' <summary>
    ''' Finds area A and inertia J of the first FEM beam tagged tipo=concio whose end-node
    ''' coordinate 1 strictly encloses Zc, in either node order. Beams are indexed 1 to fem_nast.
    ''' When nothing matches, or Zc equals a node coordinate, A and J keep the values the caller
    ''' passed.
    ''' </summary>
    Friend Sub AJ_da_Z_fusto(ByVal Zc As Double, ByRef A As Double, ByRef J As Double)
        Dim i As Integer
        Dim dumm As String


        For i = 1 To f2d.fem_nast
            dumm = ""
            ' The tag is read from the beam's info text with key "tipo" and separator "=", and
            ' beams without that key are skipped.
            If MideVan03.FunzioniBanali.EstraiStringaDaTesto(f2d.fem_InfoAst(i), "tipo", dumm, "=") = True Then
                If dumm = "concio" Then
                    If (Zc < f2d.fem_nod(f2d.fem_ast(i, 0), 1) And Zc > f2d.fem_nod(f2d.fem_ast(i, 1), 1)) Or
                        (Zc > f2d.fem_nod(f2d.fem_ast(i, 0), 1) And Zc < f2d.fem_nod(f2d.fem_ast(i, 1), 1)) Then
                        A = f2d.fem_A(i) : J = f2d.fem_J(i)
                        Exit For
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills pfd for the shaft section at height zp and load case ccas. Order matters: the database
    ''' is cleared first, outline and bars go in before aggiustasezione_pfd so both shift together,
    ''' and tolerances follow the geometry. i starts at 1 and each step sets it to 0 on failure,
    ''' ending the routine. azzmom forces the moment slot to zero.
    ''' </summary>
    Friend Sub prepara_pfd_fusto(ByVal zp As Double, _
                           ByVal ccas As Integer, _
                           ByVal azzmom As Boolean, _
                           ByVal pfd As pfd_classePrincipale.PfdEc2, _
                           ByVal pmat As p_calsez.materialiCA08_funzioniedati.materiali08_dati)

        Dim mom As Double, nor As Double
        Dim i As Integer
        i = 1

        ' 02/05/2012
        pfd.utl_annullaDataBase()
        ' 02/05/2012

        pfd.npnt_ec2 = 0
        ' npnt_ec2 must be 0 for aggiustasezione_pfd to act, because that routine exits when
        ' points are present.
        pfd.tipoflex_ec2 = 1

        'inserimento dati
        inseriscimateriali_pfd(pfd, pmat, ccas)

        'pavimentazione (inserimento sezione)
        inseriscisezione_pfd_fusto(zp, pfd, i)
        ' The failure flag i is local, so this Sub gives the caller no sign of an early exit; pfd
        ' is left as far as it was filled.
        If i = 0 Then Exit Sub


        'inserimento ferri
        If ESG1_tipo = Tipo_Muro.a_ca Then
            ' Bars are added only for a_ca; the other types are checked on the outline and
            ' material alone.
            inserisciferri_pfd_fusto(zp, pfd, i)
            If i = 0 Then Exit Sub

        End If


        aggiustasezione_pfd(pfd)

        '5) impostaTolleranze
        CA2_impostaTolleranze(pfd, 0.1, i)
        If i = 0 Then Exit Sub


        '6) sollecitazioni
        MomNorm_da_Z_fusto(zp, ccas, mom, nor)
        ' Slot 1 receives the interpolated moment unless azzmom is set, slot 2 is always 0, and
        ' slot 3 receives the normal force only when FEM_temp_vermom_nfu is set.
        If azzmom = True Then
            pfd.solage_ec2(1) = 0
        Else
            pfd.solage_ec2(1) = mom
        End If
        pfd.solage_ec2(2) = 0

        If FEM_temp_vermom_nfu = True Then
            pfd.solage_ec2(3) = nor
        Else
            pfd.solage_ec2(3) = 0
        End If

        '7) inserimento flessumetri
        'non si fa! 

    End Sub

    ''' <summary>
    ''' Fills pfd for the key: foundation materials, the rectangular key section, its two bar rows,
    ''' then the moment from MomNorm_Dente. Unlike the shaft, the moment goes into solage_ec2(2)
    ''' with slots 1 and 3 at zero, and a rounded copy is stored in RIS_D_Ma(ccas). A -1 from
    ''' MomNorm_Dente is written to both places unchanged.
    ''' </summary>
    Friend Sub prepara_pfd_dente(ByVal ccas As Integer, _
                           ByVal pfd As pfd_classePrincipale.PfdEc2, _
                           ByVal pmat As p_calsez.materialiCA08_funzioniedati.materiali08_dati, _
                           ByVal itf As Integer)

        Dim mom As Double
        Dim i As Integer
        i = 1

        ' 02/05/2012
        pfd.utl_annullaDataBase()
        ' 02/05/2012

        pfd.npnt_ec2 = 0
        pfd.tipoflex_ec2 = 1

        'inserimento dati
        inseriscimateriali_pfd_fnd(pfd, pmat, ccas)

        'pavimentazione (inserimento sezione)
        inseriscisezione_pfd_dente(pfd, i)
        If i = 0 Then Exit Sub


        'inserimento ferri
        inserisciferri_pfd_dente(pfd, i)
        If i = 0 Then Exit Sub

        aggiustasezione_pfd(pfd)

        '5) impostaTolleranze
        CA2_impostaTolleranze(pfd, 0.1, i)
        If i = 0 Then Exit Sub

        '6) sollecitazioni
        If g_dp.Protezione = Est.LivelloProtezione.RispettoPermessi Then

            'controlla sezione: se ci sono solo ferri tesi, travi troppo piccole ..... ritorna errore
            CA2_ControllaSezione(pfd, i)
            If i = 0 Then Exit Sub
        End If

        MomNorm_Dente(ccas, mom, itf)
        pfd.solage_ec2(1) = 0
        pfd.solage_ec2(2) = mom
        pfd.solage_ec2(3) = 0
        ' Rounded to one decimal for storage only; pfd keeps the unrounded value.
        RIS_D_Ma(ccas) = Math.Round(mom, 1)


    End Sub

    ''' <summary>
    ''' Fills pfd for a rectangular bas × alt strip at height quota, using a moment supplied by the
    ''' caller. Bars come from the transverse reinforcement data of the stretch chosen by
    ''' TrattoDaQuota_. The shaft material routine is used, so masonry types get masonry properties.
    ''' </summary>
    Friend Sub prepara_pfd_aliCAP(ByVal ccas As Integer, _
                           ByVal quota As Double, _
                           ByVal pfd As pfd_classePrincipale.PfdEc2, _
                           ByVal pmat As p_calsez.materialiCA08_funzioniedati.materiali08_dati, _
                           ByVal bas As Double, _
                           ByVal alt As Double, _
                           ByVal mom As Double)


        Dim i As Integer
        i = 1

        ' 02/05/2012
        pfd.utl_annullaDataBase()
        ' 02/05/2012

        pfd.npnt_ec2 = 0
        pfd.tipoflex_ec2 = 1

        'inserimento dati
        inseriscimateriali_pfd(pfd, pmat, ccas)

        'pavimentazione (inserimento sezione)
        inseriscisezione_pfd_alicap(pfd, bas, alt, i)
        If i = 0 Then Exit Sub


        'inserimento ferri
        inserisciferri_pfd_alicap(pfd, quota, bas, alt, i)
        If i = 0 Then Exit Sub

        aggiustasezione_pfd(pfd)

        '5) impostaTolleranze
        CA2_impostaTolleranze(pfd, 0.1, i)
        If i = 0 Then Exit Sub


        '6) sollecitazioni
        If g_dp.Protezione = Est.LivelloProtezione.RispettoPermessi Then
            'controlla sezione: se ci sono solo ferri tesi, travi troppo piccole ..... ritorna errore
            CA2_ControllaSezione(pfd, i)
            If i = 0 Then Exit Sub

        End If

        pfd.solage_ec2(1) = mom
        pfd.solage_ec2(2) = 0
        pfd.solage_ec2(3) = 0
        '7) inserimento flessumetri
        'non si fa! 


    End Sub

    ''' <summary>
    ''' Loads the shaft material into pmat and pfd. Masonry types (a_muratura, a_fusmur_fonca) use
    ''' masonry strength, with the seismic gamma when CAS1_Ssm_SI(icas) is set. Other types use
    ''' concrete and steel: EC values are passed explicitly, while NTC class indices are converted
    ''' and passed either as a standard class or, outside its range, as explicit values. Concrete
    ''' goes in as TA for service cases and as SLU otherwise.
    ''' </summary>
    Private Sub inseriscimateriali_pfd(ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                       ByVal pmat As p_calsez.materialiCA08_funzioniedati.materiali08_dati, _
                                       ByVal icas As Integer)


        Dim ecl As Integer
        Dim iacc As Integer

        '2) Materiali
        If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            If NOR_nor = NormativaUsata.EC Then
                'determina resistenza e gamma 
                If CAS1_Ssm_SI(icas) = True Then
                    ' Seismic and non-seismic calls differ only in the gamma argument; every other
                    ' argument is identical.
                    pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_EC_pie_gammaMs, MAT1_EC_pie_descr,
                                          MAT1_EC_pie_fk, 0.002, 0.0035, 1, 1,
                                          2, 1, "", 4500, 2000000, 1, 0.075,
                                          15, 2550)
                Else
                    pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_EC_pie_gammaM, MAT1_EC_pie_descr,
                                          MAT1_EC_pie_fk, 0.002, 0.0035, 1, 1,
                                          2, 1, "", 4500, 2000000, 1, 0.075,
                                          15, 2550)
                End If


            Else
                'determina resistenza e gamma 
                If CAS1_Ssm_SI(icas) = True Then
                    pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_NTC_pie_gammaMs, MAT1_NTC_pie_descr,
                                          MAT1_NTC_pie_fk, 0.002, 0.0035, 1, 1,
                                          2, 1, "", 4500, 2000000, 1, 0.075,
                                          15, 2550)
                Else
                    pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_NTC_pie_gammaM, MAT1_NTC_pie_descr,
                                          MAT1_NTC_pie_fk, 0.002, 0.0035, 1, 1,
                                          2, 1, "", 4500, 2000000, 1, 0.075,
                                          15, 2550)

                End If



            End If

            ' Masonry is always inserted with the allowable-stress routine, whatever the case
            ' type.
            CA2_inserisciMaterialiTA(pfd, pmat, 1, 1, 1)

        Else 'se ESG1_tipo <> a_muratura then
            'CA
            'materiali

            'CLS
            If NOR_nor = NormativaUsata.EC Then

                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_EC_cls_gammac, MAT1_EC_cls_descr,
                                          MAT1_EC_cls_fck, MAT1_EC_cls_epsilonC2 / 100, MAT1_EC_cls_epsilonCu2 / 100, MAT1_EC_cls_alfacc, 1,
                                          2, MAT1_EC_acc_gammaS, MAT1_EC_acc_descr, MAT1_EC_acc_fyk, MAT1_EC_acc_E, MAT1_EC_acc_fud / MAT1_EC_acc_fyd, MAT1_EC_acc_epsilonUD / 100,
                                          15, 2550)
            Else

                'assume che cls e acciaio siano di classe proprio come classe insieme 

                'iacc = ...            'Acciai:
                '0 = dS350 basso, 1 = dS 400 basso, 2 = dS500 basso, 3 = dS 350 medio, 4 = dS400 medio, 5 = dS 500 medio, 6 = dS 350 alto, 7 = dS 400 alto, 8 = dS 500 alto
                '9 = dX 350 basso, 10 = dX 400 basso, 11 = dX 500 basso, 12 = dX 350 medio, 13 = dX 400 , 14 = dX 500 medio, 15 = dX alto, 16 = dX 400 alto, 17 = dX 500 alto
                'A600 basso, A600 alto, FeB32k, FeB 32k alto, FeB 44k, FeB 44 k alto, FeB 44k, FeB 44k fr.
                'icls = ...            'Cls da 0 a 17 per le corrispondenti 18 classi di resistenza
                'iacc = ...     'Acciai come sopra descritti

                ecl = ConvertiIndiceClsPerPCalsez(MAT1_NTC_cls_tipoCls)
                iacc = ConvertiIndiceBarrePerPCalsez(MAT1_NTC_acc_tipoAcc)

                ' A converted concrete index from 1 to 17 is passed as class ecl - 1 with fixed
                ' literal values; any other index passes 17 together with the explicit NTC
                ' concrete properties.
                Select Case ecl
                    Case 1 To 17
                        'classe cls standard
                        Select Case iacc
                            Case 1, 2
                                'classe acciaio standard
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, ecl - 1,
                                           1.5, "Altro",
                                                       230, 0.002, 0.0035, 0.85, 1,
                                           iacc - 1, 1.15, "Altro",
                                                      4500, 2000000, 1.15, 0.075, 15,
                                                      2550)
                            Case Else
                                'classe acciaio speciale
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, ecl - 1,
                                          1.5, "Altro",
                                                      230, 0.002, 0.0035, 0.85, 1,
                                          2, MAT1_NTC_acc_gammaS, MAT1_NTC_acc_descr, MAT1_NTC_acc_fyk, MAT1_NTC_acc_E, MAT1_NTC_acc_fud / MAT1_NTC_acc_fyd, MAT1_NTC_acc_epsilonUD / 100, 15,
                                                      2550)
                        End Select

                    Case Else
                        'classe cls speciale
                        Select Case iacc
                            Case 1, 2
                                'classe acciaio standard
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                                                    MAT1_NTC_cls_gammac, MAT1_NTC_cls_descr,
                                                       MAT1_NTC_cls_fck, MAT1_NTC_cls_epsilonC2 / 100, MAT1_NTC_cls_epsilonCu2 / 100, MAT1_NTC_cls_alfacc, 1,
                                                       iacc - 1, 1.15, "Altro",
                                                                   4500, 2000000, 1.15, 0.075, 15,
                                                                   2550)
                            Case Else
                                'classe acciaio speciale
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                                                    MAT1_NTC_cls_gammac, MAT1_NTC_cls_descr,
                                                      MAT1_NTC_cls_fck, MAT1_NTC_cls_epsilonC2 / 100, MAT1_NTC_cls_epsilonCu2 / 100, MAT1_NTC_cls_alfacc, 1,
                                                      2, MAT1_NTC_acc_gammaS, MAT1_NTC_acc_descr, MAT1_NTC_acc_fyk, MAT1_NTC_acc_E, MAT1_NTC_acc_fud / MAT1_NTC_acc_fyd, MAT1_NTC_acc_epsilonUD / 100, 15,
                                                      2550)
                        End Select

                End Select

            End If

            ' The three service-case types select the allowable-stress insertion; every remaining
            ' type goes to the SLU insertion.
            If CAS1_tipo(icas) = tipo_cas.Caratteristica OrElse CAS1_tipo(icas) = tipo_cas.Frequente OrElse CAS1_tipo(icas) = tipo_cas.Quasi_Perm Then
                CA2_inserisciMaterialiTA(pfd, pmat, 1, 1, 1)
            Else
                CA2_inserisciMaterialiSLU(pfd, pmat, 1)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Foundation counterpart of inseriscimateriali_pfd, reading the *_fnd_ material variables.
    ''' Only a_muratura counts as masonry here, so a_fusmur_fonca gets concrete foundation
    ''' properties, consistent with prepara_pfd_fnd inserting bars for that type. Steel still comes
    ''' from the shared MAT1_*_acc variables.
    ''' </summary>
    Private Sub inseriscimateriali_pfd_fnd(ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                   ByVal pmat As p_calsez.materialiCA08_funzioniedati.materiali08_dati, _
                                   ByVal icas As Integer)


        Dim ecl As Integer
        Dim iacc As Integer

        '2) Materiali
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            If NOR_nor = NormativaUsata.EC Then
                'determina resistenza e gamma 
                If CAS1_Ssm_SI(icas) = True Then
                    pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_EC_pie_gammaMs_fnd_, MAT1_EC_pie_descr_fnd_,
                                          MAT1_EC_pie_fk_fnd_, 0.002, 0.0035, 1, 1,
                                          2, 1, "", 4500, 2000000, 1, 0.075,
                                          15, 2550)
                Else
                    pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_EC_pie_gammaM_fnd_, MAT1_EC_pie_descr_fnd_,
                                          MAT1_EC_pie_fk_fnd_, 0.002, 0.0035, 1, 1,
                                          2, 1, "", 4500, 2000000, 1, 0.075,
                                          15, 2550)
                End If
            Else
                'determina resistenza e gamma 
                If CAS1_Ssm_SI(icas) = True Then
                    pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_NTC_pie_gammaMs_fnd_, MAT1_NTC_pie_descr_fnd_,
                                          MAT1_NTC_pie_fk_fnd_, 0.002, 0.0035, 1, 1,
                                          2, 1, "", 4500, 2000000, 1, 0.075,
                                          15, 2550)
                Else
                    pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_NTC_pie_gammaM_fnd_, MAT1_NTC_pie_descr_fnd_,
                                          MAT1_NTC_pie_fk_fnd_, 0.002, 0.0035, 1, 1,
                                          2, 1, "", 4500, 2000000, 1, 0.075,
                                          15, 2550)
                End If
            End If

            CA2_inserisciMaterialiTA(pfd, pmat, 1, 1, 1)

        Else 'se ESG1_tipo <> a_muratura then
            'CA
            'materiali

            'CLS
            If NOR_nor = NormativaUsata.EC Then
                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                      MAT1_EC_cls_gammac_fnd_, MAT1_EC_cls_descr_fnd_,
                                      MAT1_EC_cls_fck_fnd_, MAT1_EC_cls_epsilonC2_fnd_ / 100, MAT1_EC_cls_epsilonCu2_fnd_ / 100, MAT1_EC_cls_alfacc_fnd_, 1,
                                      2, MAT1_EC_acc_gammaS, MAT1_EC_acc_descr, MAT1_EC_acc_fyk, MAT1_EC_acc_E, MAT1_EC_acc_fud / MAT1_EC_acc_fyd, MAT1_EC_acc_epsilonUD / 100,
                                      15, 2550)
            Else
                'assume che cls e acciaio siano di classe proprio come classe insieme 
                'iacc = ...            'Acciai:
                '0 = dS350 basso, 1 = dS 400 basso, 2 = dS500 basso, 3 = dS 350 medio, 4 = dS400 medio, 5 = dS 500 medio, 6 = dS 350 alto, 7 = dS 400 alto, 8 = dS 500 alto
                '9 = dX 350 basso, 10 = dX 400 basso, 11 = dX 500 basso, 12 = dX 350 medio, 13 = dX 400 , 14 = dX 500 medio, 15 = dX alto, 16 = dX 400 alto, 17 = dX 500 alto
                'A600 basso, A600 alto, FeB32k, FeB 32k alto, FeB 44k, FeB 44 k alto, FeB 44k, FeB 44k fr.
                'icls = ...            'Cls da 0 a 17 per le corrispondenti 18 classi di resistenza
                'iacc = ...     'Acciai come sopra descritti
                ecl = ConvertiIndiceClsPerPCalsez(MAT1_NTC_cls_tipoCls_fnd_)
                iacc = ConvertiIndiceBarrePerPCalsez(MAT1_NTC_acc_tipoAcc)

                Select Case ecl
                    Case 1 To 17
                        'classe cls standard
                        Select Case iacc
                            Case 1, 2
                                'classe acciaio standard
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, ecl - 1,
                                           1.5, "Altro",
                                                       230, 0.002, 0.0035, 0.85, 1,
                                           iacc - 1, 1.15, "Altro",
                                                      4500, 2000000, 1.15, 0.075, 15,
                                                      2550)
                            Case Else
                                'classe acciaio speciale
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, ecl - 1,
                                          1.5, "Altro",
                                                      230, 0.002, 0.0035, 0.85, 1,
                                          2, MAT1_NTC_acc_gammaS, MAT1_NTC_acc_descr, MAT1_NTC_acc_fyk, MAT1_NTC_acc_E, MAT1_NTC_acc_fud / MAT1_NTC_acc_fyd, MAT1_NTC_acc_epsilonUD / 100, 15,
                                                      2550)
                        End Select
                    Case Else
                        'classe cls speciale
                        Select Case iacc
                            Case 1, 2
                                'classe acciaio standard
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                                                    MAT1_NTC_cls_gammac_fnd_, MAT1_NTC_cls_descr_fnd_,
                                                       MAT1_NTC_cls_fck_fnd_, MAT1_NTC_cls_epsilonC2_fnd_ / 100, MAT1_NTC_cls_epsilonCu2_fnd_ / 100, MAT1_NTC_cls_alfacc_fnd_, 1,
                                                       iacc - 1, 1.15, "Altro",
                                                                   4500, 2000000, 1.15, 0.075, 15,
                                                                   2550)
                            Case Else
                                'classe acciaio speciale
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                                                    MAT1_NTC_cls_gammac_fnd_, MAT1_NTC_cls_descr_fnd_,
                                                      MAT1_NTC_cls_fck_fnd_, MAT1_NTC_cls_epsilonC2_fnd_ / 100, MAT1_NTC_cls_epsilonCu2_fnd_ / 100, MAT1_NTC_cls_alfacc_fnd_, 1,
                                                      2, MAT1_NTC_acc_gammaS, MAT1_NTC_acc_descr, MAT1_NTC_acc_fyk, MAT1_NTC_acc_E, MAT1_NTC_acc_fud / MAT1_NTC_acc_fyd, MAT1_NTC_acc_epsilonUD / 100, 15,
                                                      2550)
                        End Select
                End Select
            End If

            If CAS1_tipo(icas) = tipo_cas.Caratteristica OrElse CAS1_tipo(icas) = tipo_cas.Frequente OrElse CAS1_tipo(icas) = tipo_cas.Quasi_Perm Then
                CA2_inserisciMaterialiTA(pfd, pmat, 1, 1, 1)
            Else
                CA2_inserisciMaterialiSLU(pfd, pmat, 1)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads pile materials. Micropiles are modelled as steel: yield comes from the 40 or 80 value,
    ''' strain limits are voltral / E and ten times that, and insertion is always allowable-stress.
    ''' Other piles use the *_pal_ concrete variables with the shared steel, the same class
    ''' conversion and the same TA/SLU choice as the shaft.
    ''' </summary>
    Private Sub inseriscimateriali_pfd_pal(ByVal ipal As Integer, _
                                           ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                           ByVal pmat As p_calsez.materialiCA08_funzioniedati.materiali08_dati, _
                                           ByVal icas As Integer)

        Dim ecl As Integer
        Dim iacc As Integer
        Dim voltral As Double


        '2) Materiali
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then

            'considero tipo 40 se spessore <= 2 cm e 80 se piu`
            'spessore
            'determina resistenza e gamma 
            If NOR_nor = NormativaUsata.EC Then
                voltral = MAT1_EC_acp_fy40
                ' Half the difference between outer and inner diameter is the wall; above 4, the
                ' fy80 value replaces fy40. Example: dE = 20 and dI = 10 give 5 > 4, so fy80 is
                ' used.
                If 0.5 * (ESG1_pali_micro_dE(ipal) - ESG1_pali_micro_dI(ipal)) > 4 Then voltral = MAT1_EC_acp_fy80
                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                      MAT1_EC_acp_gammaM0, MAT1_EC_acp_descr,
                                      voltral, voltral / MAT1_EC_acp_E, 10 * (voltral / MAT1_EC_acp_E), 1, 1,
                                      1, 1.15, "Altro",
                                      4500, 2000000, 1.15, 0.075, 15, 2550)
            Else
                voltral = MAT1_NTC_acp_fy40
                If 0.5 * (ESG1_pali_micro_dE(ipal) - ESG1_pali_micro_dI(ipal)) > 4 Then voltral = MAT1_NTC_acp_fy80

                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                      MAT1_NTC_acp_gammaM0, MAT1_NTC_acp_descr,
                                      voltral, voltral / MAT1_NTC_acp_E, 10 * (voltral / MAT1_NTC_acp_E), 1, 1,
                                      1, 1.15, "Altro",
                                      4500, 2000000, 1.15, 0.075, 15, 2550)
            End If

            ' Micropiles always use the allowable-stress insertion, whatever the case type.
            CA2_inserisciMaterialiTA(pfd, pmat, 1, 1, 1)
        Else 'if pali_tipo <> micropalo
            'classi acciaio macro classi (basso, medio, alto)
            'classe cls speciale
            'assume che cls e acciaio siano di classe proprio come classe insieme 
            'iacc = ...            'Acciai:
            '0 = dS350 basso, 1 = dS 400 basso, 2 = dS500 basso, 3 = dS 350 medio, 4 = dS400 medio, 5 = dS 500 medio, 6 = dS 350 alto, 7 = dS 400 alto, 8 = dS 500 alto
            '9 = dX 350 basso, 10 = dX 400 basso, 11 = dX 500 basso, 12 = dX 350 medio, 13 = dX 400 , 14 = dX 500 medio, 15 = dX alto, 16 = dX 400 alto, 17 = dX 500 alto
            'A600 basso, A600 alto, FeB32k, FeB 32k alto, FeB 44k, FeB 44 k alto, FeB 44k, FeB 44k fr.
            'icls = ...            'Cls da 0 a 17 per le corrispondenti 18 classi di resistenza
            'iacc = ...     'Acciai come sopra descritti


            'CLS
            If NOR_nor = NormativaUsata.EC Then
                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                          MAT1_EC_cls_gammac_pal_, MAT1_EC_cls_descr_pal_,
                                          MAT1_EC_cls_fck_pal_, MAT1_EC_cls_epsilonC2_pal_ / 100, MAT1_EC_cls_epsilonCu2_pal_ / 100, MAT1_EC_cls_alfacc_pal_, 1,
                                          2, MAT1_EC_acc_gammaS, MAT1_EC_acc_descr, MAT1_EC_acc_fyk, MAT1_EC_acc_E, MAT1_EC_acc_fud / MAT1_EC_acc_fyd, MAT1_EC_acc_epsilonUD / 100,
                                          15, 2550)
            Else
                ecl = ConvertiIndiceClsPerPCalsez(MAT1_NTC_cls_tipoCls_pal_)
                iacc = ConvertiIndiceBarrePerPCalsez(MAT1_NTC_acc_tipoAcc)
                Select Case ecl
                    Case 1 To 17
                        'classe cls standard
                        Select Case iacc
                            Case 1, 2
                                'classe acciaio standard
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, ecl - 1,
                                           1.5, "Altro",
                                                       230, 0.002, 0.0035, 0.85, 1,
                                           iacc - 1, 1.15, "Altro",
                                                      4500, 2000000, 1.15, 0.075, 15,
                                                      2550)

                            Case Else
                                'classe acciaio speciale
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, ecl - 1,
                                          1.5, "Altro",
                                                      230, 0.002, 0.0035, 0.85, 1,
                                          2, MAT1_NTC_acc_gammaS, MAT1_NTC_acc_descr, MAT1_NTC_acc_fyk, MAT1_NTC_acc_E, MAT1_NTC_acc_fud / MAT1_NTC_acc_fyd, MAT1_NTC_acc_epsilonUD / 100, 15,
                                                      2550)

                        End Select
                    Case Else
                        'classe cls speciale
                        Select Case iacc
                            Case 1, 2
                                'classe acciaio standard
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                                                    MAT1_NTC_cls_gammac_pal_, MAT1_NTC_cls_descr_pal_,
                                                       MAT1_NTC_cls_fck_pal_, MAT1_NTC_cls_epsilonC2_pal_ / 100, MAT1_NTC_cls_epsilonCu2_pal_ / 100, MAT1_NTC_cls_alfacc_pal_, 1,
                                                       iacc - 1, 1.15, "Altro",
                                                                   4500, 2000000, 1.15, 0.075, 15,
                                                                   2550)

                            Case Else
                                'classe acciaio speciale
                                pmat.m83_impostaMateriale(0, 1.2 * 10 ^ -5, 17,
                                                                    MAT1_NTC_cls_gammac_pal_, MAT1_NTC_cls_descr_pal_,
                                                      MAT1_NTC_cls_fck_pal_, MAT1_NTC_cls_epsilonC2_pal_ / 100, MAT1_NTC_cls_epsilonCu2_pal_ / 100, MAT1_NTC_cls_alfacc_pal_, 1,
                                                      2, MAT1_NTC_acc_gammaS, MAT1_NTC_acc_descr, MAT1_NTC_acc_fyk, MAT1_NTC_acc_E, MAT1_NTC_acc_fud / MAT1_NTC_acc_fyd, MAT1_NTC_acc_epsilonUD / 100, 15,
                                                      2550)

                        End Select
                End Select
            End If

            If CAS1_tipo(icas) = tipo_cas.Caratteristica OrElse CAS1_tipo(icas) = tipo_cas.Frequente OrElse CAS1_tipo(icas) = tipo_cas.Quasi_Perm Then
                CA2_inserisciMaterialiTA(pfd, pmat, 1, 1, 1)
            Else
                CA2_inserisciMaterialiSLU(pfd, pmat, 1)
            End If

        End If

        ' richieste verifica_CA ???valori di cr, cls, per SLE ?? si
        '    1.5 tensioni di snervamento (3 tipi)
        '    1.4 rapporto fessurazione tra ordinario(0.3, 0.4) e armatura suscettibile(0.2), 
        '        anche se non utile per risolvere il problema
        '    1.3 tipo acciaio
        '    1.2 valore di cut off (il prof non garantisce precisione oltre la quinta cifra decimale)
        '    1.1 calcolo della rigidezza a sforzo normale                '

    End Sub

    ''' <summary>
    ''' Closes every contour, then moves the whole section so that contour 0 has its largest y at 0
    ''' and its z range centred on 0. Bars move by the same offsets, so callers insert bars first.
    ''' It does nothing when pfd holds points or nrofor_ec2 is non-zero, and it skips the shift when
    ''' contour 0 has near-zero area.
    ''' </summary>
    Friend Sub aggiustasezione_pfd(ByVal pfd As pfd_classePrincipale.PfdEc2)

        'do per scontato che la sollecitazione si confronti con la sezione di monte!!
        ' e` da verificare!!!!
        ' 02/05/2012
        Dim ar0 As Double

        ar0 = 0
        'controllo che il vertice finale e` esattamente come quello iniziale
        If pfd.nrofor_ec2 <> 0 Or pfd.npnt_ec2 <> 0 Then Exit Sub

        Dim i As Integer
        ' Contour i stores nrover_ec2(i) + 1 vertices; the last one is overwritten with vertex 0
        ' when it differs by more than 1e-5 in z or y.
        For i = 0 To pfd.nrocon_ec2 - 1
            If Abs(pfd.zsez_ec2(i, pfd.nrover_ec2(i)) - pfd.zsez_ec2(i, 0)) > 0.00001 Or Abs(pfd.ysez_ec2(i, pfd.nrover_ec2(i)) - pfd.ysez_ec2(i, 0)) > 0.00001 Then
                pfd.zsez_ec2(i, pfd.nrover_ec2(i)) = pfd.zsez_ec2(i, 0)
                pfd.ysez_ec2(i, pfd.nrover_ec2(i)) = pfd.ysez_ec2(i, 0)
            End If
        Next

        'faccio la verifica di qualita` sulla concio di monte (0)!
        'per verificare se esso e` ok
        'se e` la prima volta che ci passa e` sicuramente ok

        'determino la y massima e minima
        Dim za, yab, zm, za2 As Double

        'determino l'area
        yab = pfd.ysez_ec2(0, 0)
        za = pfd.zsez_ec2(0, 0) : zm = za
        za2 = pfd.zsez_ec2(0, 0)

        ' A trapezoid sum over the closed contour gives the signed area ar0. The same pass finds
        ' the largest y (yab) and the z range za2 to zm over vertices 0 to nrover-1.
        For i = 0 To pfd.nrover_ec2(0) - 1
            ar0 += (pfd.zsez_ec2(0, i + 1) - pfd.zsez_ec2(0, i)) * (pfd.ysez_ec2(0, i + 1) + pfd.ysez_ec2(0, i)) / 2
            yab = Max(yab, pfd.ysez_ec2(0, i))
            za2 = Min(za2, pfd.zsez_ec2(0, i))
            zm = Max(zm, pfd.zsez_ec2(0, i))
        Next

        'gestione semplificata (nuova) del centro focale
        If Abs(ar0) < 0.00001 Then Exit Sub

        '  se yab!=0    y2...  e` l'altezza del centro focale (baricentro 2 asse!)
        If Abs(yab) > 0.00001 Or Abs(zm + za2) > 0.00001 Then
            'conc dx non parte da 0 e quindi deve aggiustare, sposto tutta la sezione...
            za = (za2 + zm) / 2
            For i = 0 To pfd.nrocon_ec2 - 1
                For j As Integer = 0 To pfd.nrover_ec2(i)
                    pfd.ysez_ec2(i, j) -= yab
                    pfd.zsez_ec2(i, j) -= za
                Next
            Next
            For i = 0 To pfd.nrofer_ec2 - 1
                pfd.yfer_ec2(i) -= yab
                pfd.zfer_ec2(i) -= za
            Next

        End If

        'owero considerare somme di mom stat
        ' 02/05/2012

    End Sub

    ''' <summary>
    ''' Inserts the shaft outline at height zq into pfd, so contour i of SezioneDa3D_fusto becomes
    ''' pfd contour i. ritorno becomes 0, before anything is inserted, when no section exists or any
    ''' contour has fewer than 3 vertices.
    ''' </summary>
    Private Sub inseriscisezione_pfd_fusto(ByVal zq As Double, _
                                      ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                      ByRef ritorno As Integer)

        'restituisce indefinito se non ci sono sezioni a quota zq!

        'suppongo che le parti esterne siano le uniche sezioni piene!
        'suppongo che se non c'e` parte piena, non ci siano neanche le parti esterne
        ' 02/05/2012
        Dim i As Integer, j As Integer
        Dim bordo2D As G2dPoligono
        Dim bordi3D() As G3dPolilinea = SezioneDa3D_fusto(zq)

        If bordi3D Is Nothing OrElse bordi3D.Length <= 0 Then ritorno = 0 : Exit Sub

        For i = 0 To bordi3D.Length - 1
            If bordi3D(i).NumVertici < 3 Then ritorno = 0 : Exit Sub
        Next
        For i = 0 To bordi3D.Length - 1
            'estraggo vertici alla quota zq
            'modifico quota zq del AT corrente

            bordo2D = New G2dPoligono(bordi3D(i).NumVertici - 1)
            ' The closing vertex is dropped and only x and y are kept, since every point lies on
            ' the plane z = zq.
            For j = 0 To bordi3D(i).NumVertici - 2
                bordo2D.Vertice(j) = New G2dPunto(bordi3D(i).Vertice(j).x, bordi3D(i).Vertice(j).y)
            Next

            'inserisco nella sezione pfd
            For j = 0 To bordo2D.NumVertici - 1
                CA2_InserisciVertice(pfd, bordo2D.Vertice(j).x, bordo2D.Vertice(j).y, i, ritorno)
                If ritorno = 0 Then Exit Sub
            Next

        Next

        ' Reached only after every vertex has been accepted.
        CA2_inserDatiFissiSezione(pfd)


    End Sub
    ''' <summary>
    ''' Builds the key as a rectangle ESG1_dent_bas wide and ESG1_intmod_val deep, starting
    ''' ESG1_dent_bas before cp2_cx(1,1) at cp2_cy(1,1). It is inserted as contour 0.
    ''' </summary>
    Private Sub inseriscisezione_pfd_dente(ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                      ByRef ritorno As Integer)

        Dim bordo2D As G2dPoligono
        Dim i As Integer
        'le parti esterne sono tutte sezioni piene!

        bordo2D = New G2dPoligono

        bordo2D.Aggiungi(New G2dPunto(cp2_cx(1, 1) - ESG1_dent_bas, cp2_cy(1, 1)))
        bordo2D.Aggiungi(bordo2D.Vertice(0).Traslato(ESG1_dent_bas, 0))
        bordo2D.Aggiungi(bordo2D.Vertice(1).Traslato(0, -(ESG1_intmod_val)))
        bordo2D.Aggiungi(bordo2D.Vertice(2).Traslato(-ESG1_dent_bas, 0))
        bordo2D.Antiorario = True

        'inserisco nella sezione pfd
        For i = 0 To bordo2D.NumVertici - 1
            ' Arguments are passed as (y, x), the reverse of the order used by
            ' inseriscisezione_pfd_fusto.
            CA2_InserisciVertice(pfd, bordo2D.Vertice(i).y, bordo2D.Vertice(i).x, 0, ritorno)
            If ritorno = 0 Then Exit Sub
        Next

        CA2_inserDatiFissiSezione(pfd)


    End Sub

    ''' <summary>
    ''' Inserts contour 0 as four vertices with the first coordinate from -bas/2 to bas/2 and the
    ''' second from 0 to alt; any rejected vertex stops the insertion.
    ''' </summary>
    Private Sub inseriscisezione_pfd_alicap(ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                      ByVal bas As Double, _
                                      ByVal alt As Double, _
                                      ByRef ritorno As Integer)

        'bas e alt gia` prese negli elementi piani e presi solo di sezioni trasversali validi

        CA2_InserisciVertice(pfd, -0.5 * bas, 0, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        CA2_InserisciVertice(pfd, -0.5 * bas, alt, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        CA2_InserisciVertice(pfd, 0.5 * bas, alt, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        CA2_InserisciVertice(pfd, 0.5 * bas, 0, 0, ritorno)
        If ritorno = 0 Then Exit Sub


        CA2_inserDatiFissiSezione(pfd)


    End Sub


    ''' <summary>
    ''' Adds each accepted shaft crossing at zq (tutti = 1) at the crossing's x and y, with area
    ''' π/4·d² from its family diameter. A rejected bar stops the insertion with ritorno = 0.
    ''' </summary>
    Private Sub inserisciferri_pfd_fusto(ByVal zq As Double, _
                                      ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                      ByRef ritorno As Integer)


        'restituisce non_calcolabile se ci sono ferri di cui non si conosce la sezione

        Dim i As Integer
        Dim Ferri As SDaTVector(Of InfoFerro3D)


        Ferri = FerriInSezione_fusto(zq, 1)
        For i = 0 To Ferri.Numero - 1
            CA2_InseriscsiFerro(pfd, Ferri.Elemento(i).pnt_fer.x, Ferri.Elemento(i).pnt_fer.y, (PI / 4) * (fe1_diamet(Ferri.Elemento(i).ind_for)) ^ 2, 1, 0, ritorno)
            If ritorno = 0 Then Exit Sub
        Next
        Exit Sub



    End Sub

    ''' <summary>
    ''' Places two rows of feD_num bars of diameter feD_diam across the width ESG1_intmod_val, one
    ''' row from point 0 and one from point 3 of cpD_fy/cpD_fx. Spacing is intmod / feD_num with a
    ''' half space at each end: intmod = 100 and feD_num = 4 give d1c = 12.5 and d2c = 25, so bars
    ''' sit at 12.5, 37.5, 62.5 and 87.5.
    ''' </summary>
    Private Sub inserisciferri_pfd_dente(ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                      ByRef ritorno As Integer)

        Dim d1c As Double, d2c As Double
        Dim Poly As New G2dPolilinea(5), i As Integer
        Poly.Vertice(0) = New G2dPunto(cpD_fx(0), cpD_fz(0))
        Poly.Vertice(1) = New G2dPunto(cpD_fx(1), cpD_fz(1))
        Poly.Vertice(2) = New G2dPunto(cpD_fx(2), cpD_fz(2))
        Poly.Vertice(3) = New G2dPunto(cpD_fx(3), cpD_fz(3))

        Poly.Vertice(4) = Poly.Vertice(0)

        d1c = (ESG1_intmod_val / feD_num) * 0.5
        d2c = d1c * 2

        CA2_InseriscsiFerro(pfd, cpD_fy(0) + d1c, cpD_fx(0), PI / 4 * feD_diam ^ 2, 1, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        For i = 1 To feD_num - 1
            CA2_InseriscsiFerro(pfd, cpD_fy(0) + d1c + d2c * i, cpD_fx(0), PI / 4 * feD_diam ^ 2, 1, 0, ritorno)
            If ritorno = 0 Then Exit Sub
        Next
        CA2_InseriscsiFerro(pfd, cpD_fy(3) + d1c, cpD_fx(3), PI / 4 * feD_diam ^ 2, 1, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        ' The index of the second row starts at feD_num + 1, so i - feD_num repeats the offsets 1
        ' to feD_num - 1 of the first row.
        For i = feD_num + 1 To feD_num * 2 - 1
            CA2_InseriscsiFerro(pfd, cpD_fy(3) + d1c + d2c * (i - feD_num), cpD_fx(3), PI / 4 * feD_diam ^ 2, 1, 0, ritorno)
            If ritorno = 0 Then Exit Sub
        Next

    End Sub

    ''' <summary>
    ''' Adds a bottom row and a top row of transverse bars to the rectangle built by
    ''' inseriscisezione_pfd_alicap, using diameters and spacings from the stretch returned by
    ''' TrattoDaQuota_(quota). Each row spans bas with a half spacing at both ends and lies
    ''' fe_armT_cprf inside the base or the top. Positions rely on pfd holding that section and no
    ''' other bars yet.
    ''' </summary>
    Private Sub inserisciferri_pfd_alicap(ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                           ByVal quota As Double, _
                                          ByVal bas As Double, _
                                          ByVal alt As Double, _
                                          ByRef ritorno As Integer)

        Dim javt As Integer, nty As Integer, ntx As Integer
        Dim delty As Double, deltx As Double
        Dim d1cy As Double, d2cy As Double, d1cx As Double, d2cx As Double

        ' A negative stretch index returns without touching ritorno, so no bars are added and the
        ' caller still sees success.
        javt = TrattoDaQuota_(quota)
        If javt < 0 Then Exit Sub

        ' ntx comes from the V spacing and nty from the M spacing; CInt rounds to the nearest
        ' integer, with halves going to the even one. Example: bas = 100 and spacing 20 give 5
        ' bars 20 apart, the first one 10 from the edge.
        ntx = CInt(bas / fe_armT_V_passoT(javt))
        nty = CInt(bas / fe_armT_M_passoT(javt))

        delty = bas / ntx
        d1cy = delty * 0.5
        d2cy = 2 * d1cy

        deltx = bas / nty
        d1cx = deltx * 0.5
        d2cx = 2 * d1cx

        'PRIMA FILA ORIZZ
        CA2_InseriscsiFerro(pfd, _
                            pfd.zsez_ec2(0, 0) + d1cx, _
                            pfd.ysez_ec2(0, 0) + fe_armT_cprf, _
                            (PI / 4) * fe_armT_M_diamT(javt) ^ 2, 1, 0, ritorno)
        If ritorno = 0 Then Exit Sub


        ' Later bars of the bottom row step by d2cx from bar 0, whose position is read back from
        ' pfd.
        For i As Integer = 1 To nty - 1
            CA2_InseriscsiFerro(pfd, _
                            pfd.zfer_ec2(0) + d2cx * i, _
                            pfd.yfer_ec2(0), _
                            (PI / 4) * fe_armT_M_diamT(javt) ^ 2, 1, 0, ritorno)
            If ritorno = 0 Then Exit Sub
        Next

        'PRIMA FILA VERTICALE
        CA2_InseriscsiFerro(pfd, _
                            pfd.zsez_ec2(0, 0) + d1cy, _
                            pfd.ysez_ec2(0, 0) + alt - fe_armT_cprf, _
                            (PI / 4) * fe_armT_V_diamT(javt) ^ 2, 1, 0, ritorno)
        If ritorno = 0 Then Exit Sub


        ' Top-row bars take indices nty to nty + ntx - 1, so bar nty, the first top bar, is the
        ' origin for the others.
        For i As Integer = nty + 1 To nty + ntx - 1

            CA2_InseriscsiFerro(pfd, _
                            pfd.zfer_ec2(nty) + d2cy * (i - nty), _
                            pfd.yfer_ec2(nty), _
                            (PI / 4) * fe_armT_V_diamT(javt) ^ 2, 1, 0, ritorno)
            If ritorno = 0 Then Exit Sub
        Next

    End Sub

    ''' <summary>
    ''' Returns the stretch index for quota. Stretch heights fe_armT_altTratti are stacked from
    ''' ESG1_elev_conc_z_pf minus the height of the last shaft segment, and the first stretch whose
    ''' top reaches quota is chosen; the last stretch catches anything higher. Example: z_pf = 20,
    ''' last height 5, heights 3 and 4 with three stretches: quota 17 gives 0, 21 gives 1, 25 gives
    ''' 2.
    ''' </summary>
    Private Function TrattoDaQuota_(ByVal quota As Double) As Integer

        'normalmente ritorna 0 perche ci sono dati solo per il primo tratto!
        'sarebbe anche il caso di verificare quale concio anulare e` piu` simile
        'e prendere quella delle parti addosso

        'passo sempre l'indice del tratto inferiore! e non quello superiore

        Dim i As Integer, q1 As Double
        q1 = ESG1_elev_conc_z_pf - ESG1_elev_conc_h(ESG1_elev_conc_num - 1)


        For i = 0 To fe_armT_numTratti - 2
            q1 += fe_armT_altTratti(i)
            If q1 >= quota Then Return i

        Next
        'seleziona l'ultimo tratto!
        Return fe_armT_numTratti - 1


    End Function

    ''' <summary>
    ''' Same stacking as TrattoDaQuota_, applied to the fe_stf stretch data, and Public unlike the
    ''' fe_armT version.
    ''' </summary>
    Public Function TrattoDaQuota_S_(ByVal quota As Double) As Integer

        'normalmente ritorna 0 perche ci sono dati solo per il primo tratto!
        'sarebbe anche il caso di verificare quale concio anulare e` piu` simile
        'e prendere quella delle parti addosso

        'passo sempre l'indice del tratto inferiore! e non quello superiore

        Dim i As Integer, q1 As Double
        q1 = ESG1_elev_conc_z_pf - ESG1_elev_conc_h(ESG1_elev_conc_num - 1)


        For i = 0 To fe_stf_numTratti - 2
            q1 += fe_stf_altTratti(i)
            If q1 >= quota Then Return i

        Next
        'seleziona l'ultimo tratto!
        Return fe_stf_numTratti - 1


    End Function
    ''' <summary>
    ''' Interpolates moment and normal force of load case ccas at position Xc along the foundation,
    ''' whose stations RIS_quo_fnd increase with index. Both outputs stay zero when Xc lies outside
    ''' every interval.
    ''' </summary>
    Friend Sub MomNorm_da_Z_Fnd(ByVal Xc As Double, ByVal ccas As Integer, ByRef Mom As Double, ByRef Nor As Double)
        Dim i As Integer

        Mom = 0 : Nor = 0
        For i = 0 To RIS_num_fnd - 1
            'questo risolve asserti su gusci, ma crea dei baco piccolo piccolo
            If Abs(RIS_quo_fnd(i) - RIS_quo_fnd(i + 1)) <= 0.000001 Then
                If Abs(Xc - RIS_quo_fnd(i)) <= 0.000001 Then
                    Mom = RIS_sol_fnd_Mom(i, ccas)
                    Nor = RIS_sol_fnd_Nor(i, ccas)
                    Exit For
                Else
                    Continue For
                End If
            End If
            ' Bounds are inclusive, so an Xc on a node uses the first interval in index order.
            If RIS_quo_fnd(i) <= Xc And RIS_quo_fnd(i + 1) >= Xc Then
                'interpolo
                Mom = (RIS_sol_fnd_Mom(i + 1, ccas) - RIS_sol_fnd_Mom(i, ccas)) / (-RIS_quo_fnd(i + 1) + RIS_quo_fnd(i)) * (RIS_quo_fnd(i) - Xc)
                Mom += RIS_sol_fnd_Mom(i, ccas)
                Nor = (RIS_sol_fnd_Nor(i + 1, ccas) - RIS_sol_fnd_Nor(i, ccas)) / (-RIS_quo_fnd(i + 1) + RIS_quo_fnd(i)) * (RIS_quo_fnd(i) - Xc)
                Nor += RIS_sol_fnd_Nor(i, ccas)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Foundation counterpart of AJ_da_Z_fusto: it reads beams tagged tipo=fondaz, compares node
    ''' coordinate 0 with Xc using strict bounds, and leaves A and J unchanged when nothing matches.
    ''' </summary>
    Friend Sub AJ_da_Z_fnd(ByVal Xc As Double, ByRef A As Double, ByRef J As Double)
        Dim i As Integer
        Dim dumm As String


        For i = 1 To f2d.fem_nast
            dumm = ""
            If MideVan03.FunzioniBanali.EstraiStringaDaTesto(f2d.fem_InfoAst(i), "tipo", dumm, "=") = True Then
                If dumm = "fondaz" Then
                    If (Xc < f2d.fem_nod(f2d.fem_ast(i, 0), 0) And Xc > f2d.fem_nod(f2d.fem_ast(i, 1), 0)) Or
                        (Xc > f2d.fem_nod(f2d.fem_ast(i, 0), 0) And Xc < f2d.fem_nod(f2d.fem_ast(i, 1), 0)) Then
                        A = f2d.fem_A(i) : J = f2d.fem_J(i)
                        Exit For
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same sequence as prepara_pfd_fusto for the foundation section at Xp: foundation materials,
    ''' outline, bars for a_ca and a_fusmur_fonca, recentring and tolerances. The moment then goes
    ''' in slot 1 (zero if azzmom), and the normal force in slot 3 only when FEM_temp_vermom_nfo is
    ''' set.
    ''' </summary>
    Friend Sub prepara_pfd_fnd(ByVal Xp As Double, _
                               ByVal ccas As Integer, _
                               ByVal azzmom As Boolean, _
                               ByVal pfd As pfd_classePrincipale.PfdEc2, _
                               ByVal pmat As p_calsez.materialiCA08_funzioniedati.materiali08_dati)

        Dim mom As Double, nor As Double
        Dim i As Integer
        i = 1

        ' 02/05/2012
        pfd.utl_annullaDataBase()
        ' 02/05/2012

        pfd.npnt_ec2 = 0
        pfd.tipoflex_ec2 = 1

        'inserimento dati
        inseriscimateriali_pfd_fnd(pfd, pmat, ccas)

        'pavimentazione (inserimento sezione)
        inseriscisezione_pfd_fnd(Xp, pfd, i)
        If i = 0 Then Exit Sub


        'inserimento ferri
        If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            inserisciferri_pfd_fnd(Xp, pfd, i)
            If i = 0 Then Exit Sub
        End If

        ' Recentring after bar insertion keeps bars and outline aligned.
        aggiustasezione_pfd(pfd)

        '5) impostaTolleranze
        CA2_impostaTolleranze(pfd, 0.1, i)
        If i = 0 Then Exit Sub


        '6) sollecitazioni
        MomNorm_da_Z_Fnd(Xp, ccas, mom, nor)
        If azzmom = True Then
            pfd.solage_ec2(1) = 0
        Else
            pfd.solage_ec2(1) = mom
        End If
        pfd.solage_ec2(2) = 0
        If FEM_temp_vermom_nfo = True Then
            pfd.solage_ec2(3) = nor
        Else
            pfd.solage_ec2(3) = 0
        End If

        '7) inserimento flessumetri
        'non si fa! 


    End Sub

    ''' <summary>
    ''' Projects the foundation section at xq onto the (y, z) plane, removes consecutive points
    ''' closer than 1e-5 and inserts the result as contour 0 with Antiorario set to False. Fewer
    ''' than 3 vertices in the 3D polyline sets ritorno to 0.
    ''' </summary>
    Private Sub inseriscisezione_pfd_fnd(ByVal xq As Double, _
                                         ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                         ByRef ritorno As Integer)


        Dim bordo3D As G3dPolilinea
        Dim bordo2D As G2dPoligono


        Dim i As Integer

        'suppongo che le parti esterne siano le uniche sezioni piene!
        'suppongo che se non c'e` parte piena, non ci siano neanche le parti esterne

        'estraggo vertici alla quota zq
        'modifico quota zq del AT corrente

        bordo3D = SezioneDa3D_fnd(xq)
        If bordo3D.NumVertici < 3 Then ritorno = 0 : Exit Sub

        bordo2D = New G2dPoligono
        For i = 0 To bordo3D.NumVertici - 1
            bordo2D.Aggiungi(New G2dPunto(bordo3D.Vertice(i).y, bordo3D.Vertice(i).z))
        Next
        ' The 3D polyline is closed by repeating vertex 0, so its projection can contain repeated
        ' points.
        bordo2D.EliminaVerticiConsecutiviUguali(0.00001)

        bordo2D.Antiorario = False

        'inserisco nella sezione pfd
        For i = 0 To bordo2D.NumVertici - 1
            CA2_InserisciVertice(pfd, bordo2D.Vertice(i).x, bordo2D.Vertice(i).y, 0, ritorno)
            If ritorno = 0 Then Exit Sub
        Next


        CA2_inserDatiFissiSezione(pfd)


    End Sub

    ''' <summary>
    ''' Adds the accepted foundation crossings at xq, keeping only those whose (y, z) position lies
    ''' inside the projected section polygon. Each bar's area is π/4·d² of its family diameter.
    ''' </summary>
    Private Sub inserisciferri_pfd_fnd(ByVal xq As Double, _
                                       ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                       ByRef ritorno As Integer)


        'restituisce non_calcolabile se ci sono ferri di cui non si conosce la sezione

        Dim i As Integer
        Dim Ferri As SDaTVector(Of InfoFerro3D_fnd)


        ' tutti = 1, so the crossings already filtered by FerroInSezione_fnd_buono are filtered
        ' again by the polygon test below.
        Ferri = FerriInSezione_fnd(xq, 1)

        Dim poly As G2dPoligono
        ' The polygon is rebuilt from SezioneDa3D_fnd with the same (y, z) projection as the
        ' outline, but without duplicate removal.
        Dim bordo3D As G3dPolilinea = SezioneDa3D_fnd(xq)
        poly = New G2dPoligono
        For i = 0 To bordo3D.NumVertici - 1
            poly.Aggiungi(New G2dPunto(bordo3D.Vertice(i).y, bordo3D.Vertice(i).z))
        Next
        i = 0
        ' Elimina shifts later bars down, so i advances only when a bar is kept; a For loop would
        ' skip the bar after each removal.
        Do While i < Ferri.Numero
            If (poly.Contiene(New G2dPunto(Ferri.Elemento(i).pnt_fer_fnd.y, Ferri.Elemento(i).pnt_fer_fnd.z)) = False) Then
                Ferri.Elimina(i)
            Else
                i += 1
            End If
        Loop


        For i = 0 To Ferri.Numero - 1

            CA2_InseriscsiFerro(pfd, Ferri.Elemento(i).pnt_fer_fnd.y, Ferri.Elemento(i).pnt_fer_fnd.z, (PI / 4) * (fe1_diamet(Ferri.Elemento(i).ind_for_fnd)) ^ 2, 1, 0, ritorno)
            If ritorno = 0 Then Exit Sub
        Next
        Exit Sub

    End Sub

#Region "pali"


    ''' <summary>
    ''' Fills pfd for pile ipal at depth zp: pile materials, a circular or annular outline, ring
    ''' bars except for micropiles, recentring and tolerances. Moment then goes in slot 1 and normal
    ''' force in slot 3 from MomNorm_da_Z_pal; the interpolated shear is not passed on.
    ''' </summary>
    Friend Sub prepara_pfd_pal(ByVal ipal As Integer, _
                               ByVal zp As Double, _
                               ByVal ccas As Integer, _
                               ByVal pfd As pfd_classePrincipale.PfdEc2, _
                               ByVal pmat As p_calsez.materialiCA08_funzioniedati.materiali08_dati)

        Dim mom As Double, nor As Double, tag As Double
        Dim i As Integer
        i = 1

        ' 02/05/2012
        pfd.utl_annullaDataBase()
        ' 02/05/2012

        pfd.npnt_ec2 = 0
        pfd.tipoflex_ec2 = 1

        'inserimento dati
        inseriscimateriali_pfd_pal(ipal, pfd, pmat, ccas)

        'pavimentazione (inserimento sezione)
        inseriscisezione_pfd_pal(ipal, zp, pfd, i)
        If i = 0 Then Exit Sub


        'inserimento ferri
        'se micropalo nel caso tipo_cls > 0. il caso 0 (acciaio) non va inserito!
        If ESG1_pali_tipo(ipal) <> Tipo_Palo.micropalo Then
            ' Micropiles get no bars; their section is represented by the steel material alone.
            inserisciferri_pfd_pal(ipal, zp, pfd, i)
            If i = 0 Then Exit Sub
        End If

        aggiustasezione_pfd(pfd)

        '5) impostaTolleranze
        CA2_impostaTolleranze(pfd, 0.1, i)
        If i = 0 Then Exit Sub


        '6) sollecitazioni
        MomNorm_da_Z_pal(ipal, zp, ccas, mom, nor, tag)
        pfd.solage_ec2(1) = mom
        pfd.solage_ec2(2) = 0
        pfd.solage_ec2(3) = nor

        '7) inserimento flessumetri
        'non si fa! 


    End Sub

    ''' <summary>
    ''' Inserts the pile outline as a 48-sided polygon of diameter de, plus, for micropiles with di
    ''' &gt; 0, a 48-sided hole of diameter di as contour 1. Unknown pile types, de below 1e-6 or di
    ''' ≥ de set ritorno to 0 before anything is inserted.
    ''' </summary>
    Private Sub inseriscisezione_pfd_pal(ByVal ipal As Integer, _
                                         ByVal zp As Double, _
                                         ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                         ByRef ritorno As Integer)

        Dim angg As Double
        Dim vett As G2dVettore
        Dim de As Double = 0, di As Double = 0
        Dim cent As G2dPunto

        'suppongo che le parti esterne siano le uniche sezioni piene!
        'suppongo che se non c'e` parte piena, non ci siano neanche le parti esterne
        ' 02/05/2012

        'controllo diametri
        Select Case ESG1_pali_tipo(ipal)
            Case Tipo_Palo.infisso, Tipo_Palo.trivellato, Tipo_Palo.elica_continua
                de = ESG1_pali_cls_diam(ipal)
            Case Tipo_Palo.micropalo
                de = ESG1_pali_micro_dE(ipal)
                di = ESG1_pali_micro_dI(ipal)
            Case Else
                ritorno = 0 : Exit Sub
        End Select


        If de < 0.000001 OrElse di >= de Then
            ritorno = 0 : Exit Sub
        End If

        'vettore partenza (centro palo piu r)

        vett = New G2dVettore(0, 0.5 * de)
        ' Each step rotates by 2π/48 = 7.5°, starting from (0, de/2).
        angg = 2 * PI / 48
        cent = G2dPunto.Zero

        'inserisco nella sezione pfd cerchio esterno
        For i As Integer = 0 To 47
            ' ritorno is reset before each call so that a vertex result never carries over to the
            ' next one.
            ritorno = 1
            CA2_InserisciVertice(pfd, cent.x + vett.u, cent.y + vett.v, 0, ritorno)
            If ritorno = 0 Then Exit Sub
            ' Negative rotation traces the outer contour one way, while the inner loop uses
            ' positive rotation, so the hole runs the opposite way.
            vett.Ruota(-angg)
        Next

        'inserisco nella sezione pfd cerchio interno (se di >0) 
        If di > 0 Then
            vett = New G2dVettore(0, 0.5 * di)
            angg = 2 * PI / 48
            For i As Integer = 0 To 47
                ritorno = 1
                CA2_InserisciVertice(pfd, cent.x + vett.u, cent.y + vett.v, 1, ritorno)
                If ritorno = 0 Then Exit Sub
                vett.Ruota(angg)
            Next
        End If

        CA2_inserDatiFissiSezione(pfd)


    End Sub


    ''' <summary>
    ''' Places ESG1_pali_cls_bnu bars of diameter ESG1_pali_cls_bfi evenly on a circle of radius
    ''' de/2 - ESG1_pali_cls_bcf, for concrete pile types only. Other types and a non-positive count
    ''' return without touching ritorno, while a non-positive radius sets it to 0. Example: 8 bars
    ''' lie 45° apart, starting at the top and turning clockwise.
    ''' </summary>
    Private Sub inserisciferri_pfd_pal(ByVal ipal As Integer, _
                                       ByVal zp As Double, _
                                       ByVal pfd As pfd_classePrincipale.PfdEc2, _
                                       ByRef ritorno As Integer)
        Dim angg As Double
        Dim vett As G2dVettore
        Dim de As Double
        Dim dist As Double
        Dim cent As G2dPunto
        Dim num As Integer
        Dim diaf As Double

        If ESG1_pali_tipo(ipal) <> Tipo_Palo.infisso AndAlso ESG1_pali_tipo(ipal) <> Tipo_Palo.trivellato AndAlso ESG1_pali_tipo(ipal) <> Tipo_Palo.elica_continua Then
            Exit Sub
        End If

        'solo per infisso, trivellato e continua ("cls")
        de = ESG1_pali_cls_diam(ipal)
        dist = 0.5 * de - ESG1_pali_cls_bcf(ipal)

        If dist < 0.000001 Then
            ritorno = 0 : Exit Sub
        End If

        num = ESG1_pali_cls_bnu(ipal)
        If num <= 0 Then Exit Sub
        diaf = ESG1_pali_cls_bfi(ipal)

        'vettore partenza (per inserire il ferro)
        vett = New G2dVettore(0, dist)
        angg = 2.0 * PI / num
        cent = G2dPunto.Zero

        For i As Integer = 0 To num - 1
            ritorno = 1
            CA2_InseriscsiFerro(pfd, cent.x + vett.u, cent.y + vett.v, (PI / 4) * (diaf ^ 2), 1, 0, ritorno)
            If ritorno = 0 Then Exit Sub
            vett.Ruota(-angg)
        Next

        'fatto!
    End Sub

    ''' <summary>
    ''' Design yield of the micropile steel, using the same wall test as inseriscimateriali_pfd_pal:
    ''' half of dE - dI above 4 selects the 80 value, otherwise the 40 value is used.
    ''' </summary>
    Friend Function tensione_snervamento_pal(ByVal ipal As Integer) As Double

        tensione_snervamento_pal = 0
        If NOR_nor = NormativaUsata.EC Then

            tensione_snervamento_pal = MAT1_EC_acp_fyd40
            If 0.5 * (ESG1_pali_micro_dE(ipal) - ESG1_pali_micro_dI(ipal)) > 4 Then tensione_snervamento_pal = MAT1_EC_acp_fyd80
        Else

            tensione_snervamento_pal = MAT1_NTC_acp_fyd40
            If 0.5 * (ESG1_pali_micro_dE(ipal) - ESG1_pali_micro_dI(ipal)) > 4 Then tensione_snervamento_pal = MAT1_NTC_acp_fyd80
        End If


    End Function

    ''' <summary>
    ''' Returns the crack-width limit for load case icas. ipos picks the environment variable of the
    ''' active standard (1 → _fv, 2 → _fo, any other value → _fm), and the case type picks the
    ''' quasi-permanent or frequent value for that environment. Any other case type, or an
    ''' environment outside the three handled, returns PositiveInfinity, which any width satisfies.
    ''' </summary>
    Friend Function limite_apertura_fessure(ByVal icas As Integer, ByVal ipos As Integer) As Double

        'a seconda delle norme e delle condizioni ambientali determina la massima apertura delle fessure

        Dim dEC_freq As Double, dEC_qper As Double
        Dim daggr_freq As Double, daggr_qper As Double
        Dim dmag_freq As Double, dmag_qper As Double
        Dim tipam As Cond_Amb

        If NOR_nor = NormativaUsata.EC Then
            'determino cosa voglio come apertura delle fessure
            dEC_freq = NOR_EC_fessl_ordi_freq
            dEC_qper = NOR_EC_fessl_ordi_qper
            daggr_freq = NOR_EC_fessl_aggr_freq
            daggr_qper = NOR_EC_fessl_aggr_qper
            dmag_freq = NOR_EC_fessl_moag_freq
            dmag_qper = NOR_EC_fessl_moag_qper
            tipam = MAT1_EC_gen_CondAmb_fm
            If ipos = 1 Then
                tipam = MAT1_EC_gen_CondAmb_fv
            ElseIf ipos = 2 Then
                tipam = MAT1_EC_gen_CondAmb_fo
            End If
        Else
            dEC_freq = NOR_NTC_fessl_ordi_freq
            dEC_qper = NOR_NTC_fessl_ordi_qper
            daggr_freq = NOR_NTC_fessl_aggr_freq
            daggr_qper = NOR_NTC_fessl_aggr_qper
            dmag_freq = NOR_NTC_fessl_moag_freq
            dmag_qper = NOR_NTC_fessl_moag_qper
            tipam = MAT1_NTC_gen_CondAmb_fm
            If ipos = 1 Then
                tipam = MAT1_NTC_gen_CondAmb_fv
            ElseIf ipos = 2 Then
                tipam = MAT1_NTC_gen_CondAmb_fo
            End If
        End If

        Select Case CAS1_tipo(icas)
            Case tipo_cas.Quasi_Perm
                Select Case tipam
                    Case Cond_Amb.ordinario
                        Return dEC_qper
                    Case Cond_Amb.aggressivo
                        Return daggr_qper
                    Case Cond_Amb.molto_aggressivo
                        Return dmag_qper
                End Select
            Case tipo_cas.Frequente
                Select Case tipam
                    Case Cond_Amb.ordinario
                        Return dEC_freq
                    Case Cond_Amb.aggressivo
                        Return daggr_freq
                    Case Cond_Amb.molto_aggressivo
                        Return dmag_freq
                End Select
        End Select

        Return Double.PositiveInfinity


    End Function

    ''' <summary>
    ''' Compressive stress limit k·fck: k1 for Caratteristica and k2 for Quasi_Perm. Under EC the
    ''' Frequente case has an empty branch, so it falls through to PositiveInfinity, as does every
    ''' other type.
    ''' </summary>
    Friend Function limite_tens_cls(ByVal icas As Integer, ByVal fck As Double) As Double


        'restituisce il limite per la tens di compressione del cls
        If NOR_nor = NormativaUsata.EC Then
            Select Case CAS1_tipo(icas)
                Case tipo_cas.Caratteristica
                    Return NOR_EC_ltenc_k1 * fck
                Case tipo_cas.Frequente
                Case tipo_cas.Quasi_Perm
                    Return NOR_EC_ltenc_k2 * fck
            End Select
        Else

            Select Case CAS1_tipo(icas)
                Case tipo_cas.Caratteristica
                    Return NOR_NTC_ltenc_k1 * fck
                Case tipo_cas.Quasi_Perm
                    Return NOR_NTC_ltenc_k2 * fck
            End Select
        End If
        Return Double.PositiveInfinity
    End Function
    ''' <summary>
    ''' Steel stress limit k3·fyk for Caratteristica cases only; every other type returns
    ''' PositiveInfinity.
    ''' </summary>
    Friend Function limite_tens_acc(ByVal icas As Integer, ByVal fyk As Double) As Double

        If NOR_nor = NormativaUsata.EC Then

            If CAS1_tipo(icas) = tipo_cas.Caratteristica Then Return NOR_EC_ltenc_k3 * fyk

        Else

            If CAS1_tipo(icas) = tipo_cas.Caratteristica Then Return NOR_NTC_ltenc_k3 * fyk
        End If
        Return Double.PositiveInfinity
    End Function

    ''' <summary>
    ''' Picks the correlation factor pair from np. Select Case takes the first true Is &lt;= test,
    ''' so np ≤ 1 (zero and negatives included) gives a1, 2 gives a2, 3 gives a3, 4 gives a4, and 5
    ''' or more gives a5.
    ''' </summary>
    Friend Sub coeff_correlazione_tiranti(ByVal np As Integer, ByRef csia3 As Double, ByRef csia4 As Double)

        If NOR_nor = NormativaUsata.EC Then
            Select Case np
                Case Is <= 1
                    csia3 = NOR_EC_csi3_a1 : csia4 = NOR_EC_csi4_a1
                Case Is <= 2
                    csia3 = NOR_EC_csi3_a2 : csia4 = NOR_EC_csi4_a2
                Case Is <= 3
                    csia3 = NOR_EC_csi3_a3 : csia4 = NOR_EC_csi4_a3
                Case Is <= 4
                    csia3 = NOR_EC_csi3_a4 : csia4 = NOR_EC_csi4_a4
                Case Else
                    csia3 = NOR_EC_csi3_a5 : csia4 = NOR_EC_csi4_a5
            End Select
        Else
            Select Case np
                Case Is <= 1
                    csia3 = NOR_NTC_csi3_a1 : csia4 = NOR_NTC_csi4_a1
                Case Is <= 2
                    csia3 = NOR_NTC_csi3_a2 : csia4 = NOR_NTC_csi4_a2
                Case Is <= 3
                    csia3 = NOR_NTC_csi3_a3 : csia4 = NOR_NTC_csi4_a3
                Case Is <= 4
                    csia3 = NOR_NTC_csi3_a4 : csia4 = NOR_NTC_csi4_a4
                Case Else
                    csia3 = NOR_NTC_csi3_a5 : csia4 = NOR_NTC_csi4_a5
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sums the area of bars on the tensioned side for the moment sign moms. Bars within 0.4 of the
    ''' section height from ymax count when moms &lt; 0, bars within 0.4 from ymin count when moms
    ''' &gt; 0, and moms = 0 gives 0. Example: with ymin = -50 and ymax = 50, a bar at 20 is 30 from
    ''' ymax, inside 40, and counts for negative moments; a bar at 0 counts for neither.
    ''' </summary>
    Friend Function area_armatura_long_taglio(ByVal pfd As pfd_classePrincipale.PfdEc2, ByVal moms As Double) As Double


        'trova l'area armatura a tesione alle due fibre estreme 
        ' suppone che il palo sia disegnato orizzontalmente e sia sollecitato a momento verticale (mov=0)
        'determino la y massima e minima e l'intervallo, 
        'verifico se il ferro appartiene al 40% esterno della sezione e lo sommo in base a se sotto sollecitazione massima o minima
        Dim A As Double = 0
        Dim ymax, ymin, delta As Double
        ' ymax and ymin come from the pfd utilities called with (0, 0, 0), and their difference
        ' delta sets the width of both bands.
        ymax = pfd.Utl_ymaxver_(0, 0, 0)
        ymin = pfd.Utl_yminver_(0, 0, 0)
        delta = ymax - ymin
        Dim i As Integer
        Dim y As Double

        For i = 0 To pfd.nrofer_ec2 - 1
            y = pfd.yfer_ec2(i)
            ' ElseIf checks the ymax band first; for bars between ymin and ymax the two 0.4·delta
            ' bands cannot overlap, because 0.4 + 0.4 < 1.
            If Abs(y - ymax) < 0.4 * delta Then
                If moms < 0 Then A += pfd.afer_ec2(i)
            ElseIf Abs(y - ymin) < 0.4 * delta Then
                If moms > 0 Then A += pfd.afer_ec2(i)
            End If
        Next

        Return A


    End Function


#End Region


End Module
