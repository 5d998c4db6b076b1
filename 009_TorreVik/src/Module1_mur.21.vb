' Computes two per-load-case checks along a reinforced-concrete stem and writes the resistances
' and safety factors into shared RIS_ arrays indexed by the case number icas.
' VerificaTaglioInterfaccia walks every elevation station and checks shear across a construction
' interface, using soil pressure, section geometry and stirrups. VerificaArmaturaFissaggio works
' only at station RIS_num_elv - 2. It derives a tension force from a section analysis and compares
' it with the capacities of two groups of fixing bars. Both read module-level geometry (ESG1_,
' se2_, se3_), materials (MAT1_), reinforcement input (fe_) and the NOR_nor code choice, so those
' values need to be in place before either is called.
Option Strict Off
Option Explicit On

Imports System.Math

Imports MideVan.Gen
Imports MideVan.NorEC2p1v2010
Imports MideVan.NorNTC17gen18
Imports p_calsez.pfd_classePrincipale
Imports p_calsez.pfd_classeSezione
Imports p_calsez.pfd_classeComuniGeometriche
Imports p_calsez.materialiCA08_funzioniedati
Imports TorreVik.ModuloCalcolo
Imports TorreVik.PfdGeoSct
Imports TorreVik.FemLocale
Imports IS_MideVanBase.OmniaException

Partial Module Module1_mur


    ''' <summary>
    ''' Fills RIS_sol_elv_STagInVrdi with the interface resistance and RIS_sol_elv_S_TagIn_fs with
    ''' its ratio to the absolute shear RIS_sol_elv_Tag, for each station in case icas; +Infinity
    ''' marks a station where the check does not apply.
    ''' </summary>
    Public Sub VerificaTaglioInterfaccia(ByVal icas As Integer)

        'controllo pressione terreno>0

        Dim eqp_g2t As Double

        Dim StagInt_cc As Double
        Dim StagInt_bidente As Double
        Dim StagInt_Aid As Double
        Dim StagInt_c As Double
        Dim StagInt_fs As Double

        Dim StagInt_IDe As Integer

        Dim StagInt_Ac As Double
        Dim StagInt_psi As Double
        Dim StagInt_fctd As Double
        Dim StagInt_fyd As Double

        Dim StagInt_cls_fcd As Double
        Dim StagInt_angstri As Double
        Dim StagInt_mu As Double
        Dim StagInt_SqdTag As Double

        Dim z1i As Integer
        Dim t1i As Integer
        Dim z1is As Integer
        Dim z1ii As Integer
        Dim pt_Press_Snd As Double
        Dim pt_Press_Cls As Double

        ' Each station is handled on its own, and the per-station variables are reset inside the
        ' loop so that no value carries over from the previous quote.
        For z1i = 0 To RIS_num_elv - 1
            eqp_g2t = RIS_quo_elv(z1i)
            StagInt_fs = 0#
            pt_Press_Snd = 0#
            pt_Press_Cls = 0#
            LeggiPressioniTerrenoDaQuota(eqp_g2t, icas, pt_Press_Snd, pt_Press_Cls)

            ' A soil pressure of at most 1e-6 is treated as no contact, so both outputs become
            ' +Infinity and no section is built.
            If pt_Press_Snd <= 0.000001 Then

                RIS_sol_elv_STagInVrdi(z1i, icas) = Double.PositiveInfinity

                RIS_sol_elv_S_TagIn_fs(z1i, icas) = Double.PositiveInfinity

            Else

                ' These zeros are what remain if the intermediate section below cannot be
                ' computed, so a failed section reads as zero resistance rather than as a skipped
                ' check.
                RIS_sol_elv_STagInVrdi(z1i, icas) = 0

                RIS_sol_elv_S_TagIn_fs(z1i, icas) = 0

                ' A quote that falls outside every segment (-1) is assigned to the last segment,
                ' so the indices read below stay valid.
                t1i = co3_concio_da_z_(eqp_g2t, 0)
                If t1i = -1 Then
                    t1i = ESG1_elev_conc_num - 1
                End If

                z1is = ESG1_elev_punSez_sup(t1i)
                z1ii = ESG1_elev_punSez_inf(t1i)

                Dim StT_d_est_sup, StT_d_est_inf As Double
                co3_estremi_z(t1i, StT_d_est_inf, StT_d_est_sup)

                ' Builds section se2_nro at the exact quote from the section points above and
                ' below; the shape-specific se3_qs_* values used next are read from that section.
                If se3_calcola_sezione_intermedia_(se2_nro, eqp_g2t, z1is, StT_d_est_inf, z1ii, StT_d_est_sup) Then

                    StagInt_cc = 0
                    StagInt_bidente = 0
                    StagInt_c = 0

                    ' The normal stress on the interface is the soil pressure spread over the
                    ' interface width. For example, pressure 20 with Aid 0.6 and width 0.3 gives
                    ' cc = -40 for a symmetric T. The inverted T uses the same formula with a
                    ' positive sign. StagInt_c is a section dimension reduced by cp1_Cprf.
                    Select Case se2_tipo(se2_nro)
                        Case FormaSezione.T_Simmetrica
                            StagInt_Aid = se3_qs_tsi_b_(se2_nro, 0) - se3_qs_tsi_d_(se2_nro, 0)
                            ' When fe_stf_intcls_sb is set, the user width fe_stf_intcls_bi
                            ' replaces the width taken from the geometry; the same choice is
                            ' repeated for each shape.
                            If fe_stf_intcls_sb = True Then
                                StagInt_bidente = fe_stf_intcls_bi
                            Else
                                StagInt_bidente = se3_qs_tsi_d_(se2_nro, 0)
                            End If
                            StagInt_cc = -pt_Press_Snd * StagInt_Aid / StagInt_bidente
                            StagInt_c = se3_qs_tsi_c_(se2_nro, 0) - cp1_Cprf

                        Case FormaSezione.T_Rovescia_Simmetrica
                            StagInt_Aid = se3_qs_trosi_b_(se2_nro, 0)
                            If fe_stf_intcls_sb = True Then
                                StagInt_bidente = fe_stf_intcls_bi
                            Else
                                StagInt_bidente = se3_qs_trosi_d_(se2_nro, 0)
                            End If
                            StagInt_cc = pt_Press_Snd * StagInt_Aid / StagInt_bidente
                            StagInt_c = se3_qs_trosi_c_(se2_nro, 0) - cp1_Cprf

                        Case FormaSezione.T_Doppia_Simmetrica
                            StagInt_Aid = se3_qs_tdosi_e_(se2_nro, 0) - 2 * se3_qs_tdosi_d_(se2_nro, 0)
                            If fe_stf_intcls_sb = True Then
                                StagInt_bidente = fe_stf_intcls_bi
                            Else
                                StagInt_bidente = 2 * se3_qs_tdosi_d_(se2_nro, 0)
                            End If
                            StagInt_cc = -pt_Press_Snd * StagInt_Aid / StagInt_bidente
                            StagInt_c = se3_qs_tdosi_a_(se2_nro, 0) - cp1_Cprf
                        ' Any other section shape gets +Infinity and skips the rest of this
                        ' station through Continue For.
                        Case Else

                            RIS_sol_elv_STagInVrdi(z1i, icas) = Double.PositiveInfinity

                            RIS_sol_elv_S_TagIn_fs(z1i, icas) = Double.PositiveInfinity

                            Continue For
                    End Select

                    StagInt_SqdTag = 0
                    ' Stirrups count only if a stretch is found for the quote and its bar count,
                    ' spacing and diameter are all positive; otherwise the ratio stays 0. For
                    ' example, 2 bars of diameter 12 give Ac = 12*12*PI/4*2 ≈ 226.2, and with
                    ' width 300 and spacing 200 the ratio is 226.2/60000 ≈ 0.00377.
                    StagInt_IDe = TrattoDaQuota_S_(RIS_quo_elv(z1i))

                    If StagInt_IDe >= 0 AndAlso fe_stf_numB_T(StagInt_IDe) > 0 AndAlso fe_stf_pasS_T(StagInt_IDe) > 0 AndAlso fe_stf_diam_T(StagInt_IDe) > 0 Then
                        StagInt_Ac = fe_stf_diam_T(StagInt_IDe) * fe_stf_diam_T(StagInt_IDe) * PI / 4 * fe_stf_numB_T(StagInt_IDe)
                        StagInt_psi = fe_stf_pasS_T(StagInt_IDe)

                        StagInt_SqdTag = StagInt_Ac / (StagInt_bidente * StagInt_psi)
                    End If

                    StagInt_fyd = 0
                    StagInt_fctd = 0
                    StagInt_cls_fcd = 0

                    ' The design steel yield, concrete tensile and concrete compressive strengths
                    ' come from the EC material set or the NTC set, according to NOR_nor; the
                    ' tensile value is derived from fck through each code module.
                    If NOR_nor = NormativaUsata.EC Then
                        StagInt_fyd = MAT1_EC_acc_fyd
                        StagInt_fctd = MideVan.NorEC2p1v2010.ClsFctd(MideVan.NorEC2p1v2010.ClsFctk05(MAT1_EC_cls_fck), MAT1_EC_cls_gammac, 1)
                        StagInt_cls_fcd = MAT1_EC_cls_fcd
                    Else
                        StagInt_fyd = MAT1_NTC_acc_fyd
                        StagInt_fctd = MideVan.NorNTC17gen18.ClsFctd(MideVan.NorNTC17gen18.ClsFctk(MAT1_NTC_cls_fck), MAT1_NTC_cls_gammac)
                        StagInt_cls_fcd = MAT1_NTC_cls_fcd

                    End If

                    StagInt_angstri = fe_stf_intcls_cc
                    StagInt_mu = fe_stf_intcls_mc

                    ' The compression pair (fe_stf_intcls_cc, fe_stf_intcls_mc) is the default; a
                    ' negative cc switches to the tension pair (fe_stf_intcls_ct,
                    ' fe_stf_intcls_mt).
                    If StagInt_cc < 0 Then
                        StagInt_angstri = fe_stf_intcls_ct
                        StagInt_mu = fe_stf_intcls_mt
                    End If

                    Dim noPrTagP_alfatra As Double = 0
                    If NOR_nor = NormativaUsata.EC Then
                        ' The reduction factor is 0.7 times (1 minus NULLO_DIFFER_SOLLEC*fck/250),
                        ' with fck taken from the code selected above.
                        noPrTagP_alfatra = 0.7 * (1 - NULLO_DIFFER_SOLLEC * MAT1_EC_cls_fck / 250)
                    Else
                        noPrTagP_alfatra = 0.7 * (1 - NULLO_DIFFER_SOLLEC * MAT1_NTC_cls_fck / 250)
                    End If

                    ' Returns a resistance per unit area; the literal 90 is passed as the stirrup
                    ' angle argument.
                    StagInt_fs = SluTagClsIntVrdi(StagInt_angstri, StagInt_mu, StagInt_fctd, StagInt_cls_fcd, StagInt_fyd, StagInt_cc, StagInt_SqdTag, 90, noPrTagP_alfatra)

                    ' The resistance force is that stress times the dimension StagInt_c and the
                    ' interface width.
                    RIS_sol_elv_STagInVrdi(z1i, icas) = StagInt_fs * StagInt_c * StagInt_bidente

                    ' A shear within NULLO_DIFFER_SOLLEC of zero gives an infinite safety factor,
                    ' so the division never runs on a near-zero denominator.
                    If Math.Abs(RIS_sol_elv_Tag(z1i, icas)) <= NULLO_DIFFER_SOLLEC Then
                        RIS_sol_elv_S_TagIn_fs(z1i, icas) = Double.PositiveInfinity
                    Else
                        RIS_sol_elv_S_TagIn_fs(z1i, icas) = RIS_sol_elv_STagInVrdi(z1i, icas) / Math.Abs(1 * RIS_sol_elv_Tag(z1i, icas))
                    End If

                End If
            End If

        Next
    End Sub


    ''' <summary>
    ''' Runs only for Tipo_Muro.a_ca walls. It analyses the section at station RIS_num_elv - 2, sums
    ''' the tensile bar forces and stores per case icas the demand split (RIS_AFis_tspt,
    ''' RIS_AFis_ttag), the resistances of bar groups a and b, and their ratios in the _Fstr arrays.
    ''' </summary>
    Public Sub VerificaArmaturaFissaggio(ByVal icas As Integer)

        If ESG1_tipo <> Tipo_Muro.a_ca Then
            Exit Sub
        End If

        Dim ArmF_nds As Integer

        Dim ArmF_pfd As PfdEc2
        Dim ArmF_mat As materiali08_dati

        ArmF_pfd = New PfdEc2(50, 200, 20, 4, 10)
        ArmF_mat = New materiali08_dati

        ArmF_nds = RIS_num_elv - 2

        ' Loads the section and its materials for that quote into ArmF_pfd and ArmF_mat, so the
        ' section analysis below runs on that data.
        prepara_pfd_fusto(RIS_quo_elv(ArmF_nds), icas, False, ArmF_pfd, ArmF_mat)

        Dim ArmF_N, ArmF_T, ArmF_M As Double
        Dim loccalc As Integer

        loccalc = 1

        ' loccalc goes in as 1; if the call sets it to 0, no internal forces are available and the
        ' method leaves every RIS_AFis_ value for this case untouched.
        Call FemLocale.fe3_SollecitazioniFustoDaQuota(RIS_quo_elv(ArmF_nds), RIS_sol_elv_PDo(ArmF_nds), If(FEM_temp_ruosis, 1, 0), ArmF_N, ArmF_T, ArmF_M, loccalc)

        If loccalc = 0 Then
            Exit Sub
        End If

        Dim risAFis_simp As Double = 0

        Dim barri_loc As Integer

        Dim pFer_RisTaE0 As Double

        If ArmF_pfd.nrofer_ec2 > 0 Then

            ' A section-analysis error sets the sum to +Infinity; adding finite bar forces later
            ' leaves it infinite, so the ratios below become zero or NaN.
            Call ArmF_pfd.Ec2_calcolodeformazioni(1)

            If ArmF_pfd.errore_ec2 <> 0 Then
                risAFis_simp = Double.PositiveInfinity
            End If

            ' Only bars whose stress times area is positive add to the total; the other bars are
            ' ignored.
            For barri_loc = 0 To ArmF_pfd.nrofer_ec2 - 1
                pFer_RisTaE0 = ArmF_pfd.utl_sigmaFerro_(barri_loc) * ArmF_pfd.afer_ec2(barri_loc)
                If pFer_RisTaE0 > 0 Then
                    risAFis_simp += pFer_RisTaE0
                End If
            Next
        End If

        Dim t1i As Integer = co3_concio_da_z_(RIS_quo_elv(ArmF_nds), 0)
        If t1i = -1 Then
            t1i = ESG1_elev_conc_num - 1
        End If

        Dim z1is As Integer = ESG1_elev_punSez_sup(t1i)
        Dim z1ii As Integer = ESG1_elev_punSez_inf(t1i)

        RIS_AFis_tspt(icas) = risAFis_simp
        RIS_AFis_ttag(icas) = risAFis_simp

        ' The shape is read at the lower section point. T and inverted T halve the tspt share, and
        ' the double T quarters tspt and halves ttag. Any other shape keeps the full sum in both.
        Select Case se2_tipo(z1ii)
            Case FormaSezione.T_Simmetrica
                RIS_AFis_tspt(icas) *= 0.5
            Case FormaSezione.T_Rovescia_Simmetrica
                RIS_AFis_tspt(icas) *= 0.5
            Case FormaSezione.T_Doppia_Simmetrica
                RIS_AFis_tspt(icas) *= 0.25
                RIS_AFis_ttag(icas) *= 0.5
        End Select

        ' The sign of the axial force N picks bar set 0 (N >= 0) or set 1 (N < 0) for both groups
        ' a and b below.
        RIS_AFis_arm_a_r1(icas) = 0
        RIS_AFis_arm_a_r2(icas) = 0
        RIS_AFis_arm_a_Fstr(icas) = 0

        'armatura rinforzo superiore
        If ArmF_N >= 0 Then
            'calcolo sezione arm fissaggio #0
            RIS_AFis_arm_a_r1(icas) = fe_armF_anccos_arm_a_db0 * fe_armF_anccos_arm_a_db0 * PI / 4
            ' r1 = bar area times bar count times sqrt(fcd*fyd) times alfa. For example, 2 bars of
            ' diameter 16 give 16*16*PI/4*2 ≈ 402.1 before the strength terms.
            RIS_AFis_arm_a_r1(icas) *= fe_armF_anccos_arm_a_nb0
            If NOR_nor = NormativaUsata.EC Then
                RIS_AFis_arm_a_r1(icas) *= Sqrt(MAT1_EC_cls_fcd_fnd_() * MAT1_EC_acc_fyd)
            Else
                RIS_AFis_arm_a_r1(icas) *= Sqrt(MAT1_NTC_cls_fcd_fnd_() * MAT1_NTC_acc_fyd)
            End If
            RIS_AFis_arm_a_r1(icas) *= fe_armF_anccos_arm_a_alfa

            'calcolo sezione con forza F
            RIS_AFis_arm_a_r2(icas) = fe_armF_anccos_arm_a_db0 * fe_armF_anccos_arm_a_db0 * PI / 4
            ' r2 uses the same bar area but multiplies it by fyd alone and by beta.
            RIS_AFis_arm_a_r2(icas) *= fe_armF_anccos_arm_a_nb0
            If NOR_nor = NormativaUsata.EC Then
                RIS_AFis_arm_a_r2(icas) *= MAT1_EC_acc_fyd
            Else
                RIS_AFis_arm_a_r2(icas) *= MAT1_NTC_acc_fyd
            End If
            RIS_AFis_arm_a_r2(icas) *= fe_armF_anccos_arm_a_beta
        Else
            'calcolo sezione arm fissaggio #1
            RIS_AFis_arm_a_r1(icas) = fe_armF_anccos_arm_a_db1 * fe_armF_anccos_arm_a_db1 * PI / 4
            RIS_AFis_arm_a_r1(icas) *= fe_armF_anccos_arm_a_nb1
            If NOR_nor = NormativaUsata.EC Then
                RIS_AFis_arm_a_r1(icas) *= Sqrt(MAT1_EC_cls_fcd_fnd_() * MAT1_EC_acc_fyd)
            Else
                RIS_AFis_arm_a_r1(icas) *= Sqrt(MAT1_NTC_cls_fcd_fnd_() * MAT1_NTC_acc_fyd)
            End If
            RIS_AFis_arm_a_r1(icas) *= fe_armF_anccos_arm_a_alfa

            'calcolo sezione con forza F
            RIS_AFis_arm_a_r2(icas) = fe_armF_anccos_arm_a_db1 * fe_armF_anccos_arm_a_db1 * PI / 4
            RIS_AFis_arm_a_r2(icas) *= fe_armF_anccos_arm_a_nb1
            If NOR_nor = NormativaUsata.EC Then
                RIS_AFis_arm_a_r2(icas) *= MAT1_EC_acc_fyd
            Else
                RIS_AFis_arm_a_r2(icas) *= MAT1_NTC_acc_fyd
            End If
            RIS_AFis_arm_a_r2(icas) *= fe_armF_anccos_arm_a_beta
        End If

        RIS_AFis_arm_b_rt(icas) = 0
        RIS_AFis_arm_b_dft(icas) = 0
        RIS_AFis_arm_b_rft(icas) = 0
        RIS_AFis_arm_b_Fstr(icas) = 0

        'armatura rinforzo par/or
        Dim afis_sa, afis_ps, afis_bw, afis_d As Double

        afis_sa = 0
        afis_ps = 0
        afis_bw = 0
        afis_d = 0

        ' The strut angle is fixed at 45 and the stirrup angle at 90 in the shear calls below.
        Dim afis_cls_angolinv As Double = 45

        'calcolo area armatura
        Dim afis_aar As Double

        afis_aar = 0

        If ArmF_N >= 0 Then
            'calcolo sezione arm fissaggio #0
            afis_sa = fe_armF_anccos_arm_b_ds0 * fe_armF_anccos_arm_b_ds0 * PI / 4
            afis_sa *= fe_armF_anccos_arm_b_nb0
            afis_ps = fe_armF_anccos_arm_b_ps0
            afis_bw = fe_armF_anccos_arm_b_bw0
            afis_d = fe_armF_anccos_arm_b_d0

            afis_aar = fe_armF_anccos_arm_a_db0 * fe_armF_anccos_arm_a_db0 * PI / 4
            afis_aar *= fe_armF_anccos_arm_a_nb0
        Else
            'calcolo sezione arm fissaggio #1
            afis_sa = fe_armF_anccos_arm_b_ds1 * fe_armF_anccos_arm_b_ds1 * PI / 4
            afis_sa *= fe_armF_anccos_arm_b_nb1
            afis_ps = fe_armF_anccos_arm_b_ps1
            afis_bw = fe_armF_anccos_arm_b_bw1
            afis_d = fe_armF_anccos_arm_b_d1

            afis_aar = fe_armF_anccos_arm_a_db1 * fe_armF_anccos_arm_a_db1 * PI / 4
            afis_aar *= fe_armF_anccos_arm_a_nb1
        End If

        ' Only half of the group-a bar area counts toward rft.
        afis_aar *= 0.5

        If NOR_nor = NormativaUsata.EC Then
            ' For EC the shear resistance is the smaller of the stirrup value and the strut limit.
            Dim AFis_tagrds As Double = SluTagArmVrds(MAT1_EC_cls_fck_fnd_(), MAT1_EC_cls_gammac_fnd_(), MAT1_EC_acc_fyk, MAT1_EC_acc_gammaS, afis_sa, afis_ps, afis_bw, afis_d, 90, afis_cls_angolinv, 0)
            Dim AFis_tagrdmax As Double = SluTagArmVrdmax(MAT1_EC_cls_fck_fnd_(), MAT1_EC_cls_gammac_fnd_(), MAT1_EC_acc_fyk, MAT1_EC_acc_gammaS, afis_sa, afis_ps, afis_bw, afis_d, 90, afis_cls_angolinv, 0)

            RIS_AFis_arm_b_rt(icas) = Min(AFis_tagrds, AFis_tagrdmax)
            RIS_AFis_arm_b_dft(icas) = 0.5 * RIS_AFis_ttag(icas)

            RIS_AFis_arm_b_rft(icas) = afis_aar * MAT1_EC_acc_fyd

        Else
            ' For NTC it is the smaller of the concrete-strut value and the stirrup value.
            Dim AFis_tagrcd As Double = SluTagArmVrcd(MAT1_NTC_cls_fck_fnd_(), MAT1_NTC_cls_gammac_fnd_(), afis_bw, afis_d, 90, afis_cls_angolinv, 0)
            Dim AFis_tagrsd As Double = SluTagArmVrsd(MAT1_NTC_acc_fyk, MAT1_NTC_acc_gammaS, afis_sa, afis_ps, afis_d, 90, afis_cls_angolinv)

            RIS_AFis_arm_b_rt(icas) = Math.Min(AFis_tagrcd, AFis_tagrsd)
            ' Under both codes the demand on group b is half of ttag.
            RIS_AFis_arm_b_dft(icas) = 0.5 * RIS_AFis_ttag(icas)

            RIS_AFis_arm_b_rft(icas) = afis_aar * MAT1_NTC_acc_fyd

        End If

        ' +Infinity stays when group a is not provided or when neither alfa nor beta is enabled.
        ' Dividing by a zero tspt gives +Infinity for a positive resistance and NaN for a zero
        ' one.
        RIS_AFis_arm_a_Fstr(icas) = Double.PositiveInfinity
        If fe_armF_anccos_arm_a_si = True Then
            'armatura prevista
            If fe_armF_anccos_arm_a_alfa_si = True OrElse fe_armF_anccos_arm_a_beta_si = True Then
                RIS_AFis_arm_a_Fstr(icas) = 0
                If fe_armF_anccos_arm_a_alfa_si = True AndAlso fe_armF_anccos_arm_a_beta_si = True Then
                    ' With both criteria enabled, the weaker one governs.
                    RIS_AFis_arm_a_Fstr(icas) = Min(RIS_AFis_arm_a_r1(icas), RIS_AFis_arm_a_r2(icas)) / RIS_AFis_tspt(icas)
                ElseIf fe_armF_anccos_arm_a_alfa_si = True Then
                    RIS_AFis_arm_a_Fstr(icas) = RIS_AFis_arm_a_r1(icas) / RIS_AFis_tspt(icas)
                ElseIf fe_armF_anccos_arm_a_beta_si = True Then
                    RIS_AFis_arm_a_Fstr(icas) = RIS_AFis_arm_a_r2(icas) / RIS_AFis_tspt(icas)
                End If

            End If

        End If

        RIS_AFis_arm_b_Fstr(icas) = Double.PositiveInfinity
        If fe_armF_anccos_arm_b_si = True Then
            'armatura prevista
            Dim valstrB1, valstrB2 As Double
            ' The group-b ratio is the smaller of the shear ratio rt/ttag and the bar-force ratio
            ' rft/dft.
            valstrB1 = RIS_AFis_arm_b_rt(icas) / RIS_AFis_ttag(icas)
            valstrB2 = RIS_AFis_arm_b_rft(icas) / RIS_AFis_arm_b_dft(icas)
            RIS_AFis_arm_b_Fstr(icas) = Min(valstrB1, valstrB2)

        End If

    End Sub

End Module
