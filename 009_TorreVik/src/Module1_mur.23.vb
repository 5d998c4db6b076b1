' Builds the input of a MideVan.ProGeo foundation model from the wall's section points, the
' support reactions of one load case and one soil layer, and fills in that case's partial factors
' and seismic coefficient. It also computes vertical pressure at a given elevation from soil
' weight, groundwater and surface loads. Module-level state is shared throughout: the
' cp2_cx/cp2_cz section points, the RIS_ result arrays, and the TRF1_ and CAR1_ soil and load
' tables. Some helpers write back into those tables: the last segment heights, a strip load's end
' intensity and three RIS_ per-case results.
Imports MideVan
Imports MideVan.G2d
Imports System.Math
Partial Module Module1_mur

    ''' <summary>
    ''' Reads column 0 of cp2_cx/cp2_cz (rows 1 to 4), the case-icas reactions and the soil record
    ''' TRF1_str_punter(itf). It writes everything into sf.Dati, returns the foundation length
    ''' through l_tot and returns True on every path.
    ''' </summary>
    Function ImpostaSuperfond(sf As MideVan.ProGeo.ModSuperFond, itf As Integer, icas As Integer, ByRef l_tot As Double) As Boolean
        Dim per_real_sup As G2dPunto
        Dim per_sol_sup As G2dPunto
        Dim per_real_inf As G2dPunto
        Dim per_sol_inf As G2dPunto

        Dim ar_s As Double
        Dim ras_s As Double

        ' Midpoint of section points 2 and 3; the load lever arms below are measured from it. For
        ' example, x values 0 and 2 give ar_s = 1.
        ar_s = (cp2_cx(3, 0) + cp2_cx(2, 0)) * 0.5
        ras_s = (cp2_cz(3, 0) + cp2_cz(2, 0)) * 0.5

        ' With the heel option on, both lower points move left by half of ESG1_dent_bas and the
        ' lower real point also drops by ESG1_dent_alt. The width f1 and the height h below
        ' therefore include the heel.
        If ESG1_dent_si Then
            per_real_sup = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
            per_sol_sup = New G2dPunto(cp2_cx(4, 0), cp2_cz(4, 0))
            per_real_inf = New G2dPunto(cp2_cx(2, 0) - ESG1_dent_bas * 0.5, cp2_cz(2, 0) - ESG1_dent_alt)
            per_sol_inf = New G2dPunto(cp2_cx(1, 0) - ESG1_dent_bas * 0.5, cp2_cz(1, 0))
        Else
            per_real_sup = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
            per_sol_sup = New G2dPunto(cp2_cx(4, 0), cp2_cz(4, 0))
            per_real_inf = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
            per_sol_inf = New G2dPunto(cp2_cx(1, 0), cp2_cz(1, 0))
        End If

        '----------------------------------------------------
        '
        ' Calcola Fondazione - Larghezza
        '
        '----------------------------------------------------
        Dim f1 = per_real_inf.x - per_real_sup.x

        ' lunghezza fondazione
        If ESG1_lngMur = 0 Then
            ' A zero ESG1_lngMur takes the length from the width, scaled by 100: a width f1 of 2.5
            ' gives l_tot = 250.
            l_tot = f1 * 100
        Else
            ' Any other ESG1_lngMur value uses the entered length as it stands.
            l_tot = ESG1_lngMur_val
        End If

        ' altezza fondazione
        Dim h = Min(DistanzaPuntoPunto(per_real_sup, per_sol_sup), DistanzaPuntoPunto(per_real_inf, per_sol_inf))
        ' h, from the line above, is the shorter of the two side lengths between the real and
        ' solid points, so a sloped side cannot make the base thicker than the other side.
        Dim pr1_suo_gip_sup As G2dPunto
        Dim pr1_suo_gip_tr_ As G2dPunto
        Dim z3 As Double
        Dim angfnd As Double

        ' angolo fondazione
        If per_real_sup.y < per_real_inf.y Then
            ' Angolo's radians are converted to degrees. In this branch the angle is taken from
            ' 360, so 0.1 rad (5.73°) gives 354.27°, while the other branch would give 5.73°.
            z3 = 360
            pr1_suo_gip_sup = per_real_inf
            pr1_suo_gip_tr_ = New G2dPunto(per_sol_inf.x, per_real_sup.y)
            angfnd = z3 - (Angolo(pr1_suo_gip_sup, pr1_suo_gip_tr_, per_real_sup) * 180 / Math.PI)
        Else
            pr1_suo_gip_sup = per_real_inf
            pr1_suo_gip_tr_ = New G2dPunto(per_sol_inf.x, per_real_sup.y)
            angfnd = (Angolo(pr1_suo_gip_sup, pr1_suo_gip_tr_, per_real_sup) * 180 / Math.PI)
        End If

        ' The reactions are scaled by l_tot / ESG1_intmod_val to cover the whole length, and the
        ' horizontal one changes sign. For example, a reaction of 10 with l_tot 250 and
        ' ESG1_intmod_val 100 gives 25.
        Dim bZs = RIS_ReazVert_F(icas) * (l_tot / ESG1_intmod_val)
        Dim bXs = -RIS_ReazOriz_F(icas) * (l_tot / ESG1_intmod_val)
        Dim actionVerr = RIS_ReazVert_X(icas) - cp2_cx(3, 0)
        ' The stored per-case results undo that scaling, so H and N equal the unscaled reactions
        ' rounded to whole numbers. The distance is measured from point 3. They are stored before
        ' bXs can be zeroed, so the block flag does not affect them.
        RIS_sol_fnd_daSupFnd_dist(icas) = Round(actionVerr, 0)
        RIS_sol_fnd_daSupFnd_H(icas) = Round(-bXs * ESG1_intmod_val / l_tot, 0)
        RIS_sol_fnd_daSupFnd_N(icas) = Round(bZs * ESG1_intmod_val / l_tot, 0)

        ' With the block flag set, the horizontal load is dropped both from the model and from the
        ' moment.
        If FEM_temp_fndbloc Then
            bXs = 0.0
        End If

        ' The lever arms run from the base midpoint to where the reactions act. For example, bZs
        ' 25, bXs -5, x 0.3 and y 0.2 give M_Fnd = -7.5 - 1 = -8.5.
        Dim x_pes_fnd = RIS_ReazVert_X(icas) - ar_s
        Dim y_pes_fnd = RIS_ReazOriz_Y(icas) - ras_s
        ' momento
        Dim M_Fnd = -bZs * x_pes_fnd + bXs * y_pes_fnd
        Dim hf As Double
        ' The water level is the higher of the two levels, whether or not groundwater is active.
        hf = Max(TRF1_fld_h_M, TRF1_fld_h_V)

        With sf
            ' Entry checking stays off while the fields are filled and is switched back on as the
            ' last step. Any new assignment must go between the two lines.
            .Dati.ControllaOgniDatoInserito = False
            .Dati.FalAttiva = TRF1_fld_si
            .Dati.FalGw = 0.000981 ' Peso specifico acqua
            .Dati.FalSottoSpinta = False

            .Dati.FalZ0 = hf

            ' f1 is the horizontal distance between the two real points; it is not a length along
            ' the slope.
            .Dati.FonAltezza = h
            .Dati.FonBase = f1
            ' The unit weight source depends on both the wall type and the design code, which
            ' gives four possible getters.
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                If NOR_nor = NormativaUsata.EC Then
                    .Dati.FonGamma = MAT1_EC_pie_gamma_fnd_() ' Peso specifico
                Else
                    .Dati.FonGamma = MAT1_NTC_pie_gamma_fnd_() ' Peso specifico
                End If
            Else
                If NOR_nor = NormativaUsata.EC Then
                    .Dati.FonGamma = MAT1_EC_cls_gamma_fnd_() ' Peso specifico
                Else
                    .Dati.FonGamma = MAT1_NTC_cls_gamma_fnd_() ' Peso specifico
                End If
            End If

            .Dati.FonInclinazione = angfnd ' Angolo dell'asse fondazione
            .Dati.FonLunghezza = l_tot

            ' Without a sub-base, its thickness and projection are set to zero explicitly, so
            ' values from an earlier call are not carried over.
            If ESG1_magr_si Then
                .Dati.FonSottofondoAltezza = ESG1_magr_spes
                .Dati.FonSottofondoFuoriuscita = ESG1_magr_fuor
            Else
                .Dati.FonSottofondoAltezza = 0
                .Dati.FonSottofondoFuoriuscita = 0
            End If
            .Dati.FonUsaPesoProprio = False
            .Dati.FonX0 = 0
            ' The base level is point 3. TerZ0, set further down, is measured from the same point.
            .Dati.FonZ0 = cp2_cz(3, 0) ' Quota della fondazione (Base fondazione)

            .Dati.Metodo = MideVan.ProGeo.ModSuperFond.ModMetodo.NormaTecnicaCostruzioni

            Dim couM_enf_CAS = CAS1_cM_terM(icas)
            Dim couC_enf_CAS = CAS1_cM_fldM(icas)
            Dim phiM_enf_CAS = CAS1_cM_terC(icas)
            Dim phiC_enf_CAS = CAS1_cM_fldC(icas)
            ' Every factor starts at 1. Any combination not listed below keeps these values: for
            ' example, EC approach 2 with an SLU_GEO case, or any NTC case of type Caratteristica.
            Dim ntc_gam_c As Double = 1.0
            Dim ntc_gam_ph As Double = 1.0
            Dim ntc_gam_S As Double = 1.0
            Dim ntc_gam_phres As Double = 1.0
            Dim ntc_gam_R1 As Double = 1.0
            Dim ntc_gam_R3 As Double = 1.0
            ' The selection nests three levels: code, then EC approach, then load-case type.
            Select Case NOR_nor
                Case NormativaUsata.EC
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(icas)
                                Case tipo_cas.SLU
                                    ntc_gam_c = NOR_EC_M1_c
                                    ntc_gam_ph = NOR_EC_M1_phi
                                    ntc_gam_S = NOR_EC_M1_su
                                    ntc_gam_phres = 1
                                    ntc_gam_R1 = NOR_EC_R1_cap
                                    ' Under approach 1, SLU and SLU_GEO use the same R1 resistance
                                    ' factors but different material sets, M1 and M2.
                                    ntc_gam_R3 = NOR_EC_R1_sco
                                Case tipo_cas.SLU_GEO
                                    ntc_gam_c = NOR_EC_M2_c
                                    ntc_gam_ph = NOR_EC_M2_phi
                                    ntc_gam_S = NOR_EC_M2_su
                                    ntc_gam_phres = 1.4
                                    ntc_gam_R1 = NOR_EC_R1_cap
                                    ntc_gam_R3 = NOR_EC_R1_sco
                                Case tipo_cas.SLU_EQU
                                    ntc_gam_c = NOR_EC_M2_c
                                    ntc_gam_ph = NOR_EC_M2_phi
                                    ntc_gam_S = NOR_EC_M2_su
                                    ntc_gam_phres = 1.4
                                    ' SLU_EQU keeps the M2 material factors but sets both
                                    ' resistance factors to 1, in every EC approach.
                                    ntc_gam_R1 = 1
                                    ntc_gam_R3 = 1
                                ' These case types have no branch, so their factors stay at the
                                ' defaults of 1.
                                Case tipo_cas.Caratteristica
                                Case tipo_cas.Frequente
                                Case tipo_cas.Quasi_Perm
                                Case tipo_cas.SLD
                                Case tipo_cas.Non_Utiliz
                                Case tipo_cas.Spo_Sis
                            End Select

                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(icas)
                                Case tipo_cas.SLU
                                    ntc_gam_c = NOR_EC_M1_c
                                    ntc_gam_ph = NOR_EC_M1_phi
                                    ntc_gam_S = NOR_EC_M1_su
                                    ntc_gam_phres = 1
                                    ntc_gam_R1 = NOR_EC_R2_cap
                                    ntc_gam_R3 = NOR_EC_R2_sco
                                Case tipo_cas.SLU_EQU
                                    ntc_gam_c = NOR_EC_M2_c
                                    ntc_gam_ph = NOR_EC_M2_phi
                                    ntc_gam_S = NOR_EC_M2_su
                                    ntc_gam_phres = 1.4
                                    ntc_gam_R1 = 1
                                    ntc_gam_R3 = 1
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(icas)
                                Case tipo_cas.SLU
                                    ntc_gam_c = NOR_EC_M2_c
                                    ntc_gam_ph = NOR_EC_M2_phi
                                    ntc_gam_S = NOR_EC_M2_su
                                    ntc_gam_phres = 1
                                    ntc_gam_R1 = NOR_EC_R3_cap
                                    ntc_gam_R3 = NOR_EC_R3_sco
                                Case tipo_cas.SLU_EQU
                                    ntc_gam_c = NOR_EC_M2_c
                                    ntc_gam_ph = NOR_EC_M2_phi
                                    ntc_gam_S = NOR_EC_M2_su
                                    ntc_gam_phres = 1.4
                                    ntc_gam_R1 = 1
                                    ntc_gam_R3 = 1
                            End Select
                    End Select

                ' Every code other than EC takes this path.
                Case Else
                    Select Case CAS1_tipo(icas)
                        Case tipo_cas.SLU, tipo_cas.SLV
                            ' Seismic combinations keep the material factors at 1 and use the
                            ' seismic resistance factors NOR_NTC_R3s_*.
                            If CAS1_Ssm_SI(icas) Then
                                ntc_gam_c = 1
                                ntc_gam_ph = 1
                                ntc_gam_S = 1
                                ntc_gam_phres = 1
                                ntc_gam_R1 = NOR_NTC_R3s_cap
                                ntc_gam_R3 = NOR_NTC_R3s_sco
                            Else
                                ntc_gam_c = NOR_NTC_M1_c
                                ntc_gam_ph = NOR_NTC_M1_phi
                                ntc_gam_S = NOR_NTC_M1_su
                                ntc_gam_phres = 1
                                ' When entry 3 of the first global parameter set equals 1, the
                                ' bearing factor is set to 2.3 instead of NOR_NTC_R3_cap. The
                                ' sliding factor is the same either way.
                                If g_dp.ParGlo(0).ParIndiceStringa(3) = 1 Then
                                    ntc_gam_R1 = 2.3
                                Else
                                    ntc_gam_R1 = NOR_NTC_R3_cap
                                End If
                                ntc_gam_R3 = NOR_NTC_R3_sco
                            End If

                        ' SLD cases get the same factors as the seismic SLU/SLV branch.
                        Case tipo_cas.SLD
                            ntc_gam_c = 1
                            ntc_gam_ph = 1
                            ntc_gam_S = 1
                            ntc_gam_phres = 1
                            ntc_gam_R1 = NOR_NTC_R3s_cap
                            ntc_gam_R3 = NOR_NTC_R3s_sco
                    End Select
            End Select


            .Dati.NormaNTC18DescrAppr = CAS1_desc(icas)
            ' The action factors and the soil weight factor are fixed at 1; only the material and
            ' resistance factors change from case to case.
            .Dati.NormaNTC18FsAzG1f = 1
            .Dati.NormaNTC18FsAzG1s = 1
            .Dati.NormaNTC18FsMatCoe = ntc_gam_c
            .Dati.NormaNTC18FsMatFi = ntc_gam_ph
            .Dati.NormaNTC18FsMatGt = 1
            .Dati.NormaNTC18FsMatSu = ntc_gam_S
            .Dati.NormaNTC18FsResCPo = ntc_gam_R1
            .Dati.NormaNTC18FsResSco = ntc_gam_R3
            ' Kh is reset to 0 first, so a case without the seismic flag never keeps a value from
            ' an earlier call.
            .Dati.NormaNTC18SismaKh = 0
            If CAS1_Ssm_SI(icas) Then
                If NOR_nor = NormativaUsata.EC Then
                    ' The EC path maps the spectrum type and the ground class to library enums,
                    ' gets the soil factor from them, and then computes Kh from that factor, the
                    ' topographic coefficient and ag.
                    Dim norEC_ts = ConvertiTS_EC(SSM1_tipo_spe_ec)
                    Dim norEC_ct = ConvertiCS_EC(SSM1_coe_ter_ec)
                    Dim norEC_s = MideVan.NorEC8p1v2009.CoefficienteTerreno(norEC_ts, norEC_ct)
                    .Dati.NormaNTC18SismaKh = MideVan.NorEC8p5v2004.CoefficienteKhPendii(norEC_s, SSM1_coe_top_ec, SSM1_ag_ec)

                Else
                    ' The NTC path computes Kh from the topographic and subsoil categories
                    ' together with SSM1_Fov and SSM1_agv.
                    Dim ncat_top = ConvertiCT_NTC(SSM1_CatTopo)
                    Dim ncat_ter = ConvertiCS_NTC(SSM1_CatSott)
                    .Dati.NormaNTC18SismaKh = MideVan.NorNTC17gen18.CoeffKhPendiiCap7p11p3p5p2(ncat_top, ncat_ter, SSM1_Fov, SSM1_agv)
                End If

            End If

            ' A single load entry at index 0 is sent, applied at the base. Its axial force is
            ' -bZs, its shear is bXs and its moment is M_Fnd, all taken from the same case.
            .Dati.SolApplicaAllaBase = True
            .Dati.SolNumero = 1
            .Dati.SolM(0) = M_Fnd
            .Dati.SolN(0) = -bZs
            .Dati.SolNome(0) = CAS1_nome(icas)
            .Dati.SolT(0) = bXs
            .Dati.SolX0 = 0

            ' Lateral resistance is switched off, and its height is zeroed to match.
            .Dati.TerAttivaResLat = False
            .Dati.TerAttivaResLatHmax = 0

            ' itf indexes the layer, and TRF1_str_punter turns it into the soil-property record
            ' used in every field below.
            .Dati.TerGd = TRF1_ter_g_d(TRF1_str_punter(itf))
            .Dati.TerGt = TRF1_ter_g_s(TRF1_str_punter(itf))
            .Dati.TerInclinazione = 0
            .Dati.TerModG = 0
            .Dati.TerRappAttrito = FEM_temp_AttrFT

            ' Cohesive soil takes either c/phi or Su, and rock takes either qu (stored as
            ' cohesion) or c/phi. If neither flag is set, TerSu, TerCoe and TerFi are not assigned
            ' here and keep whatever sf already held.
            Select Case TRF1_ter_tipo(TRF1_str_punter(itf))
                Case Tipo_Ter.coesivo
                    If TRF1_ter_coe_si(TRF1_str_punter(itf)) Then
                        .Dati.TerSu = 0
                        .Dati.TerCoe = TRF1_ter_coe(TRF1_str_punter(itf))
                        .Dati.TerFi = TRF1_ter_phi(TRF1_str_punter(itf))
                    ElseIf TRF1_ter_su_si(TRF1_str_punter(itf)) Then
                        .Dati.TerSu = TRF1_ter_su(TRF1_str_punter(itf))
                        .Dati.TerCoe = 0
                        .Dati.TerFi = 0
                    End If
                Case Tipo_Ter.roccia
                    If TRF1_ter_qu_si(TRF1_str_punter(itf)) Then
                        .Dati.TerSu = 0
                        .Dati.TerCoe = TRF1_ter_qu(TRF1_str_punter(itf))
                        .Dati.TerFi = 0
                    ElseIf TRF1_ter_coe_si(TRF1_str_punter(itf)) Then
                        .Dati.TerSu = 0
                        .Dati.TerCoe = TRF1_ter_coe(TRF1_str_punter(itf))
                        .Dati.TerFi = TRF1_ter_phi(TRF1_str_punter(itf))
                    End If
                Case Else 'Tipo_Ter.non_coesivo
                    .Dati.TerSu = 0
                    .Dati.TerCoe = TRF1_ter_coe(TRF1_str_punter(itf))
                    .Dati.TerFi = TRF1_ter_phi(TRF1_str_punter(itf))
            End Select
            ' TerZ0 is the base level, raised to the first vertex of poldb_prfV when that vertex
            ' is higher. With a base at -1.5, a vertex at -1.0 gives -1.0 and a vertex at -2.0
            ' gives -1.5.
            Dim p = poldb_prfV.Vertice(0)
            Dim dz = p.y - cp2_cz(3, 0)
            .Dati.TerZ0 = cp2_cz(3, 0) + Max(0, dz)

            .Dati.ControllaOgniDatoInserito = True
        End With

        Return True
    End Function

    ''' <summary>
    ''' Sets the last segment's height so that all the segments add up to the height of the last
    ''' ESG1_elev_conc_h entry, then returns it. For example, a total of 3.0 with segments 1.0 and
    ''' 1.2 gives 0.8. A single segment gets the whole height. The result is negative if the other
    ''' segments already exceed the total.
    ''' </summary>
    Function LunghezzaUltimoTrattoPannello() As Double
        Dim l_tot = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
        Dim tot_ult = 0.0
        For i = 0 To fe_armT_numTratti - 2
            tot_ult += fe_armT_altTratti(i)
        Next
        fe_armT_altTratti(fe_armT_numTratti - 1) = l_tot - tot_ult
        Return fe_armT_altTratti(fe_armT_numTratti - 1)
    End Function
    ''' <summary>
    ''' Does the same for the fe_stf_ segment arrays, using the same total height.
    ''' </summary>
    Function LunghezzaUltimoTrattoPannello_S() As Double
        Dim l_tot = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
        Dim tot_ult = 0.0
        For i = 0 To fe_stf_numTratti - 2
            tot_ult += fe_stf_altTratti(i)
        Next
        fe_stf_altTratti(fe_stf_numTratti - 1) = l_tot - tot_ult
        Return fe_stf_altTratti(fe_stf_numTratti - 1)
    End Function

    ''' <summary>
    ''' Starts at the anchor's elevation, with x taken from the profile at that height. It moves
    ''' horizontally by the free length plus the bonded length times cdb, then rotates that offset
    ''' by the negated inclination in degrees. For example, 5 + 3 × 0.5 gives 6.5.
    ''' </summary>
    Function Pfinaletirante_(itir As Integer, cdb As Double) As G2dPunto
        Dim pfin As G2dPunto
        Dim pinit As G2dPunto
        pinit = New G2dPunto
        pinit.y = ESG1_tirt_z(itir)
        pinit.x = CalcolaXprfV(pinit.y)


        pfin = New G2dPunto
        pfin = pinit.Traslato(ESG1_tirt_Llib(itir) + ESG1_tirt_Lsig(itir) * cdb, 0)
        Dim v As New G2dVettore(pinit, pfin)
        v.Ruota(-ESG1_tirt_incl(itir) * Math.PI / 180)
        pfin = pinit.Traslato(v)
        Return pfin
    End Function

    ''' <summary>
    ''' A value with no matching case returns Nothing, which for an enum return type is its
    ''' zero-valued member, not a null. The same holds for the three converters below.
    ''' </summary>
    Friend Function ConvertiCT_NTC(ct As Sisma_CatTopo) As MideVan.NorNTC17gen18.CategoriaTopografica
        Select Case ct
            Case Sisma_CatTopo.categoria_T1
                Return MideVan.NorNTC17gen18.CategoriaTopografica.T1
            Case Sisma_CatTopo.categoria_T2
                Return MideVan.NorNTC17gen18.CategoriaTopografica.T2
            Case Sisma_CatTopo.categoria_T3
                Return MideVan.NorNTC17gen18.CategoriaTopografica.T3
            Case Sisma_CatTopo.categoria_T4
                Return MideVan.NorNTC17gen18.CategoriaTopografica.T4
            Case Else
                Return Nothing
        End Select
    End Function

    Friend Function ConvertiCS_NTC(cs As Sisma_CatSott) As MideVan.NorNTC17gen18.CategoriaSottosuolo
        Select Case cs
            Case Sisma_CatSott.cat_A
                Return MideVan.NorNTC17gen18.CategoriaSottosuolo.cat_A
            Case Sisma_CatSott.cat_B
                Return MideVan.NorNTC17gen18.CategoriaSottosuolo.cat_B
            Case Sisma_CatSott.cat_C
                Return MideVan.NorNTC17gen18.CategoriaSottosuolo.cat_C
            Case Sisma_CatSott.cat_D
                Return MideVan.NorNTC17gen18.CategoriaSottosuolo.cat_D
            Case Sisma_CatSott.cat_E
                Return MideVan.NorNTC17gen18.CategoriaSottosuolo.cat_E
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' ImpostaSuperfond feeds this result, together with ConvertiCS_EC's, into the EC soil factor
    ''' used for Kh.
    ''' </summary>
    Friend Function ConvertiTS_EC(ts As Sisma_TipoSpettroEC) As MideVan.NorEC8p1v2009.TipoSpettro
        Select Case ts
            Case Sisma_TipoSpettroEC.tipo_1
                Return MideVan.NorEC8p1v2009.TipoSpettro.tipo_1
            Case Sisma_TipoSpettroEC.tipo_2
                Return MideVan.NorEC8p1v2009.TipoSpettro.tipo_2
            Case Else
                Return Nothing
        End Select
    End Function

    Friend Function ConvertiCS_EC(cs As Sisma_CoeTerrEC) As MideVan.NorEC8p1v2009.CategoriaSuolo
        Select Case cs
            Case Sisma_CoeTerrEC.cat_A
                Return MideVan.NorEC8p1v2009.CategoriaSuolo.cat_A
            Case Sisma_CoeTerrEC.cat_B
                Return MideVan.NorEC8p1v2009.CategoriaSuolo.cat_B
            Case Sisma_CoeTerrEC.cat_C
                Return MideVan.NorEC8p1v2009.CategoriaSuolo.cat_C
            Case Sisma_CoeTerrEC.cat_D
                Return MideVan.NorEC8p1v2009.CategoriaSuolo.cat_D
            Case Sisma_CoeTerrEC.cat_E
                Return MideVan.NorEC8p1v2009.CategoriaSuolo.cat_E
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Gives the vertical pressure at elevation zq for case ic. It adds soil weight layer by layer,
    ''' factored by the case's soil and water multipliers, plus the load stress. It returns 0 below
    ''' point 2 of the section or above the top of poldb_prfM_muro. Three regimes are handled: no
    ''' groundwater, a single layer with water, and several layers with water.
    ''' </summary>
    Function CalcolaPressioneTotaleDaQuota_(ByVal zq As Double, ic As Integer) As Double
        Dim pf, pc, yiniz As Double
        Dim i As Integer
        '
        If zq < cp2_cz(2, 0) Then
            Return 0
        End If
        If zq > poldb_prfM_muro.Vertice(0).y Then
            Return 0
        End If
        '
        pf = 0
        ' In caso di terreno senza falda
        If TRF1_fld_si = False Then
            ' Layer tops TRF1_str_h(i) descend with i, so each term (lower - upper) × weight is
            ' negative. With tops 0 and -2, a unit weight of 18, a factor of 1 and zq = -3, layer
            ' 0 adds -36, layer 1 adds -18, and the total is -54.
            For i = 0 To TRF1_str_num - 1
                ' Oltre il piano campagna
                If zq >= poldb_prfM.Vertice(0).y Then
                    pc = CalcolaPressioneCarichiDaQuota_(zq, ic)
                    Return pf + pc
                End If

                ' Primo strato
                If i = 0 Then

                    If TRF1_str_num > 1 Then

                        If zq < TRF1_str_h(i + 1) Then ' Se l'h del prossimo livello è maggiore della quota
                            ' Pressione su tutto lo strato
                            pf += (TRF1_str_h(i + 1) - TRF1_str_h(i)) * (TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                        Else ' Altrimenti voglio solo la pressione fino alla quota
                            pf += (zq - TRF1_str_h(i)) * (TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                            pc = CalcolaPressioneCarichiDaQuota_(zq, ic)
                            Return pf + pc
                        End If
                    Else
                        ' A single layer takes the whole depth from its top down to zq.
                        pf += (zq - TRF1_str_h(i)) * (TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                        pc = CalcolaPressioneCarichiDaQuota_(zq, ic)
                        Return pf + pc
                    End If
                Else

                    ' Ultimo strato
                    If i = TRF1_str_num - 1 Then
                        ' The last layer always takes the remaining depth down to zq. With at
                        ' least one layer, this loop therefore returns before reaching the end of
                        ' the function.
                        pf += (zq - TRF1_str_h(i)) * (TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                        pc = CalcolaPressioneCarichiDaQuota_(zq, ic)

                        Return pf + pc
                    Else

                        ' Strati intermedi
                        If zq <= TRF1_str_h(i) Then
                            If zq > TRF1_str_h(i + 1) Then
                                pf += (zq - TRF1_str_h(i)) * (TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                                pc = CalcolaPressioneCarichiDaQuota_(zq, ic)
                                Return pf + pc
                            Else
                                pf += (TRF1_str_h(i + 1) - TRF1_str_h(i)) * (TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                            End If

                        End If

                    End If

                End If
            Next
            '
        ElseIf TRF1_str_num = 1 Then
            ' Single layer with groundwater: below the water level the submerged part uses
            ' (saturated - dry) × water factor + dry × soil factor.
            If zq < TRF1_fld_h_M Then ' SOTTO LA FALDA

                If zq <= poldb_prfM.Vertice(0).y Then ' SIAMO SOTTO IL P.C.
                    ' When the water level is at or below the layer top, the dry part down to the
                    ' water is added first, then the submerged part down to zq.
                    If TRF1_fld_h_M <= TRF1_str_h(0) Then ' FALDA SOTTO LO SCAVO 
                        pf += (TRF1_fld_h_M - TRF1_str_h(0)) * (TRF1_ter_g_d(TRF1_str_punter(0)) * CAS1_cM_terC(ic))
                        pf += (zq - TRF1_fld_h_M) *
                            ((TRF1_ter_g_s(TRF1_str_punter(0)) - TRF1_ter_g_d(TRF1_str_punter(0))) * CAS1_cM_fldC(ic) +
                             TRF1_ter_g_d(TRF1_str_punter(0)) * CAS1_cM_terC(ic))
                    Else ' FALDA NELLO SCAVO
                        ' When the water stands above the layer top, the water column down to the
                        ' top comes from CalcolaPressioneFaldaDaQuota_ and is negated before being
                        ' added. The whole soil depth is then treated as submerged.
                        pf += -CalcolaPressioneFaldaDaQuota_(TRF1_str_h(0), ic)
                        pf += (zq - TRF1_str_h(0)) * ((TRF1_ter_g_s(TRF1_str_punter(0)) - TRF1_ter_g_d(TRF1_str_punter(0))) * CAS1_cM_fldC(ic) +
                                                      TRF1_ter_g_d(TRF1_str_punter(0)) * CAS1_cM_terC(ic))
                    End If
                Else ' SIAMO OLTRE IL P.C.
                    ' Above ground but below the water level, only the water-column term applies.
                    pf += -CalcolaPressioneFaldaDaQuota_(zq, ic)
                End If
            Else ' SOPRA LA FALDA
                ' Above the water level only dry weight counts, and only while zq is below ground.
                If zq <= poldb_prfM.Vertice(0).y Then
                    pf += (zq - TRF1_str_h(0)) * (TRF1_ter_g_d(TRF1_str_punter(0)) * CAS1_cM_terC(ic))
                End If
            End If
        Else
            ' Terreno stratificato
            If zq < poldb_prfM.Vertice(0).y Then

                ' La falda è prima dello strato 0   
                If TRF1_fld_h_M > TRF1_str_h(0) Then
                    ' A water level above the top of layer 0 adds the water column down to that
                    ' top once, before the layers are summed.
                    pf += -CalcolaPressioneFaldaDaQuota_(TRF1_str_h(0), ic)
                End If
                ' For each layer whose top is above zq, the depth counted runs down to yiniz.
                ' yiniz is zq itself, or the layer bottom when zq lies at or below that bottom, so
                ' each layer contributes at most its own thickness.
                For i = 0 To TRF1_str_num - 1

                    If zq < TRF1_str_h(i) Then
                        yiniz = zq
                        If i < TRF1_str_num - 1 AndAlso zq <= TRF1_str_h(i + 1) Then
                            yiniz = TRF1_str_h(i + 1)
                        End If

                        ' Three cases per layer: water at or above the top makes the whole part
                        ' submerged, water at or below yiniz makes it all dry, and otherwise the
                        ' part is split at the water level. For example, top 0, water -1 and zq -3
                        ' give 1 dry plus 2 submerged.
                        If TRF1_fld_h_M >= TRF1_str_h(i) Then ' LA FALDA è PRIMA DELLO STRATO i   

                            pf += (yiniz - TRF1_str_h(i)) * ((TRF1_ter_g_s(TRF1_str_punter(i)) - TRF1_ter_g_d(TRF1_str_punter(i))) *
                                                             CAS1_cM_fldC(ic) + TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                        ElseIf TRF1_fld_h_M <= yiniz Then ' LA FALDA è BASSA
                            pf += (yiniz - TRF1_str_h(i)) * (TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                        Else ' STRATO COL LIVELLO DELLA FALDA A META
                            pf += (TRF1_fld_h_M - TRF1_str_h(i)) * (TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                            pf += (yiniz - TRF1_fld_h_M) * ((TRF1_ter_g_s(TRF1_str_punter(i)) - TRF1_ter_g_d(TRF1_str_punter(i))) *
                                                            CAS1_cM_fldC(ic) + TRF1_ter_g_d(TRF1_str_punter(i)) * CAS1_cM_terC(ic))
                        End If
                    End If
                Next
            Else
                ' At or above ground level, only the water column is taken.
                pf += -CalcolaPressioneFaldaDaQuota_(zq, ic)
            End If
        End If
        '
        pc = CalcolaPressioneCarichiDaQuota_(zq, ic)
        Return pf + pc
    End Function

    ''' <summary>
    ''' Sums the vertical stress at zq from strip and point loads, each scaled by its case-ic
    ''' factor, and returns the total negated. It returns 0 below point 2 of the section or above
    ''' elevation 0. A load counts only when its reference vertex is at or above zq.
    ''' </summary>
    Function CalcolaPressioneCarichiDaQuota_(ByVal zq As Double, ic As Integer) As Double
        Dim f As Double
        Dim yiniz, a As Double
        Dim j As Integer
        Dim i As Integer
        Dim pn, fx, force As Double

        If zq < cp2_cz(2, 0) Then
            Return 0
        End If
        If zq > 0 Then
            Return 0
        End If
        f = 0
        ' Nastriformi
        If CAR1_Tnas_si Then

            For i = 0 To CAR1_Tnas_num - 1

                force = 0
                fx = 0

                If CAR1_Tnas_rett(i) Then
                    ' A rectangular strip load has its end intensity overwritten with its start
                    ' intensity, and the change is stored in CAR1_Tnas_int1.
                    CAR1_Tnas_int1(i) = CAR1_Tnas_int0(i)
                End If
                force = CAR1_Tnas_int0(i) * CAS1_C_ter_nas(ic, i)
                fx = CAR1_Tnas_int1(i) * CAS1_C_ter_nas(ic, i)

                ' In mode 1 the average intensity is added directly, without any spread with
                ' depth, when the load level is at or above zq.
                If CAR1_Tnas_modo(i) = 1 Then
                    ' Carico in rettangolo
                    If CAR1_Tnas_z(i) >= zq Then
                        f += 0.5 * (force + fx)
                    End If

                Else
                    ' Carico in trapezio (default)
                    a = polfr_N_fri(i).Vertice(0).y - zq
                    If a >= 0 Then
                        f += Geo.SigmaZCaricoNastriformeRet(polfr_N_fri(i).Vertice(0).x + 2.5,
                                                            a, 5.0, force)
                    End If
                    For j = 1 To polfr_N_numfr(i) - 1
                        ' Inner slice intensities are interpolated linearly from start to end: 10
                        ' and 20 over 4 slices give 15 at j = 2.
                        yiniz = (force + (fx - force) / polfr_N_numfr(i) * j)
                        a = polfr_N_fr_i(i, j).Vertice(0).y - zq

                        If a >= 0 Then
                            f += Geo.SigmaZCaricoNastriformeRet(polfr_N_fr_i(i, j).Vertice(0).x,
                                                                a, 10.0, yiniz)
                        End If

                    Next
                    a = polfr_N_frf(i).Vertice(0).y - zq
                    If a >= 0 Then
                        f += Geo.SigmaZCaricoNastriformeRet(polfr_N_frf(i).Vertice(0).x - 2.5,
                                                            a, 5.0, fx)
                    End If
                    '

                End If
            Next
        End If
        ' Puntiformi
        If CAR1_Tpun_si Then

            For i = 0 To CAR1_Tpun_num - 1

                pn = 0
                ' A point load becomes its N times the case factor, and its stress at depth a
                ' comes from Geo.SigmaZCaricoLineare.
                pn = CAR1_Tpun_N(i) * CAS1_C_ter_pun(ic, i)
                a = polfr_P_fr(i).Vertice(0).y - zq
                If a >= 0 Then ' sotto la quota
                    f += Geo.SigmaZCaricoLineare(polfr_P_fr(i).Vertice(0).x,
                                                 a, pn)
                End If
                '

            Next
        End If
        '
        Return -f
    End Function

End Module
