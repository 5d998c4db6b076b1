' Builds the fill-zone polygons, layer and zone label text, and positions along soil slices and
' reinforcement bars, all by reading and writing module-level arrays shared with the rest of the
' program. AggiornaTerrenoPoligoniZone traces closed regions for zones 1 and 2 into
' poldb_zona1/poldb_zona2, and AzzeraPoligoniStrati empties those same arrays together with the
' per-layer polygons, intersection records and water-table polygon. TestoStrato turns a layer or
' zone index into a multi-line label. The cp3/cp4 helpers interpolate between two slice points
' given by cp1_fx/cp1_fz. The fe2 routines append vertices to a bar's polyline and place
' individual bars along it, with fe2_profer_ supplying the offset along the bar's span.
Imports MideVan
Imports MideVan2
Imports MideVan2.v2d
Imports MideVan2.generali

Partial Module Module1


    ''' <summary>
    ''' Rebuilds the polygons of fill zones 1 and 2 in two passes over one contour finder. The first
    ''' pass registers every boundary segment of both enabled zones. The second pass picks seed
    ''' points between the wall profile and the terrain, and asks the finder for the closed region
    ''' around each seed. Each zone holds at most 20 polygons.
    ''' </summary>
    Private Sub AggiornaTerrenoPoligoniZone()
        Dim ip As Integer

        ' The reset comes before the early exit, so when both zones are disabled the counts stay
        ' at zero and no stale polygons remain.
        poldb_zona1_n = 0
        For ip = 0 To 19
            poldb_zona1(ip).Svuota()
        Next

        poldb_zona2_n = 0
        For ip = 0 To 19
            poldb_zona2(ip).Svuota()
        Next

        If (TRF1_zona1_si = False) And (TRF1_zona2_si = False) Then Exit Sub

        ' The finder keeps every segment added to it. Both zones' boundaries are therefore in
        ' place before the first Calcola, so a seed in zone 1 is also bounded by zone 2's edges.
        Dim b As New G2dTrovaContorno()
        b.PrecisioneDiCalcolo = 0.00001
        b.NumeroMaxPunti = 100
        b.Svuota()
        If (TRF1_zona1_si = True) Then
            ' Zone 1 is used only when both of its defining segments, p0-p1 and p1-p2, are longer
            ' than 0.01. The same test guards the seeding pass below, so edges and seeds are
            ' always skipped together.
            If (MideVan.G2d.DistanzaPuntoPunto(TRF1_zona1_p0, TRF1_zona1_p1) > 0.01) Then
                If (MideVan.G2d.DistanzaPuntoPunto(TRF1_zona1_p1, TRF1_zona1_p2) > 0.01) Then
                    b.Aggiungi(poldb_prfMi_muro)
                    b.Aggiungi(TRF1_zona1_p1, TRF1_zona1_p2)
                    Dim pr1 As MideVan.G2dPunto
                    Dim pr2 As MideVan.G2dPunto
                    ' A closing segment joins the first vertices of poldb_prfM and
                    ' poldb_prfMi_muro. It is added only when the terrain vertex lies above the
                    ' wall vertex and the two points do not coincide.
                    If (poldb_prfM.Vertice(0).y > poldb_prfMi_muro.Vertice(0).y) Then
                        pr1 = poldb_prfM.Vertice(0)
                        pr2 = poldb_prfMi_muro.Vertice(0)
                    End If
                    b.Aggiungi(poldb_prfM)
                    If (MideVan.G2d.DistanzaPuntoPunto(pr1, pr2) > 0.0#) Then
                        b.Aggiungi(pr1, pr2)
                    End If
                End If
            End If
        End If

        ' Mirrors zone 1 using the V-side profiles. Here the p1-p2 segment is registered before
        ' the wall profile.
        If (TRF1_zona2_si = True) Then
            If (MideVan.G2d.DistanzaPuntoPunto(TRF1_zona2_p0, TRF1_zona2_p1) > 0.01) Then
                If (MideVan.G2d.DistanzaPuntoPunto(TRF1_zona2_p1, TRF1_zona2_p2) > 0.01) Then
                    b.Aggiungi(TRF1_zona2_p1, TRF1_zona2_p2)
                    b.Aggiungi(poldb_prfVi_muro)
                    Dim pr1 As MideVan.G2dPunto
                    Dim pr2 As MideVan.G2dPunto
                    If (poldb_prfV.Vertice(0).y > poldb_prfVi_muro.Vertice(0).y) Then
                        pr1 = poldb_prfV.Vertice(0)
                        pr2 = poldb_prfVi_muro.Vertice(0)
                    End If
                    b.Aggiungi(poldb_prfV)
                    If (MideVan.G2d.DistanzaPuntoPunto(pr1, pr2) > 0.0#) Then
                        b.Aggiungi(pr1, pr2)
                    End If
                End If
            End If
        End If

        If (TRF1_zona1_si = True) Then
            If (MideVan.G2d.DistanzaPuntoPunto(TRF1_zona1_p0, TRF1_zona1_p1) > 0.01) Then
                If (MideVan.G2d.DistanzaPuntoPunto(TRF1_zona1_p1, TRF1_zona1_p2) > 0.01) Then
                    Dim ipv As New MideVan.G2dInsPunti
                    ' Cuts the wall profile with the vertical line through p1. Adding p1 and p2
                    ' and sorting by ascending y then x gives a bottom-to-top list of breakpoints.
                    ' Each gap between neighbours can hold its own region.
                    poldb_prfM_muro.Interseca(TRF1_zona1_p1, MideVan.G2dVettore.VersoreJy, ipv, True)
                    ipv.Aggiungi(TRF1_zona1_p1)
                    ipv.Aggiungi(TRF1_zona1_p2)
                    ipv.OrdinaYCresXCres()
                    Dim i As Integer
                    For i = 0 To ipv.Numero - 2
                        ' Stops once the 20 slots of poldb_zona1 are full; any further gaps are
                        ' ignored.
                        If (poldb_zona1_n >= 20) Then Exit For
                        If (MideVan.G2d.DistanzaPuntoPunto(ipv.Punto(i), ipv.Punto(i + 1)) > 0.01) Then
                            Dim ps1 As MideVan.G2dPunto
                            ' Takes a point just 1% of the way from the lower breakpoint toward
                            ' the upper one. This keeps it inside the gap rather than on a
                            ' breakpoint. Gaps of 0.01 or less are skipped.
                            ps1 = MideVan.G2d.PuntoMedio(ipv.Punto(i), ipv.Punto(i + 1), 0.01)
                            Dim vets As New MideVan.G2dVettore
                            ' The scan direction is the unit vector from p1 toward p0.
                            vets = New MideVan.G2dVettore(TRF1_zona1_p1, TRF1_zona1_p0)
                            vets.Versore()
                            Dim ipvh As New MideVan.G2dInsPunti
                            poldb_prfM_muro.Interseca(ps1, vets, ipvh, True)
                            If (ipvh.Numero > 0) Then
                                ' The hits are sorted by decreasing x, so psh is the wall crossing
                                ' with the largest x.
                                ipvh.OrdinaXDecrYDecr()
                                Dim psh As MideVan.G2dPunto
                                psh = ipvh.Punto(0)
                                Dim ipvz As New G2dInsPunti
                                poldb_prfM.Interseca(ps1, vets, ipvz, True)
                                ' A single terrain crossing closer than psh replaces it. With no
                                ' terrain crossing psh is kept. With two or more crossings this
                                ' gap yields no polygon.
                                If (ipvz.Numero = 1) Then
                                    If (MideVan.G2d.DistanzaPuntoPunto(ps1, psh) > MideVan.G2d.DistanzaPuntoPunto(ps1, ipvz.Punto(0))) Then
                                        psh = ipvz.Punto(0)
                                    End If
                                ElseIf (ipvz.Numero <= 1) Then
                                Else
                                    GoTo prossimo1
                                End If
                                ' When the ray ends within 0.01 of its start, the seed would sit
                                ' on a boundary, so the gap is skipped.
                                If (MideVan.G2d.DistanzaPuntoPunto(ps1, psh) <= 0.01) Then GoTo prossimo1
                                ' The seed is halfway between ps1 and the nearest boundary hit. A
                                ' failed Calcola simply leaves the count unchanged.
                                b.PuntoDiCalcolo = MideVan.G2d.PuntoMedio(ps1, psh, 0.5)
                                If (b.Calcola() = True) Then
                                    poldb_zona1(poldb_zona1_n) = b.PoligonoCalcolato
                                    poldb_zona1_n = poldb_zona1_n + 1
                                End If
                            End If
prossimo1:               End If
                    Next i
                End If
            End If
        End If

        ' Same seeding as zone 1 on the V-side profiles, with the p1-p0 direction of zone 2.
        If (TRF1_zona2_si = True) Then
            If (MideVan.G2d.DistanzaPuntoPunto(TRF1_zona2_p0, TRF1_zona2_p1) > 0.01) Then
                If (MideVan.G2d.DistanzaPuntoPunto(TRF1_zona2_p1, TRF1_zona2_p2) > 0.01) Then
                    Dim ipv As New MideVan.G2dInsPunti
                    poldb_prfV_muro.Interseca(TRF1_zona2_p1, MideVan.G2dVettore.VersoreJy, ipv, True)
                    ipv.Aggiungi(TRF1_zona2_p1)
                    ipv.Aggiungi(TRF1_zona2_p2)
                    ipv.OrdinaYCresXCres()
                    Dim i As Integer
                    For i = 0 To ipv.Numero - 2
                        If (poldb_zona2_n >= 20) Then Exit For
                        If (MideVan.G2d.DistanzaPuntoPunto(ipv.Punto(i), ipv.Punto(i + 1)) > 0.01) Then
                            Dim ps1 As MideVan.G2dPunto
                            ps1 = MideVan.G2d.PuntoMedio(ipv.Punto(i), ipv.Punto(i + 1), 0.01)
                            Dim vets As New MideVan.G2dVettore
                            vets = New MideVan.G2dVettore(TRF1_zona2_p1, TRF1_zona2_p0)
                            vets.Versore()
                            Dim ipvh As New MideVan.G2dInsPunti
                            poldb_prfV_muro.Interseca(ps1, vets, ipvh, True)
                            If (ipvh.Numero > 0) Then
                                ' Unlike zone 1, the hits are sorted by increasing x, so psh is
                                ' the crossing with the smallest x.
                                ipvh.OrdinaXCresYCres()
                                Dim psh As MideVan.G2dPunto
                                psh = ipvh.Punto(0)
                                Dim ipvz As New G2dInsPunti
                                poldb_prfV.Interseca(ps1, vets, ipvz, True)
                                If (ipvz.Numero = 1) Then
                                    If (MideVan.G2d.DistanzaPuntoPunto(ps1, psh) > MideVan.G2d.DistanzaPuntoPunto(ps1, ipvz.Punto(0))) Then
                                        psh = ipvz.Punto(0)
                                    End If
                                ElseIf (ipvz.Numero <= 1) Then
                                Else
                                    GoTo prossimo2
                                End If
                                If (MideVan.G2d.DistanzaPuntoPunto(ps1, psh) <= 0.01) Then GoTo prossimo2
                                b.PuntoDiCalcolo = MideVan.G2d.PuntoMedio(ps1, psh, 0.5)
                                If (b.Calcola() = True) Then
                                    poldb_zona2(poldb_zona2_n) = b.PoligonoCalcolato
                                    poldb_zona2_n = poldb_zona2_n + 1
                                End If
                            End If
prossimo2:          End If
                    Next i
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the label for a layer. istr of 0 or more is a terrain horizon, -1 is fill zone 1 and
    ''' -2 is fill zone 2; any other negative value gives an empty string. lc chooses the language
    ''' and is compared case-insensitively.
    ''' </summary>
    Function TestoStrato(ByVal istr As Integer, ByVal lc As String) As String
        Dim tstrato As String = ""

        Dim ics As Integer

        If istr >= 0 Then
            ' Terreno
            If opz_etich_stringate = True Then
                tstrato = "S." & (istr + 1).ToString
                TestoStrato = tstrato
                Exit Function
            End If
            ' The horizon points into the soil tables through TRF1_str_punter. Every following
            ' TRF1_ter_* lookup uses this soil index, not istr.
            ics = TRF1_str_punter(istr)
            ics = TRF1_str_punter(istr)
            ' "en" and "fr" have their own wording; any other code gets the Italian text. Cohesion
            ' is formatted through the unit system, while the friction angle is printed raw in
            ' degrees.
            If String.Compare(lc, "en", True) = 0 Then
                tstrato = "Horizon " & (istr + 1).ToString & " (" & TRF1_str_des(istr) _
                      & ")" & vbCrLf & "Soil " & (ics + 1).ToString & " (" & lin_txt_(TRF1_ter_tipo(ics), lc) & ")" _
                      & vbCrLf & "(" & TRF1_ter_desc(ics) _
                          & ")" & vbCrLf _
                          & "c' = " & g_dp.UnitaMisura.TestoMisura(TRF1_ter_coe(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito) & vbCrLf _
                          & "Ø = " & TRF1_ter_phi(ics).ToString & " °"
            ElseIf String.Compare(lc, "fr", True) = 0 Then
                tstrato = "Couche " & (istr + 1).ToString & " (" & TRF1_str_des(istr) _
                      & ")" & vbCrLf & "Sol " & (ics + 1).ToString & " (" & lin_txt_(TRF1_ter_tipo(ics), lc) & ")" _
                      & vbCrLf & "(" & TRF1_ter_desc(ics) _
                          & ")" & vbCrLf _
                          & "c' = " & g_dp.UnitaMisura.TestoMisura(TRF1_ter_coe(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito) & vbCrLf _
                          & "Ø = " & TRF1_ter_phi(ics).ToString & " °"
            Else
                tstrato = "Strato " & (istr + 1).ToString & " (" & TRF1_str_des(istr) _
                   & ")" & vbCrLf & "Terreno " & (ics + 1).ToString & " (" & lin_txt_(TRF1_ter_tipo(ics), lc) & ")" _
                   & vbCrLf & "(" & TRF1_ter_desc(ics) _
                       & ")" & vbCrLf _
                       & "c' = " & g_dp.UnitaMisura.TestoMisura(TRF1_ter_coe(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito) & vbCrLf _
                       & "Ø = " & TRF1_ter_phi(ics).ToString & " °"
            End If
            ' Only cohesive soils get an undrained strength line and only rock gets a compressive
            ' strength line. Both print the raw table value with a fixed daN/cm2 suffix, not
            ' through the unit system.
            If TRF1_ter_tipo(ics) = Tipo_Ter.coesivo Then
                tstrato = tstrato _
                      & vbCrLf & "cu =" & (TRF1_ter_su(ics)).ToString & " daN/cm2"
            ElseIf TRF1_ter_tipo(ics) = Tipo_Ter.roccia Then
                tstrato = tstrato _
                      & vbCrLf & "qu =" & (TRF1_ter_qu(ics)).ToString & " daN/cm2"
            End If
        Else
            ' Riempimento
            Select Case istr
                Case -1
                    ' Zona 1
                    If opz_etich_stringate = True Then
                        tstrato = "Z.1"
                        TestoStrato = tstrato
                        Exit Function
                    End If
                    ' Fill zones take their soil index from TRF1_zona1_punter. Only "en" has a
                    ' dedicated text here; "fr" and every other code receive the Italian wording.
                    ics = TRF1_zona1_punter
                    If String.Compare(lc, "en", True) = 0 Then
                        tstrato = "Zone 1 (Fill)" & vbCrLf _
                          & "Soil " & (ics + 1).ToString & " (" & lin_txt_(TRF1_ter_tipo(ics), lc) & ")" _
                          & vbCrLf & "(" & TRF1_ter_desc(ics) _
                              & ")" & vbCrLf _
                              & "c' = " & g_dp.UnitaMisura.TestoMisura(TRF1_ter_coe(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito) & vbCrLf _
                              & "Ø = " & TRF1_ter_phi(ics).ToString & " °" _
                              & vbCrLf & "cu =" & g_dp.UnitaMisura.TestoMisura(TRF1_ter_su(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito)
                    Else
                        ' Fill labels always end with a cu line formatted through the unit system,
                        ' whatever the soil type.
                        tstrato = "Zona 1 (Riempimento)" & vbCrLf _
                          & "Terreno " & (ics + 1).ToString & " (" & lin_txt_(TRF1_ter_tipo(ics), lc) & ")" _
                          & vbCrLf & "(" & TRF1_ter_desc(ics) _
                              & ")" & vbCrLf _
                              & "c' = " & g_dp.UnitaMisura.TestoMisura(TRF1_ter_coe(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito) & vbCrLf _
                              & "Ø = " & TRF1_ter_phi(ics).ToString & " °" _
                              & vbCrLf & "cu =" & g_dp.UnitaMisura.TestoMisura(TRF1_ter_su(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito)
                    End If

                Case -2
                    ' Zona 2
                    If opz_etich_stringate = True Then
                        tstrato = "Z.2"
                        TestoStrato = tstrato
                        Exit Function
                    End If
                    ics = TRF1_zona2_punter
                    If String.Compare(lc, "en", True) = 0 Then
                        tstrato = "Zone 2 (Fill)" & vbCrLf _
                          & "Soil " & (ics + 1).ToString & " (" & lin_txt_(TRF1_ter_tipo(ics), lc) & ")" _
                          & vbCrLf & "(" & TRF1_ter_desc(ics) _
                              & ")" & vbCrLf _
                              & "c' = " & g_dp.UnitaMisura.TestoMisura(TRF1_ter_coe(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito) & vbCrLf _
                              & "Ø = " & TRF1_ter_phi(ics).ToString & " °" _
                              & vbCrLf & "cu =" & g_dp.UnitaMisura.TestoMisura(TRF1_ter_su(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito)
                    Else
                        tstrato = "Zona 2 (Riempimento)" & vbCrLf _
                          & "Terreno " & (ics + 1).ToString & " (" & lin_txt_(TRF1_ter_tipo(ics), lc) & ")" _
                          & vbCrLf & "(" & TRF1_ter_desc(ics) _
                              & ")" & vbCrLf _
                              & "c' = " & g_dp.UnitaMisura.TestoMisura(TRF1_ter_coe(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito) & vbCrLf _
                              & "Ø = " & TRF1_ter_phi(ics).ToString & " °" _
                              & vbCrLf & "cu =" & g_dp.UnitaMisura.TestoMisura(TRF1_ter_su(ics), UMisConvenzioni.Tipologia.energia_per_unita_volume, UMis.OpzTesto.Predefinito)
                    End If

            End Select

        End If

        Return tstrato

    End Function

    ''' <summary>
    ''' Clears every layer and zone polygon store so geometry can be rebuilt from scratch. It also
    ''' clears the fill zones reset at the start of AggiornaTerrenoPoligoniZone and the water-table
    ''' polygon.
    ''' </summary>
    Sub AzzeraPoligoniStrati()

        Dim p1 As MideVan.G2dPunto

        Dim str As Integer
        ' Covers 10 layers. For each, the four intersection records are marked Niente and share p1
        ' as their point, and all 20 polygons and seed points are emptied. The 2D arrays take the
        ' polygon index first and the layer second.
        For str = 0 To 9
            strdb_p1mi(str).Cosa = InfoPuntoIntersezione.CheCosa.Niente
            strdb_p1mi(str).Punto = p1
            strdb_p2me(str).Cosa = InfoPuntoIntersezione.CheCosa.Niente
            strdb_p2me(str).Punto = p1
            strdb_p1vi(str).Cosa = InfoPuntoIntersezione.CheCosa.Niente
            strdb_p1vi(str).Punto = p1
            strdb_p2ve(str).Cosa = InfoPuntoIntersezione.CheCosa.Niente
            strdb_p2ve(str).Punto = p1
            poldb_str_n(str) = 0
            Dim ip As Integer
            For ip = 0 To 19
                poldb_str(ip, str).Svuota()
                poldb_str_pt(ip, str) = G2dPunto.Zero
            Next
        Next

        poldb_zona1_n = 0
        For ip As Integer = 0 To 19
            poldb_zona1(ip).Svuota()
        Next

        poldb_zona2_n = 0
        For ip As Integer = 0 To 19
            poldb_zona2(ip).Svuota()
        Next
        poldb_falda.Svuota()
    End Sub

    ''' <summary>
    ''' Interpolates linearly over the height of slice concio. The result equals cp1_fx(...,1,...)
    ''' at dist=0 and cp1_fx(...,0,...) at dist equal to the slice height.
    ''' </summary>
    Function cp3_fx_(ByVal concio As Integer, ByVal dist As Double, ByVal puncon As Integer, ByVal punver As Integer) As Double

        ' utilizzare per strato orizzontale (o quasi)

        Dim hstr As Double
        Dim phi As Double
        Dim x2, x1, y1 As Double
        x2 = dist
        If (concio > 0) Then
            ' The height is the difference between consecutive entries of ESG1_elev_conc_h. For
            ' the first slice it is the entry itself.
            hstr = ESG1_elev_conc_h(concio) - ESG1_elev_conc_h(concio - 1)
        Else
            hstr = ESG1_elev_conc_h(concio)
        End If
        y1 = cp1_fx(concio, 1, puncon, punver)
        x1 = cp1_fx(concio, 0, puncon, punver)
        phi = hstr
        ' Example: with height 2, x1=1, y1=3 and dist=0.5, the result is 1 + (3-1)/2*(2-0.5) =
        ' 2.5.
        cp3_fx_ = x1 + (y1 - x1) / phi * (phi - x2)

    End Function

    ''' <summary>
    ''' Returns the x of a point on the segment from the index-0 point of concio1 to the index-1
    ''' point of concio2. dist is a length, turned into a fraction of the segment by dividing by its
    ''' length. The point's y field holds the cp1_fz value.
    ''' </summary>
    Function cp4_fx_(ByVal concio1 As Integer, ByVal concio2 As Integer, ByVal dist As Double, ByVal punver As Integer) As Double

        Dim lungstr As Double
        Dim pvp1, pvp2, pvp3 As New G2dPunto
        pvp1.x = cp1_fx(concio1, 0, 0, punver)
        pvp1.y = cp1_fz(concio1, 0, 0, punver)
        pvp2.x = cp1_fx(concio2, 1, 0, punver)
        pvp2.y = cp1_fz(concio2, 1, 0, punver)
        lungstr = G2d.DistanzaPuntoPunto(pvp1, pvp2)
        Dim vts As New G2dVettore(pvp1, pvp2)


        ' PuntoMedio starts from pvp2, so dist is measured from the concio2 end. Example: a length
        ' of 4 and dist=1 give the fraction 0.25.
        pvp3 = G2d.PuntoMedio(pvp2, pvp1, dist / lungstr)
        cp4_fx_ = pvp3.x

    End Function

    ''' <summary>
    ''' Same construction as cp4_fx_ for the same inputs, returning the second coordinate instead of
    ''' x.
    ''' </summary>
    Function cp4_fz_(ByVal concio1 As Integer, ByVal concio2 As Integer, ByVal dist As Double, ByVal punver As Integer) As Double

        Dim lungstr As Double
        Dim pvp1, pvp2, pvp3 As New G2dPunto
        pvp1.x = cp1_fx(concio1, 0, 0, punver)
        pvp1.y = cp1_fz(concio1, 0, 0, punver)
        pvp2.x = cp1_fx(concio2, 1, 0, punver)
        pvp2.y = cp1_fz(concio2, 1, 0, punver)
        lungstr = G2d.DistanzaPuntoPunto(pvp1, pvp2)
        Dim vts As New G2dVettore(pvp1, pvp2)
        pvp3 = G2d.PuntoMedio(pvp2, pvp1, dist / lungstr)
        cp4_fz_ = pvp3.y

    End Function

    ''' <summary>
    ''' The bar's x is the offset from fe2_profer_ plus the x of vertex punver. That offset is
    ''' computed over the x span between fe1_Xfin and the first vertex.
    ''' </summary>
    Function fe2_Xfer_(ByVal punfor As Integer, ByVal punfer As Integer, ByVal punver As Integer) As Double
        fe2_Xfer_ = fe2_profer_(fe1_Xfin(punfor) - fe1_Xfor(punfor, 0), punfor, punfer) _
            + fe1_Xfor(punfor, punver)
    End Function

    ''' <summary>
    ''' Same as fe2_Xfer_ on the y coordinates.
    ''' </summary>
    Function fe2_Yfer_(ByVal punfor As Integer, ByVal punfer As Integer, ByVal punver As Integer) As Double
        fe2_Yfer_ = fe2_profer_(fe1_Yfin(punfor) - fe1_Yfor(punfor, 0), punfor, punfer) _
            + fe1_Yfor(punfor, punver)
    End Function

    ''' <summary>
    ''' Appends a vertex to bar punfor, placed in the x-z plane. Its direction is the last segment's
    ''' direction rotated by ang, and its length is lung. ritorno is 1 on success and 0 after any
    ''' refusal, each refusal having shown a message.
    ''' </summary>
    Sub fe2_aggiungi_tratto_da_rotazione_relativa_xz(ByVal punfor As Integer, ByVal lung As Double _
            , ByVal ang As Double, Optional ByRef ritorno As Integer = 1)

        Dim v_app(1) As Double
        ritorno = 1

        ' Lengths below 1e-6 are treated as zero and refused before any vertex is touched.
        If (lung < 0.000001) Then
            MsgBox("Non e' possibile procedere: lunghezza tratto=0." _
            , vbOKOnly + vbExclamation _
            , "Aggiungi tratto-ferro")
            ritorno = 0
            Exit Sub
        End If
        ' A direction needs the last two vertices, so a bar with fewer than two is refused.
        If fe1_nrover(punfor) < 2 Then
            MsgBox("Non e' possibile calcolare l'inclinazione del tratto-ferro precedente: " _
            & "numero di vertici < 2." _
            , vbOKOnly + vbExclamation _
            , "Aggiungi tratto-ferro")
            ritorno = 0
            Exit Sub
        End If

        ' v_app receives the x and z components of the last segment. Index 0 is x and index 1 is
        ' z.
        vettore_da_segmento(fe1_Xfor(punfor, fe1_nrover(punfor) - 2) _
        , fe1_Zfor(punfor, fe1_nrover(punfor) - 2) _
        , fe1_Xfor(punfor, fe1_nrover(punfor) - 1) _
        , fe1_Zfor(punfor, fe1_nrover(punfor) - 1) _
        , v_app)
        ruota_vettore_(v_app, ang)
        ' Scaling to lung fails when the previous segment has no length. That case sets ritorno to
        ' 0 and stops before the vertex count changes.
        fissa_lunghezza_vettore(v_app, lung, ritorno)
        If (ritorno = 0) Then
            MsgBox("Non e' possibile calcolare l'inclinazione del tratto-ferro precedente: " _
            & "lunghezza nulla." _
            , vbOKOnly + vbExclamation _
            , "Aggiungi tratto-ferro")
            Exit Sub
        End If

        ' After agg_indice the code treats fe1_nrover-1 as the new vertex and fe1_nrover-2 as the
        ' former last vertex. The count must therefore have grown by one; a zero ritorno stops
        ' before any coordinate is written.
        agg_indice(fe1_nrover(punfor), 20, "numero vertici-ferro", ritorno, 1)
        If ritorno = 0 Then Exit Sub

        fe1_Xfor(punfor, fe1_nrover(punfor) - 1) _
        = fe1_Xfor(punfor, fe1_nrover(punfor) - 2) + v_app(0)
        ' y is copied from the previous vertex, so each added segment stays at constant y.
        fe1_Yfor(punfor, fe1_nrover(punfor) - 1) _
        = fe1_Yfor(punfor, fe1_nrover(punfor) - 2)
        fe1_Zfor(punfor, fe1_nrover(punfor) - 1) _
        = fe1_Zfor(punfor, fe1_nrover(punfor) - 2) + v_app(1)

    End Sub

    ''' <summary>
    ''' Appends a vertex to bar punfor at distance lung from the last vertex, in the x-z plane. The
    ''' direction is given by ang measured from the x axis rather than from the previous segment.
    ''' Return codes and messages follow fe2_aggiungi_tratto_da_rotazione_relativa_xz.
    ''' </summary>
    Sub fe2_aggiungi_tratto_da_angolo_assoluto_xz(ByVal punfor As Integer, ByVal lung As Double _
    , ByVal ang As Double, Optional ByRef ritorno As Integer = 1)

        Dim v_app(1) As Double
        ritorno = 1

        ' Only one existing vertex is needed here, since no previous direction is used. The check
        ' comes before the length test.
        If (fe1_nrover(punfor) < 1) Then
            MsgBox("Impossibile procedere: non e' presente alcun vertice." _
            , vbOKOnly + vbExclamation _
            , "Aggiungi tratto-ferro")
            ritorno = 0
            Exit Sub
        End If
        If (lung < 0.000001) Then
            MsgBox("Non e' possibile procedere: lunghezza tratto=0." _
            , vbOKOnly + vbExclamation _
            , "Aggiungi tratto-ferro")
            ritorno = 0
            Exit Sub
        End If

        ' Starting from (lung, 0) along x, the rotation by ang gives the absolute direction.
        v_app(0) = lung
        v_app(1) = 0.0#
        ruota_vettore_(v_app, ang)

        agg_indice(fe1_nrover(punfor), 20, "numero vertici-ferro", ritorno, 1)
        If ritorno = 0 Then Exit Sub

        fe1_Xfor(punfor, fe1_nrover(punfor) - 1) _
        = fe1_Xfor(punfor, fe1_nrover(punfor) - 2) + v_app(0)
        fe1_Yfor(punfor, fe1_nrover(punfor) - 1) _
        = fe1_Yfor(punfor, fe1_nrover(punfor) - 2)
        fe1_Zfor(punfor, fe1_nrover(punfor) - 1) _
        = fe1_Zfor(punfor, fe1_nrover(punfor) - 2) + v_app(1)

    End Sub

    ''' <summary>
    ''' Same as fe2_Xfer_ on the z coordinates.
    ''' </summary>
    Function fe2_Zfer_(ByVal punfor As Integer, ByVal punfer As Integer, ByVal punver As Integer) As Double
        fe2_Zfer_ = fe2_profer_(fe1_Zfin(punfor) - fe1_Zfor(punfor, 0), punfor, punfer) _
            + fe1_Zfor(punfor, punver)
    End Function

    ''' <summary>
    ''' Returns the offset of bar punfer along a span of length lung. The layout rule fe1_regcaI
    ''' selects start (0), end (1) or centre (2). Any other rule value gives 0.
    ''' </summary>
    Function fe2_profer_(ByVal lung As Double, ByVal punfor As Integer, ByVal punfer As Integer) As Double

        Dim d_temp As Double

        fe2_profer_ = 0.0
        ' With a single bar, punfer is ignored and the bar sits at 0, lung or lung/2.
        If (fe1_nrofer(punfor) = 1) Then
            d_temp = 0
            If (fe1_regcaI(punfor) = 0) Then
                fe2_profer_ = 0.0
            ElseIf (fe1_regcaI(punfor) = 1) Then
                fe2_profer_ = lung
            ElseIf (fe1_regcaI(punfor) = 2) Then
                fe2_profer_ = lung / 2.0
            End If

        Else
            ' With several bars the step is fe2_passo_ times lung. Rule 0 puts bar k at k steps,
            ' rule 1 at k+1 steps, and rule 2 at k and a half steps.
            d_temp = fe2_passo_(punfor) * lung
            If (fe1_regcaI(punfor) = 0) Then
                fe2_profer_ = d_temp * punfer
            ElseIf (fe1_regcaI(punfor) = 1) Then
                fe2_profer_ = d_temp * (punfer + 1)
            ElseIf (fe1_regcaI(punfor) = 2) Then
                ' Example: fe2_passo_ 0.25 and lung 2 give a step of 0.5. Bar 1 under rule 2 then
                ' sits at 0.5*1 + 0.25 = 0.75.
                fe2_profer_ = d_temp * punfer + d_temp / 2.0
            End If

        End If

    End Function


End Module
