' Builds a GeoStabilitaPendioStrisce slope model from the module-level project arrays for one load
' case and runs the limit-equilibrium stability check on it. ImpostaDatiPendio fills the model in
' order: seismic factors, grid of centres, forbidden segments on the wall profiles, the structure
' as a layer, water table, soil layers and zones, loads, anchors, piles and calculation settings.
' CalcolaStabilitaPendio resets the RIS_Sp_ results, calls it, runs Fellenius and/or Bishop,
' divides each safety factor by the active code's partial factor, and keeps per-centre minima and
' the critical surface. All data travels through global arrays, which must be filled for the case
' beforehand, including RIS_Tir_tma.
Imports MideVan
Imports MideVan.Geo
Imports MideVan.G2d
Imports MideVan.GeoStabilitaPendioStrisce

Module StabPen

    ''' <summary>
    ''' Returns a new model for load case icas, with seismic actions switched on by sismatt. Nothing
    ''' is cached: every call rebuilds the whole model from the globals, so changes to them between
    ''' calls take effect on the next call.
    ''' </summary>
    Friend Function ImpostaDatiPendio(ByVal icas As Integer, ByVal sismatt As Boolean) As GeoStabilitaPendioStrisce
        '
        Dim vkh As Double = SismaKhCaso(icas, 2)
        Dim vkv As Double = SismaKvCaso(icas, 2)
        '
        Dim ctc As Double = CAS1_cM_pp(icas)
        Dim ctt As Double = CAS1_cM_terC(icas)
        Dim cft As Double = CAS1_cM_fldC(icas)
        '
        Dim ctc1, fic1, cuu, qus As Double
        ' ctc1, fic1, cuu and qus are not set anywhere else here and must come back from this
        ' call. Below they divide effective cohesion, the tangent of the friction angle, undrained
        ' strength and unconfined strength.
        Call ImpostaDatiSpinteCoefTerreno(icas, ctc1, fic1, cuu, qus)
        '
        Dim pnd As New GeoStabilitaPendioStrisce
        '
        pnd.Azioni.CoefficienteTerrenoStatico = ctt
        pnd.Azioni.CoefficienteTerrenoSismico = 1.0
        pnd.Azioni.CoefficienteFaldaStatico = cft
        pnd.Azioni.CoefficienteFaldaSismico = 1.0
        pnd.Azioni.SismaAttivo = sismatt
        If pnd.Azioni.SismaAttivo Then
            pnd.Azioni.SismaKh = vkh
            ' The sign of the vertical seismic coefficient comes from the flag, not from vkv: 0
            ' gives a positive value and 1 a negative one. Any other flag value leaves SismaKv at
            ' the model's default.
            If CAS1_Ssm_SI_sg(icas) = 0 Then
                pnd.Azioni.SismaKv = Math.Abs(vkv)
            ElseIf CAS1_Ssm_SI_sg(icas) = 1 Then
                pnd.Azioni.SismaKv = -Math.Abs(vkv)
            End If
        End If
        '
        ' centri
        Dim i1 As Integer
        '
        Dim i0 As Integer = 0
        Dim i1c As Integer = STB1_Ctr_num - 1
        ' Each configured centre is added once, in array order. With STB1_Ctr_num = 0 the loop
        ' body never runs and the grid stays empty.
        For i1 = i0 To i1c
            pnd.SuperficiScivolamento.MagliaCentri.AggiungiCentro(New G2dPunto(STB1_Ctr_x(i1), STB1_Ctr_z(i1)))
        Next i1
        '
        pnd.SuperficiScivolamento.MagliaCentri.RaggioIniziale = STB1_Ctr_rg_ini
        pnd.SuperficiScivolamento.MagliaCentri.IncrementoRaggi = STB1_Ctr_rg_pas
        pnd.SuperficiScivolamento.MagliaCentri.NumeroPassi = STB1_Ctr_rg_num
        '
        ' vincoli superfici
        Dim i2 As Integer
        '
        Dim i2i As Integer = 0
        ' A polyline of n vertices gives n-1 segments from vertex i to i+1, hence the upper bound
        ' n-2. For example, 4 vertices give segments 0-1, 1-2 and 2-3. Fewer than two vertices add
        ' nothing, because a For loop whose end is below its start never runs.
        Dim i2c As Integer = poldb_prfMi_muro.NumVertici - 2
        For i2 = i2i To i2c
            pnd.SuperficiScivolamento.VincoliSuperfici.AggiungiSegmentoVietato(poldb_prfMi_muro.Vertice(i2), poldb_prfMi_muro.Vertice(i2 + 1))
        Next i2
        '
        Dim i3 As Integer
        '
        Dim i3i As Integer = 0
        ' The same segment walk is applied to the second wall profile, so both profiles are
        ' registered as forbidden segments.
        Dim i3c As Integer = poldb_prfVi_muro.NumVertici - 2
        For i3 = i3i To i3c
            pnd.SuperficiScivolamento.VincoliSuperfici.AggiungiSegmentoVietato(poldb_prfVi_muro.Vertice(i3), poldb_prfVi_muro.Vertice(i3 + 1))
        Next i3
        '
        If ESG1_dent_si = True Then
            ' The extra segment starts at point 2 of the cp2 coordinates and ends at that point
            ' offset by (0, -ESG1_dent_alt).
            Dim pd0 As New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
            pnd.SuperficiScivolamento.VincoliSuperfici.AggiungiSegmentoVietato(pd0, pd0.Traslato(0, -ESG1_dent_alt))
        End If
        '
        ' dati struttura
        Dim cms1 As New GeoStabilitaPendioStrisce.DatiStrato
        cms1.Coe = 100.0
        cms1.Fi = 30.0
        ' Each code takes the unit weight of its own material. Dry and saturated weights are equal.
        If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            If NOR_nor = NormativaUsata.EC Then
                cms1.Gd = MAT1_EC_pie_gamma
                cms1.Gt = MAT1_EC_pie_gamma
            Else
                cms1.Gd = MAT1_NTC_pie_gamma
                cms1.Gt = MAT1_NTC_pie_gamma
            End If
        Else
            If NOR_nor = NormativaUsata.EC Then
                cms1.Gd = MAT1_EC_cls_gamma
                cms1.Gt = MAT1_EC_cls_gamma
            Else
                cms1.Gd = MAT1_NTC_cls_gamma
                cms1.Gt = MAT1_NTC_cls_gamma
            End If
        End If
        ' The wall polygon is assigned as it is, without Clone and without forcing Antiorario,
        ' unlike the water and soil polygons below.
        cms1.PoligonoStrato = poldb_muro
        pnd.AggiungiStrato(cms1)
        '
        ' dati falda
        If TRF1_fld_si = True Then
            ' At most one water table is added, and only when TRF1_fld_si is set.
            Dim flg As New GeoStabilitaPendioStrisce.DatiFalda
            flg.Attiva = True
            flg.PoligonoFalda = poldb_falda.Clone
            flg.PoligonoFalda.Antiorario = True
            flg.Gw = TRF1_fld_g_w
            pnd.AggiungiFalda(flg)
        End If
        '
        ' dati terreno
        Dim ili As Integer
        '
        Dim i0l As Integer = 0
        ' The outer loop runs over layers and the inner loop over the poldb_str_n(ili) polygons of
        ' each layer; poldb_str is indexed polygon first, layer second. Each polygon becomes its
        ' own DatiStrato, and all of them share the material chosen by TRF1_str_punter(ili).
        Dim c1l As Integer = TRF1_str_num - 1
        For ili = i0l To c1l
            '
            Dim ili1 As Integer
            '
            Dim i0il As Integer = 0
            Dim c1il As Integer = poldb_str_n(ili) - 1
            For ili1 = i0il To c1il
                Dim glt As New GeoStabilitaPendioStrisce.DatiStrato
                ' Missing polygons are skipped, and so are polygons with fewer than three
                ' vertices, since they enclose no area.
                If Not (poldb_str(ili1, ili) Is Nothing) Then
                    If poldb_str(ili1, ili).NumVertici >= 3 Then
                        glt.PoligonoStrato = poldb_str(ili1, ili).Clone
                        glt.PoligonoStrato.Antiorario = True
                        glt.Gd = TRF1_ter_g_d(TRF1_str_punter(ili))
                        glt.Gt = TRF1_ter_g_s(TRF1_str_punter(ili))
                        ' Strength starts at zero, so a cohesive or rock material with none of its
                        ' flags set still enters the model, but with no strength.
                        glt.Coe = 0.0
                        glt.Fi = 0.0
                        ' Strength is chosen by material type. Cohesive: effective c and phi if
                        ' given, otherwise undrained su with Fi 0. Rock: half of qu with Fi 0 if
                        ' given, otherwise c and phi. Any other type always uses c and phi.
                        Select Case TRF1_ter_tipo(TRF1_str_punter(ili))
                            Case Tipo_Ter.coesivo
                                If TRF1_ter_coe_si(TRF1_str_punter(ili)) = True Then
                                    glt.Coe = TRF1_ter_coe(TRF1_str_punter(ili)) / ctc1
                                    ' Friction is reduced on its tangent: Fi =
                                    ' atan(tan(phi*FEM_temp_AttrSG)/fic1). Example: phi 30,
                                    ' FEM_temp_AttrSG 1 and fic1 1.25 give 0.577/1.25 = 0.462, so
                                    ' Fi is about 24.8 degrees. FEM_temp_AttrSG scales the angle
                                    ' itself, not its tangent.
                                    glt.Fi = Math.Atan(Math.Tan(TRF1_ter_phi(TRF1_str_punter(ili)) * FEM_temp_AttrSG * Math.PI / 180) / fic1) * 180 / Math.PI
                                ElseIf TRF1_ter_su_si(TRF1_str_punter(ili)) = True Then
                                    ' Undrained strength is scaled by FEM_temp_AttrSG and divided
                                    ' by cuu. For example, su 40, factor 1 and cuu 1.4 give Coe of
                                    ' about 28.6.
                                    glt.Coe = TRF1_ter_su(TRF1_str_punter(ili)) * FEM_temp_AttrSG / cuu
                                    glt.Fi = 0
                                End If
                            Case Tipo_Ter.roccia
                                If TRF1_ter_qu_si(TRF1_str_punter(ili)) = True Then
                                    ' In Visual Basic, 1/2 is floating division (0.5), so Coe =
                                    ' qu/(2*qus). For example, qu 1000 and qus 1.6 give 312.5.
                                    glt.Coe = (1 / 2) * TRF1_ter_qu(TRF1_str_punter(ili)) / qus
                                    glt.Fi = 0
                                ElseIf TRF1_ter_coe_si(TRF1_str_punter(ili)) = True Then
                                    glt.Coe = TRF1_ter_coe(TRF1_str_punter(ili)) / ctc1
                                    glt.Fi = Math.Atan(Math.Tan(TRF1_ter_phi(TRF1_str_punter(ili)) * FEM_temp_AttrSG * Math.PI / 180) / fic1) * 180 / Math.PI
                                End If
                            Case Else
                                ' For every other material type both values are always set,
                                ' whatever the coe flag says.
                                glt.Fi = Math.Atan(Math.Tan(TRF1_ter_phi(TRF1_str_punter(ili)) * FEM_temp_AttrSG * Math.PI / 180) / fic1) * 180 / Math.PI
                                glt.Coe = TRF1_ter_coe(TRF1_str_punter(ili)) / ctc1
                        End Select
                        pnd.AggiungiStrato(glt)
                    End If
                End If
            Next ili1
        Next ili
        '
        ' dati terreno zona 1
        If TRF1_zona1_si = True AndAlso _
           G2d.DistanzaPuntoPunto(TRF1_zona1_p0, TRF1_zona1_p1) > 0.01 AndAlso _
           G2d.DistanzaPuntoPunto(TRF1_zona1_p1, TRF1_zona1_p2) > 0.01 Then
            '
            Dim i0l1 As Integer = 0
            ' Zone 1 is added only when it is enabled and both its defining segments, p0-p1 and
            ' p1-p2, are longer than 0.01; degenerate zones are ignored. All its polygons share
            ' the single material TRF1_zona1_punter, follow the same strength rules as the layers
            ' above, and are appended after them.
            Dim c1l1 As Integer = poldb_zona1_n - 1
            For ili = i0l1 To c1l1
                Dim glt As New GeoStabilitaPendioStrisce.DatiStrato
                If Not (poldb_zona1(ili) Is Nothing) Then
                    If poldb_zona1(ili).NumVertici >= 3 Then
                        glt.PoligonoStrato = poldb_zona1(ili).Clone
                        glt.PoligonoStrato.Antiorario = True
                        glt.Gd = TRF1_ter_g_d(TRF1_zona1_punter)
                        glt.Gt = TRF1_ter_g_s(TRF1_zona1_punter)
                        glt.Coe = 0.0
                        glt.Fi = 0.0
                        Select Case TRF1_ter_tipo(TRF1_zona1_punter)
                            Case Tipo_Ter.coesivo
                                If TRF1_ter_coe_si(TRF1_zona1_punter) = True Then
                                    glt.Coe = TRF1_ter_coe(TRF1_zona1_punter) / ctc1
                                    glt.Fi = Math.Atan(Math.Tan(TRF1_ter_phi(TRF1_zona1_punter) * FEM_temp_AttrSG * Math.PI / 180) / fic1) * 180 / Math.PI
                                ElseIf TRF1_ter_su_si(TRF1_zona1_punter) = True Then
                                    glt.Coe = TRF1_ter_su(TRF1_zona1_punter) * FEM_temp_AttrSG / cuu
                                    glt.Fi = 0
                                End If
                            Case Tipo_Ter.roccia
                                If TRF1_ter_qu_si(TRF1_zona1_punter) = True Then
                                    glt.Coe = (1 / 2) * TRF1_ter_qu(TRF1_zona1_punter) / qus
                                    glt.Fi = 0
                                ElseIf TRF1_ter_coe_si(TRF1_zona1_punter) = True Then
                                    glt.Coe = TRF1_ter_coe(TRF1_zona1_punter) / ctc1
                                    glt.Fi = Math.Atan(Math.Tan(TRF1_ter_phi(TRF1_zona1_punter) * FEM_temp_AttrSG * Math.PI / 180) / fic1) * 180 / Math.PI
                                End If
                            Case Else
                                glt.Fi = Math.Atan(Math.Tan(TRF1_ter_phi(TRF1_zona1_punter) * FEM_temp_AttrSG * Math.PI / 180) / fic1) * 180 / Math.PI
                                glt.Coe = TRF1_ter_coe(TRF1_zona1_punter) / ctc1
                        End Select
                        pnd.AggiungiStrato(glt)
                    End If
                End If
            Next ili
        End If
        '
        ' dati terreno zona 2
        If TRF1_zona2_si = True AndAlso _
           G2d.DistanzaPuntoPunto(TRF1_zona2_p0, TRF1_zona2_p1) > 0.01 AndAlso _
           G2d.DistanzaPuntoPunto(TRF1_zona2_p1, TRF1_zona2_p2) > 0.01 Then
            '
            Dim i0l2 As Integer = 0
            ' Zone 2 follows the same rules as zone 1, with its own polygons and material
            ' TRF1_zona2_punter; ili is reused here as the polygon index.
            Dim c1l2 As Integer = poldb_zona2_n - 1
            For ili = i0l2 To c1l2
                Dim glt As New GeoStabilitaPendioStrisce.DatiStrato
                If Not (poldb_zona2(ili) Is Nothing) Then
                    If poldb_zona2(ili).NumVertici >= 3 Then
                        glt.PoligonoStrato = poldb_zona2(ili).Clone
                        glt.PoligonoStrato.Antiorario = True
                        glt.Gd = TRF1_ter_g_d(TRF1_zona2_punter)
                        glt.Gt = TRF1_ter_g_s(TRF1_zona2_punter)
                        glt.Coe = 0.0
                        glt.Fi = 0.0
                        Select Case TRF1_ter_tipo(TRF1_zona2_punter)
                            Case Tipo_Ter.coesivo
                                If TRF1_ter_coe_si(TRF1_zona2_punter) = True Then
                                    glt.Coe = TRF1_ter_coe(TRF1_zona2_punter) / ctc1
                                    glt.Fi = Math.Atan(Math.Tan(TRF1_ter_phi(TRF1_zona2_punter) * FEM_temp_AttrSG * Math.PI / 180) / fic1) * 180 / Math.PI
                                ElseIf TRF1_ter_su_si(TRF1_zona2_punter) = True Then
                                    glt.Coe = TRF1_ter_su(TRF1_zona2_punter) * FEM_temp_AttrSG / cuu
                                    glt.Fi = 0
                                End If
                            Case Tipo_Ter.roccia
                                If TRF1_ter_qu_si(TRF1_zona2_punter) = True Then
                                    glt.Coe = (1 / 2) * TRF1_ter_qu(TRF1_zona2_punter) / qus
                                    glt.Fi = 0
                                ElseIf TRF1_ter_coe_si(TRF1_zona2_punter) = True Then
                                    glt.Coe = TRF1_ter_coe(TRF1_zona2_punter) / ctc1
                                    glt.Fi = Math.Atan(Math.Tan(TRF1_ter_phi(TRF1_zona2_punter) * FEM_temp_AttrSG * Math.PI / 180) / fic1) * 180 / Math.PI
                                End If
                            Case Else
                                glt.Fi = Math.Atan(Math.Tan(TRF1_ter_phi(TRF1_zona2_punter) * FEM_temp_AttrSG * Math.PI / 180) / fic1) * 180 / Math.PI
                                glt.Coe = TRF1_ter_coe(TRF1_zona2_punter) / ctc1
                        End Select
                        pnd.AggiungiStrato(glt)
                    End If
                End If
            Next ili
        End If
        '
        ' carichi distribuiti
        Dim cd1 As Integer
        Dim cdp1 As G2dPunto
        Dim cdp2 As G2dPunto
        Dim cdv1 As G2dVettore
        Dim cdv2 As G2dVettore
        ' ncr0 counts how many model loads one input load produced. The case coefficients are then
        ' applied to exactly those loads, which are the last ones in the model's list.
        Dim ncr0 As Integer
        If CAR1_Tnas_si = True Then
            Dim iti As Integer
            '
            Dim i0t As Integer = 0
            Dim c1t As Integer = CAR1_Tnas_num - 1
            For iti = i0t To c1t
                ' Loads point downward, so intensities become negative v components. A load
                ' flagged rett repeats int0 at its end; otherwise the end value is int1.
                cdv1 = New G2dVettore(0, -CAR1_Tnas_int0(iti))
                cdv2 = New G2dVettore
                cdv2.u = 0
                If CAR1_Tnas_rett(iti) = True Then
                    cdv2.v = -CAR1_Tnas_int0(iti)
                Else
                    cdv2.v = -CAR1_Tnas_int1(iti)
                End If
                ncr0 = 0
                ' z_tipo 0 places the load on the profile poldb_prfM; any other value puts it at
                ' elevation CAR1_Tnas_z.
                If CAR1_Tnas_z_tipo(iti) = 0 Then
                    If CAR1_Tnas_prz(iti) = 0 Then
                        Dim ips As New G2dInsPunti
                        ' The vertical through xi is intersected with the profile. If there is no
                        ' intersection, the start point keeps the y of the profile's first vertex.
                        ' If there are several, sorting by increasing y and then x makes Punto(0)
                        ' the lowest one.
                        poldb_prfM.Interseca(New G2dPunto(CAR1_Tnas_xi(iti), 0), G2dVettore.VersoreJy, ips, False)
                        cdp1 = New G2dPunto(CAR1_Tnas_xi(iti), poldb_prfM.Vertice(0).y)
                        If ips.Numero > 0 Then
                            ips.OrdinaYCresXCres()
                            cdp1 = ips.Punto(0)
                        End If
                        ' The load is laid horizontally from cdp1 over a length of xf - xi, so its
                        ' end has the same y as its start.
                        Call pnd.AggiungiCaricoDistribuito(cdp1, cdv1, cdp1.Traslato(CAR1_Tnas_xf(iti) - CAR1_Tnas_xi(iti), 0), cdv2)
                        ncr0 = 1
                    Else
                        ' This overload takes only x positions and returns how many loads it
                        ' created. That count drives the coefficient loop below, and a count of 0
                        ' skips it.
                        ncr0 = pnd.AggiungiCaricoDistribuito(CAR1_Tnas_xi(iti), cdv1, CAR1_Tnas_xf(iti), cdv2)
                    End If
                Else
                    cdp1 = New G2dPunto(CAR1_Tnas_xi(iti), CAR1_Tnas_z(iti))
                    cdp2 = New G2dPunto(CAR1_Tnas_xf(iti), CAR1_Tnas_z(iti))
                    Call pnd.AggiungiCaricoDistribuito(cdp1, cdv1, cdp2, cdv2)
                    ncr0 = 1
                End If
                ' Loads are appended, so the indices from NumeroCarichiDistribuiti-1 down to
                ' NumeroCarichiDistribuiti-ncr0 are the ones just created. For example, with 5
                ' loads and ncr0 = 2, loads 4 and 3 get the coefficients of input load iti.
                For cd1 = 0 To ncr0 - 1
                    pnd.CaricoDistribuito(pnd.NumeroCarichiDistribuiti - 1 - cd1).CoefficienteStatico = CAS1_C_ter_nas(icas, iti)
                    pnd.CaricoDistribuito(pnd.NumeroCarichiDistribuiti - 1 - cd1).CoefficienteSismico = CAS1_C_ter_nas_sism(icas, iti)
                Next cd1
            Next iti
        End If
        '
        ' carichi concentrati
        Dim cspt As G2dPunto
        Dim cn1v As G2dVettore
        If CAR1_Tpun_si = True Then
            Dim iti As Integer
            '
            Dim i0t As Integer = 0
            Dim c1t As Integer = CAR1_Tpun_num - 1
            For iti = i0t To c1t
                ' Point loads are vertical and downward with magnitude CAR1_Tpun_N. Their position
                ' is found as for distributed loads: the lowest profile intersection at X when
                ' z_tipo is 0, otherwise (X, Z).
                cn1v = New G2dVettore(0, -CAR1_Tpun_N(iti))
                If CAR1_Tpun_z_tipo(iti) = 0 Then
                    Dim ips As New G2dInsPunti
                    poldb_prfM.Interseca(New G2dPunto(CAR1_Tpun_X(iti), 0), G2dVettore.VersoreJy, ips, False)
                    cspt = New G2dPunto(CAR1_Tpun_X(iti), poldb_prfM.Vertice(0).y)
                    If ips.Numero > 0 Then
                        ips.OrdinaYCresXCres()
                        cspt = ips.Punto(0)
                    End If
                    Call pnd.AggiungiCaricoConcentrato(cspt, cn1v)
                Else
                    cspt = New G2dPunto(CAR1_Tpun_X(iti), CAR1_Tpun_Z(iti))
                    Call pnd.AggiungiCaricoConcentrato(cspt, cn1v)
                End If
                ' Each point load adds exactly one entry, so the last index is the one just
                ' created.
                pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteStatico = CAS1_C_ter_pun(icas, iti)
                pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteSismico = CAS1_C_ter_pun_sism(icas, iti)
            Next iti
        End If
        '
        If FEM_temp_verstg_iam = True Then
            ' monta
            If CAR1_Tst_si = True Then
                ' Structure loads are applied only when FEM_temp_verstg_iam is set. All three use
                ' one application point: PuntoMedio on the first vertices of the two wall
                ' profiles, with parameter 0.5.
                Dim etp As G2dPunto = PuntoMedio(poldb_prfV_muro.Vertice(0), poldb_prfM_muro.Vertice(0), 0.5)
                If CAR1_Tst_1_si = True Then
                    ' Both components are negated and divided by ESG1_intmod_val, the same value
                    ' later set as ProfonditaCalcolo. For example, T 50, N 200 and ESG1_intmod_val
                    ' 2.5 give the vector (-20, -80).
                    Dim etv1 As New G2dVettore(-CAR1_Tst_T / ESG1_intmod_val, -CAR1_Tst_N / ESG1_intmod_val)
                    Call pnd.AggiungiCaricoConcentrato(etp, etv1)
                    ' In a non-seismic case the seismic coefficient is forced to 0. The static
                    ' coefficient is the same in both branches.
                    If CAS1_Ssm_SI(icas) = True Then
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteStatico = CAS1_C_str_T(icas)
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteSismico = CAS1_C_str_T_sism(icas)
                    Else
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteStatico = CAS1_C_str_T(icas)
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteSismico = 0
                    End If
                End If
                If CAR1_Tst_2_si = True Then
                    Dim etv2 As New G2dVettore(-CAR1_Tst_2_T / ESG1_intmod_val, -CAR1_Tst_2_N / ESG1_intmod_val)
                    Call pnd.AggiungiCaricoConcentrato(etp, etv2)
                    If CAS1_Ssm_SI(icas) = True Then
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteStatico = CAS1_C_str_2_T(icas)
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteSismico = CAS1_C_str_2_T_sism(icas)
                    Else
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteStatico = CAS1_C_str_2_T(icas)
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteSismico = 0
                    End If
                End If
                If CAR1_Tst_3_si = True Then
                    Dim etv3 As New G2dVettore(-CAR1_Tst_3_T / ESG1_intmod_val, -CAR1_Tst_3_N / ESG1_intmod_val)
                    Call pnd.AggiungiCaricoConcentrato(etp, etv3)
                    If CAS1_Ssm_SI(icas) = True Then
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteStatico = CAS1_C_str_3_T(icas)
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteSismico = CAS1_C_str_3_T_sism(icas)
                    Else
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteStatico = CAS1_C_str_3_T(icas)
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteSismico = 0
                    End If
                End If
            End If
            ' carichi spuntoni
            If CAR1_Spun_si = True Then
                Dim ius As Integer
                Dim ept As G2dPunto
                Dim evs As G2dVettore
                '
                Dim i0s As Integer = 0
                Dim c1s As Integer = CAR1_Spun_num - 1
                For ius = i0s To c1s
                    ' Each extra structure point load takes its position from
                    ' CalcolaPuntoCaricoPuntualeStruttura(ius) and follows the same scaling, sign
                    ' and coefficient rules as the loads above.
                    ept = CalcolaPuntoCaricoPuntualeStruttura(ius)
                    evs = New G2dVettore(-CAR1_Spun_T(ius) / ESG1_intmod_val, -CAR1_Spun_N(ius) / ESG1_intmod_val)
                    Call pnd.AggiungiCaricoConcentrato(ept, evs)
                    If CAS1_Ssm_SI(icas) = True Then
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteStatico = CAS1_C_str_pun(icas, ius)
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteSismico = CAS1_C_str_pun_sism(icas, ius)
                    Else
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteStatico = CAS1_C_str_pun(icas, ius)
                        pnd.CaricoConcentrato(pnd.NumeroCarichiConcentrati - 1).CoefficienteSismico = 0
                    End If
                Next ius
            End If
        End If
        '
        ' tiranti
        If FEM_temp_verstg_crt = True Then
            ' Anchors are added only when both FEM_temp_verstg_crt and ESG1_tirt_si are set.
            If ESG1_tirt_si = True Then
                Dim irt As Integer
                Dim tir As GeoStabilitaPendioStrisce.DatiTirante
                Dim tr0 As G2dPunto
                Dim tr1 As G2dPunto
                Dim tvrs As G2dVettore
                '
                Dim i0t As Integer = 0
                Dim c1t As Integer = ESG1_tirt_num - 1
                For irt = i0t To c1t
                    tir = New GeoStabilitaPendioStrisce.DatiTirante
                    ' The head is at elevation z, with x from CalcolaXprfV. The end lies at total
                    ' length Llib + Lsig along the x axis rotated by -incl in radians. For
                    ' example, 8 + 6 gives length 14, and 20 degrees gives a rotation of -0.349.
                    tr0 = New G2dPunto(CalcolaXprfV(ESG1_tirt_z(irt)), ESG1_tirt_z(irt))
                    tvrs = G2dVettore.VersoreIx
                    tvrs.Modulo = ESG1_tirt_Llib(irt) + ESG1_tirt_Lsig(irt)
                    tvrs.Ruota(-ESG1_tirt_incl(irt) * Math.PI / 180)
                    tr1 = tr0 + tvrs
                    tir.P0 = tr0
                    tir.P1 = tr1
                    tir.LunghezzaLibera = ESG1_tirt_Llib(irt)
                    tir.Interasse = ESG1_tirt_dst_T(irt)
                    If NOR_nor = NormativaUsata.EC Then
                        ' Tensile capacity is the area times the limit of the active code.
                        ' Pull-out capacity is read from RIS_Tir_tma for this anchor and case, so
                        ' that array must be computed before this routine runs.
                        tir.ResTrazione = ESG1_tirt_Area(irt) * MAT1_EC_tirt_Tmax_usato
                    Else
                        tir.ResTrazione = ESG1_tirt_Area(irt) * MAT1_NTC_tirt_Tmax_usato
                    End If
                    tir.ResSfilamento = RIS_Tir_tma(irt, icas)
                    pnd.AggiungiTirante(tir)
                Next irt
            End If
        End If
        '
        ' pali
        If FEM_temp_verstg_crp = True Then
            If ESG1_pali_si = True Then
                ' dp_st is the structure reaction given to every pile. It stays 0 unless there are
                ' piles and FEM_temp_verstg_cmp is 1 (SpintaAttiva) or 2 (SpintaPassiva).
                Dim dp_st As Double = 0.0
                If FEM_temp_verstg_cmp > 0 AndAlso ESG1_pali_num > 0 Then
                    Dim msp As GeoMuroSpintaCuneo = Nothing
                    msp = ImpostaDatiSpinte(icas, 1)
                    If Not (msp Is Nothing) Then
                        Dim spnt As GeoMuroSpintaCuneo.DatiSpinta = Nothing
                        If FEM_temp_verstg_cmp = 1 Then
                            spnt = msp.CalcolaSpinta(cp2_cz(2, 0), GeoMuroSpintaCuneo.TipoSpinta.SpintaAttiva, 0)
                        ElseIf FEM_temp_verstg_cmp = 2 Then
                            spnt = msp.CalcolaSpinta(cp2_cz(2, 0), GeoMuroSpintaCuneo.TipoSpinta.SpintaPassiva, 0)
                        End If
                        If Not (spnt Is Nothing) Then
                            Dim snstr() As G2dSegmento = SegmentiMensole()
                            ' This takes the horizontal component of the thrust resultant on the
                            ' SegmentiMensole segments and divides it by ESG1_intmod_val and then
                            ' by the pile count. For example, u 120, a divisor of 2.0 and 3 piles
                            ' give 20. If ImpostaDatiSpinte or CalcolaSpinta returns Nothing,
                            ' dp_st stays 0.
                            Dim evst As G2dVettore = spnt.ForzaRisultante(snstr, 0.01)
                            dp_st = evst.u
                            dp_st /= ESG1_intmod_val
                            dp_st /= ESG1_pali_num
                        End If
                    End If
                End If
                '
                Dim ipl As Integer
                Dim pli As GeoStabilitaPendioStrisce.DatiPalo
                Dim plp1 As G2dPunto
                Dim plp2 As G2dPunto
                Dim plrs As G2dVettore
                Dim ldp As Double
                '
                Dim i0p As Integer = 0
                Dim c1p As Integer = ESG1_pali_num - 1
                For ipl = i0p To c1p
                    pli = New GeoStabilitaPendioStrisce.DatiPalo
                    plp1 = New G2dPunto(0.0, 0.0)
                    ' The head x is offset by ESG1_pali_dst_F from point 3 of the cp2 coordinates.
                    ' IntersecaRette, given plp1 as its last argument, supplies the point where
                    ' the vertical through that x meets the line from point 3 to point 2, which
                    ' gives the head its elevation.
                    plp1.x = cp2_cx(3, 0) + ESG1_pali_dst_F(ipl)
                    Call G2d.IntersecaRette(plp1, New G2dVettore(0, 1), New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), New G2dVettore(New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))), plp1)
                    plp2 = New G2dPunto
                    ' The shaft starts as a vertical vector of length ESG1_pali_lung and is then
                    ' rotated by -incl. The foot is the head moved by that vector.
                    plp2 = plp1.Traslato(0, -ESG1_pali_lung(ipl))
                    plrs = New G2dVettore(plp1, plp2)
                    plrs.Ruota(-ESG1_pali_incl(ipl) * Math.PI / 180)
                    plp2 = plp1.Traslato(plrs)
                    ' Micropiles use ESG1_pali_micro_dB as their diameter; every other pile type
                    ' uses ESG1_pali_cls_diam.
                    If ESG1_pali_tipo(ipl) = Tipo_Palo.micropalo Then
                        ldp = ESG1_pali_micro_dB(ipl)
                    Else
                        ldp = ESG1_pali_cls_diam(ipl)
                    End If
                    pli.P0 = plp1
                    pli.P1 = plp2
                    pli.Interasse = ESG1_pali_dst_P(ipl)
                    pli.Diametro = ldp
                    pli.ReazioneStruttura = dp_st
                    pnd.AggiungiPalo(pli)
                Next ipl
            End If
        End If
        '
        ' dati aggiuntivi
        pnd.PrecisioneDiCalcolo = 0.01
        pnd.ArrotondamentoDiCalcolo = 0.1
        pnd.ProfonditaCalcolo = ESG1_intmod_val
        pnd.LarghezzaMaxStriscia = STB1_Ctr_sd_lm
        '
        Return pnd
        '
    End Function

    ''' <summary>
    ''' Runs the check for load case ic. It stores the minimum factor per centre in RIS_Sp_FsCen,
    ''' the critical centre in RIS_Sp_Ic, its method in RIS_Sp_Mc, and the critical surface points
    ''' in RIS_Sp_spnpt, RIS_Sp_spcx and RIS_Sp_spcz.
    ''' </summary>
    Friend Sub CalcolaStabilitaPendio(ByVal ic As Integer)
        '
        ' dichiarazione variabili
        Dim i As Integer
        '
        ' inizializzo variabili globali
        Dim i0 As Integer = 0
        Dim c1 As Integer = STB1_Ctr_num - 1
        For i = i0 To c1
            ' A value of -1 marks a centre with no applicable surface yet; the comparisons below
            ' rely on it being negative.
            RIS_Sp_FsCen(ic, i) = -1
        Next i
        RIS_Sp_Ic(ic) = -1
        RIS_Sp_Mc(ic) = Nothing
        RIS_Sp_spnpt(ic) = 0
        '
        ' ciclo di calcolo verifiche
        '
        Dim pnd1 As GeoStabilitaPendioStrisce = ImpostaDatiPendio(ic, CAS1_Ssm_SI(ic))
        '
        Dim mtv As MCalPendioEquLimite() = New MCalPendioEquLimite() {}
        ' The methods follow the two flags. With neither flag set, mtv stays empty and the method
        ' loop below never runs.
        If STB1_Ctr_met_fel <> 0 AndAlso STB1_Ctr_met_bis <> 0 Then
            ReDim mtv(1)
            mtv(0) = MCalPendioEquLimite.Fellenius
            mtv(1) = MCalPendioEquLimite.Bishop
        ElseIf STB1_Ctr_met_fel <> 0 Then
            ReDim mtv(0)
            mtv(0) = MCalPendioEquLimite.Fellenius
        ElseIf STB1_Ctr_met_bis <> 0 Then
            ReDim mtv(0)
            mtv(0) = MCalPendioEquLimite.Bishop
        End If
        '
        Dim anpn As GeoStabilitaPendioStrisce.DatiAnalisi = pnd1.CalcolaFattoriSicurezza(mtv)
        ' Without an analysis result the routine ends here, leaving the reset values in place.
        If anpn Is Nothing Then
            Exit Sub
        End If
        '
        Dim is1 As Integer
        '
        Dim i02 As Integer = 0
        Dim c12 As Integer = anpn.NumeroSuperfici - 1
        For is1 = i02 To c12
            ' Only surfaces whose Origine is InizializzazioneStruttura are counted. OrigineInd1 is
            ' used as the centre index, so it must lie within 0 to STB1_Ctr_num - 1.
            If anpn.DatiPendio.Superficie(is1).Origine = OrigineSuperficie.InizializzazioneStruttura Then
                Dim ict As Integer = anpn.DatiPendio.Superficie(is1).OrigineInd1
                Dim ims1 As Integer
                '
                Dim i03 As Integer = 0
                Dim c13 As Integer = mtv.Length - 1
                For ims1 = i03 To c13
                    ' Each selected method is read separately for the surface. A Nothing, or a
                    ' result that is not Applicabile, is skipped and leaves the stored values
                    ' unchanged.
                    Dim ifp As GeoStabilitaPendioStrisce.ForzeIncogniteSuperficie = anpn.DatiSuperficie(is1).ForzeIncognite(mtv(ims1))
                    If Not (ifp Is Nothing) Then
                        If ifp.EsitoAnalisi = EsitoAnalisiSuperficie.Applicabile Then
                            Dim fsc As Double = ifp.FattoreDiSicurezza
                            ' The partial factor depends on code and case type. EC approach 1
                            ' divides only for SLU and SLU_GEO, and approaches 2 and 3 only for
                            ' SLU. NTC divides seismic SLU cases by R2s and SLU_GEO cases by R2.
                            ' Other cases keep the raw factor. For example, 1.45 with a factor of
                            ' 1.1 gives 1.318.
                            If NOR_nor = NormativaUsata.EC Then
                                Select Case NOR_EC_appro
                                    Case ApprocciEC.approccio1
                                        If CAS1_tipo(ic) <> tipo_cas.SLU AndAlso _
                                           CAS1_tipo(ic) <> tipo_cas.SLU_GEO Then
                                        Else
                                            fsc /= NOR_EC_R1_sg
                                        End If
                                    Case ApprocciEC.approccio2
                                        If CAS1_tipo(ic) <> tipo_cas.SLU Then
                                        Else
                                            fsc /= NOR_EC_R2_sg
                                        End If
                                    Case ApprocciEC.approccio3
                                        If CAS1_tipo(ic) = tipo_cas.SLU Then
                                            fsc /= NOR_EC_R3_sg
                                        End If
                                End Select
                            Else
                                If CasoSismicoSlu(ic) = True Then
                                    fsc /= NOR_NTC_R2s_sg
                                ElseIf CAS1_tipo(ic) = tipo_cas.SLU_GEO Then
                                    fsc /= NOR_NTC_R2_sg
                                End If
                            End If
                            '
                            Dim nuova As Boolean = RIS_Sp_Ic(ic) < 0 OrElse RIS_Sp_FsCen(ic, RIS_Sp_Ic(ic)) > fsc
                            ' This keeps the per-centre minimum over all surfaces and methods of
                            ' that centre. The first applicable result replaces -1, and later
                            ' results replace it only if they are smaller.
                            If RIS_Sp_FsCen(ic, ict) < 0 OrElse RIS_Sp_FsCen(ic, ict) > fsc Then
                                RIS_Sp_FsCen(ic, ict) = fsc
                            End If
                            ' The critical centre, method and surface are replaced only when
                            ' nothing is stored yet or the stored minimum of the current critical
                            ' centre is strictly greater. On a tie the earlier surface stays. This
                            ' test (nuova) is made before the per-centre update just above, after
                            ' which a critical current centre would already hold fsc.
                            If nuova Then
                                RIS_Sp_Ic(ic) = ict
                                RIS_Sp_Mc(ic) = mtv(ims1)
                                ' A surface of n strips has n + 1 boundary points, capped here at
                                ' 500. For example, 20 strips give 21 points.
                                RIS_Sp_spnpt(ic) = Math.Min(anpn.DatiPendio.SuperficieNumeroStrisce(is1) + 1, 500)
                                Dim ispt As Integer
                                '
                                Dim i04 As Integer = 0
                                Dim c14 As Integer = RIS_Sp_spnpt(ic) - 2
                                ' Points 0 to spnpt-2 are the Inf0 points of the strips in order,
                                ' and the last point is Inf1 of the last stored strip. With 20
                                ' strips, indices 0-19 come from Inf0 of strips 0-19 and index 20
                                ' from Inf1 of strip 19.
                                For ispt = i04 To c14
                                    Dim p1 As G2dPunto = anpn.DatiPendio.SuperficiePuntoInf0(is1, ispt)
                                    RIS_Sp_spcx(ic, ispt) = p1.x
                                    RIS_Sp_spcz(ic, ispt) = p1.y
                                Next ispt
                                If RIS_Sp_spnpt(ic) > 0 Then
                                    Dim p2 As G2dPunto = anpn.DatiPendio.SuperficiePuntoInf1(is1, RIS_Sp_spnpt(ic) - 2)
                                    RIS_Sp_spcx(ic, RIS_Sp_spnpt(ic) - 1) = p2.x
                                    RIS_Sp_spcz(ic, RIS_Sp_spnpt(ic) - 1) = p2.y
                                End If
                            End If
                        End If
                    End If
                Next ims1
            End If
        Next is1
        '
    End Sub


End Module
