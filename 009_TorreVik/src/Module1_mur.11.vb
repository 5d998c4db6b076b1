' Resets the stored results of one load combination and builds the default list of load
' combinations. AzzeraRisultati clears a single combination column, index ic, in every result
' array of the module: elevation, wing, foundation and pile sections, displacements, reactions,
' tie-backs, force resultants, bearing capacity, sliding, overturning and global stability.
' ImpostaCasiDefault chooses the EC or NTC builder. ImpostaCasiDefaultNTC first fills the
' coefficient tables, then resets the shared counter CAS1_num and appends cases one at a time, so
' the position of each case depends on which conditions were met before it.
Imports MideVan
Imports MideVan.Geo

Partial Module Module1_mur






    'pressioni di spinta
    'definizione spinta attiva 


    'risultati Capacita portante : 
    ''risultati Capacita portante PaliCalcolo : 
    ' Calcolo Capacita portante Palo Flottante

    ' Calcolo Sicurezza scorrimento
    'Equilibrio al ribaltamento
    'sicurezza capacita portante globale

    Public Sub AzzeraRisultati(ByVal ic As Integer)

        ' Each array group has its own fixed upper bound: 199 for elevation and wing sections, 249
        ' for foundation and displacement, and 19 for piles and tie-backs. A bound above the
        ' declared size throws IndexOutOfRangeException, and a bound below it leaves stale values
        ' in the tail slots. Only column ic is written, so the results of the other combinations
        ' are kept.
        Dim i As Integer
        For i = 0 To 199
            RIS_sol_elv_Nor(i, ic) = 0
            RIS_sol_elv_Mom(i, ic) = 0
            RIS_sol_elv_Tag(i, ic) = 0
        Next
        For i = 0 To 199
            RIS_sol_elv_SMomResPos(i, ic) = 0
            RIS_sol_elv_SMomResNeg(i, ic) = 0
            RIS_sol_elv_S_Mom_fs(i, ic) = 0
            RIS_sol_elv_STagRes(i, ic) = 0
            RIS_sol_elv_STagVrcd(i, ic) = 0
            RIS_sol_elv_STagVrsd(i, ic) = 0
            RIS_sol_elv_S_Tag_fs(i, ic) = 0
            RIS_sol_elv_STagInVrdi(i, ic) = 0
            RIS_sol_elv_S_TagIn_fs(i, ic) = 0
        Next

        For i = 0 To 199

            RIS_sol_elv_TensClsMax(i, ic) = 0
            RIS_sol_elv_TensCls_fs(i, ic) = 0
            RIS_sol_elv_TensAccMax(i, ic) = 0
            RIS_sol_elv_TensAcc_fs(i, ic) = 0
            RIS_sol_elv_Tens_AF_val(i, ic) = 0
            RIS_sol_elv_Tens_AF_fs(i, ic) = 0
        Next

        For i = 0 To 199
            RIS_sol_Ali_Ma_est(i, ic) = 0
            RIS_sol_Ali_Ma_int(i, ic) = 0
            RIS_sol_Ali_Mr_est(i, ic) = 0
            RIS_sol_Ali_Mr_int(i, ic) = 0
            RIS_sol_Ali_Mom_FS(i, ic) = 0
            RIS_sol_Ali_Tag_FS(i, ic) = 0
            RIS_sol_Ali_Tag_ag(i, ic) = 0
            RIS_sol_Ali_Tag_res(i, ic) = 0
        Next
        For i = 0 To 199

            RIS_sol_Ali_fv_ric(i, ic) = 0
            RIS_sol_Ali_fm_ric(i, ic) = 0
        Next

        For i = 0 To 199

            RIS_sol_Ali_TensClsMax(i, ic) = 0
            RIS_sol_Ali_TensCls_fs(i, ic) = 0
            RIS_sol_Ali_TensAccMax(i, ic) = 0
            RIS_sol_Ali_TensAcc_fs(i, ic) = 0
            RIS_sol_Ali_Tens_AF_val(i, ic) = 0
            RIS_sol_Ali_Tens_AF_fs(i, ic) = 0
        Next

        For i = 0 To 199
            RIS_sol_elv_S_Tag_passo_(i, ic) = 0
            RIS_sol_elv_S_Tag_phiR_(i, ic) = 0
            ' Message slots are set to String.Empty rather than to a number, so a cleared slot
            ' holds an empty text instead of Nothing.
            RIS_sol_elv_mex(i, ic) = String.Empty
        Next

        For i = 0 To 249
            RIS_sol_fnd_Nor(i, ic) = 0
            RIS_sol_fnd_Mom(i, ic) = 0
            RIS_sol_fnd_Tag(i, ic) = 0
            RIS_sol_fnd_Pre(i, ic) = 0
            RIS_sol_fnd_SottPre(i, ic) = 0
        Next
        ' These foundation values hold one number per combination, not one per section, so they
        ' sit outside the loops.
        RIS_sol_fnd_daSupFnd_dist(ic) = 0
        RIS_sol_fnd_daSupFnd_H(ic) = 0
        RIS_sol_fnd_daSupFnd_N(ic) = 0
        For i = 0 To 249
            RIS_sol_fnd_SMomResPos(i, ic) = 0
            RIS_sol_fnd_SMomResNeg(i, ic) = 0
            RIS_sol_fnd_S_Mom_fs(i, ic) = 0
            RIS_sol_fnd_STagRes(i, ic) = 0
            RIS_sol_fnd_S_Tag_fs(i, ic) = 0
            RIS_sol_fnd_mex(i, ic) = String.Empty

        Next
        For i = 0 To 249

            RIS_sol_fnd_TensClsMax(i, ic) = 0
            RIS_sol_fnd_TensCls_fs(i, ic) = 0
            RIS_sol_fnd_TensAccMax(i, ic) = 0
            RIS_sol_fnd_TensAcc_fs(i, ic) = 0
            RIS_sol_fnd_Tens_AF_val(i, ic) = 0
            RIS_sol_fnd_Tens_AF_fs(i, ic) = 0

        Next

        ' Pile arrays have three dimensions: shaft s from 0 to 19, section c from 0 to 199, then
        ' the combination. That gives 20 × 200 = 4000 cells per field, so each call makes 48,000
        ' assignments over the twelve fields.
        Dim s, c As Integer
        For s = 0 To 19
            For c = 0 To 199
                RIS_sol_pal_Nor(s, c, ic) = 0
                RIS_sol_pal_Mom(s, c, ic) = 0
                RIS_sol_pal_Tag(s, c, ic) = 0
                RIS_sol_pal_SMomResPos(s, c, ic) = 0
                RIS_sol_pal_SMomResNeg(s, c, ic) = 0
                RIS_sol_pal_S_Mom_fs(s, c, ic) = 0
                RIS_sol_pal_STagRes(s, c, ic) = 0
                RIS_sol_pal_STagVrcd(s, c, ic) = 0
                RIS_sol_pal_STagVrsd(s, c, ic) = 0
                RIS_sol_pal_S_Tag_fs(s, c, ic) = 0
                RIS_sol_pal_SSigId(s, c, ic) = 0
                RIS_sol_pal_S_SigId_fs(s, c, ic) = 0
            Next
        Next

        RIS_def_Max(ic) = 0
        For i = 0 To 249
            RIS_def_Ver(i, ic) = 0
            RIS_def_Ori(i, ic) = 0
        Next

        RIS_ReazVert_F(ic) = 0
        RIS_ReazOriz_F(ic) = 0

        RIS_ReazVert_X(ic) = 0
        RIS_ReazOriz_Y(ic) = 0

        For i = 0 To 9
            RIS_Vin_reaz_h(i, ic) = 0
            RIS_Vin_reaz_m(i, ic) = 0
        Next

        For i = 0 To 19
            RIS_Tir_lef(i, ic) = 0
            RIS_Tir_tma(i, ic) = 0
            RIS_Tir_nor(i, ic) = 0
            RIS_Tir_alfa(i, ic) = 0
            RIS_Tir_ds(i, ic) = 0
            RIS_Tir_Qs(i, ic) = 0

        Next

        For i = 0 To 19
            RIS_Pal_N(i, ic) = 0
            RIS_Pal_M(i, ic) = 0
            RIS_Pal_T(i, ic) = 0
        Next

        For i = 0 To 199
            ris_FT_V(i, ic) = 0
            ris_FT_H(i, ic) = 0
        Next

        For i = 0 To 19
            ' Point arrays hold G2dPunto values, so they are reset to G2dPunto.Zero rather than 0.
            ris_FM_P(i, ic) = G2dPunto.Zero
            ris_FM_V(i, ic) = 0

            ris_FMr_P(i, ic) = G2dPunto.Zero
            ris_FMr_V(i, ic) = 0

        Next

        For i = 0 To 14
            ris_FC_P(i, ic) = G2dPunto.Zero
            ris_FC_V(i, ic) = 0

            ris_FCr_P(i, ic) = G2dPunto.Zero
            ris_FCr_V(i, ic) = 0
        Next

        ris_FF_P(ic) = G2dPunto.Zero
        ris_FF_V(ic) = 0
        ris_FF_X0(ic) = 0
        ris_FF_X1(ic) = 0

        ris_FFr_P(ic) = G2dPunto.Zero
        ris_FFr_V(ic) = 0
        ris_FFr_X0(ic) = 0
        ris_FFr_X1(ic) = 0

        RIS_FT_att_H(ic) = 0
        RIS_FT_att_V(ic) = 0

        RIS_FT_ppb_H(ic) = 0
        RIS_FT_ppb_V(ic) = 0

        RIS_FTr_ppb_H(ic) = 0
        RIS_FTr_ppb_V(ic) = 0

        For i = 0 To 199
            ris_P_V(i, ic) = 0
            ris_P_H(i, ic) = 0
        Next



        RIS_D_Ma(ic) = 0
        RIS_D_Na(ic) = 0
        RIS_D_Ta(ic) = 0
        RIS_D_Mr(ic) = 0
        RIS_D_Nr(ic) = 0
        RIS_D_Tr(ic) = 0
        RIS_D_FS(ic) = 0

        RIS_Cp_QappD(ic) = 0
        RIS_Cp_QappND(ic) = 0
        RIS_Cp_QlimD(ic) = 0
        RIS_Cp_QlimND(ic) = 0
        RIS_Cp_BridD(ic) = 0
        RIS_Cp_BridND(ic) = 0
        RIS_Cp_NlimD(ic) = 0
        RIS_Cp_NlimND(ic) = 0
        RIS_Cp_Fs_d(ic) = 0
        RIS_Cp_Fs_nd(ic) = 0

        RIS_Cp_pal_NTot(ic) = 0
        RIS_Cp_pal_QcTot(ic) = 0
        RIS_Cp_pal_QtTot(ic) = 0

        ' The index order is reversed here: the RIS_Cp_pal_ arrays take ic first and the pile
        ' index second, while RIS_sol_pal_ puts the combination last. Swapping the two indices
        ' would clear the wrong cells or go out of range.
        For c = 0 To 19

            RIS_Cp_pal_Fsc(ic, c) = 0
            RIS_Cp_pal_Fst(ic, c) = 0
            RIS_Cp_pal_N(ic, c) = 0
            RIS_Cp_pal_Qc(ic, c) = 0
            RIS_Cp_pal_Qt(ic, c) = 0
            RIS_Cp_pal_Fstr(ic, c) = 0
            RIS_Cp_pal_T(ic, c) = 0
            RIS_Cp_pal_Tr(ic, c) = 0
        Next

        RIS_Cp_fpp_NTot(ic) = 0
        RIS_Cp_fpp_NlimD(ic) = 0
        RIS_Cp_fpp_NlimND(ic) = 0
        RIS_Cp_fpp_Fs_d(ic) = 0
        RIS_Cp_fpp_Fs_nd(ic) = 0
        'Verifica Scorrimento: 
        RIS_Sc_VappD(ic) = 0
        RIS_Sc_VappND(ic) = 0
        RIS_Sc_VlimND(ic) = 0
        RIS_Sc_VlimD(ic) = 0
        RIS_Sc_Fs_d(ic) = 0
        RIS_Sc_Fs_nd(ic) = 0

        RIS_ER_fs(ic) = 0
        RIS_ER_Mmom_pp_s(ic) = 0
        RIS_ER_Mmom_pt_s(ic) = 0
        RIS_ER_Mmom_am_s(ic) = 0
        RIS_ER_Mmom_am_r(ic) = 0
        RIS_ER_Mmom_an_s(ic) = 0
        RIS_ER_Mmom_st_s(ic) = 0
        RIS_ER_Mmom_st_r(ic) = 0
        RIS_ER_Mmom_s(ic) = 0
        RIS_ER_Mmom_r(ic) = 0


        ' RIS_Sp_ arrays also take ic first; FsCen is cleared over 150 slots and spcx/spcz over
        ' 500.
        For c = 0 To 149
            RIS_Sp_FsCen(ic, c) = 0
        Next
        RIS_Sp_Ic(ic) = 0


        RIS_Sp_Mc(ic) = 0

        RIS_Sp_spnpt(ic) = 0

        For c = 0 To 499
            RIS_Sp_spcx(ic, c) = 0
            RIS_Sp_spcz(ic, c) = 0
        Next

    End Sub

    ''' <summary>
    ''' Only NormativaUsata.EC selects the EC builder; any other value of NOR_nor falls through to
    ''' the NTC builder.
    ''' </summary>
    Public Sub ImpostaCasiDefault()
        If NOR_nor = NormativaUsata.EC Then
            ImpostaCasiDefaultEC()
        Else
            ImpostaCasiDefaultNTC()
        End If
    End Sub

    Public Sub ImpostaCasiDefaultNTC()
        Dim i, c As Integer
        ' The coefficients are filled for all 50 slots, not only for the cases created below. Each
        ' slot gets 1 as the static factor and 0.3 as the seismic factor. The terrain and
        ' structure distributed-load tables get 20 rows each, and the structure point-load table
        ' gets 40.
        For c = 0 To 49
            For i = 0 To 19
                CAS1_C_ter_nas(c, i) = 1
                CAS1_C_ter_nas_sism(c, i) = 0.3
            Next
            For i = 0 To 19
                CAS1_C_ter_pun(c, i) = 1
                CAS1_C_ter_pun_sism(c, i) = 0.3
            Next
            For i = 0 To 19
                CAS1_C_str_nas(c, i) = 1
                CAS1_C_str_nas_sism(c, i) = 0.3
            Next
            For i = 0 To 39
                CAS1_C_str_pun(c, i) = 1
                CAS1_C_str_pun_sism(c, i) = 0.3
            Next

            CAS1_C_str_T(c) = 1
            CAS1_C_str_T_sism(c) = 0.3

            CAS1_C_str_2_T(c) = 1
            CAS1_C_str_2_T_sism(c) = 0.3
            CAS1_C_str_2_T(c) = 1
            CAS1_C_str_2_T_sism(c) = 0.3
        Next

        ' CAS1_num is reset so the list is rebuilt from scratch. Each builder is called after the
        ' increment with CAS1_num - 1, which is the zero-based slot of the new case. Example: A1
        ' always takes slot 0; A2 takes slot 1 only when it is created, otherwise the next case
        ' takes slot 1.
        CAS1_num = 0


        'SLU_A1
        CAS1_num = CAS1_num + 1
        ' Each case gets Italian, English and French labels together with g_dp.CodiceLingua, and
        ' the last argument tags the case with NormativaUsata.NTC.
        ImpostaCasoSluA1(CAS1_num - 1, "STR", lin_txt_("SLU A1+M1+R3", "ULS A1+M1+R3", "ELU A1+M1+R3", g_dp.CodiceLingua), NormativaUsata.NTC)

        'SLU_A2
        If STB1_Ctr_num > 0 Then
            CAS1_num = CAS1_num + 1
            ImpostaCasoSluA2(CAS1_num - 1, "GEO", lin_txt_("SLU A2+M2+R2", "ULS A2+M2+R2", "ELU A2+M2+R2", g_dp.CodiceLingua), NormativaUsata.NTC)
        End If
        'SLV e SLD sismici
        If (SSM1_Si) Then

            ' If both vertical seismic coefficients for SLV are zero, one case is created with
            ' mode argument 2. Otherwise two cases are created, upward (0) and downward (1), so
            ' the vertical component is checked in both directions.
            If (SSm1_kvv = 0 And SSm1_kvv_sg = 0) Then

                CAS1_num = CAS1_num + 1
                ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLV, lin_txt_("SLV", "SLV", "SLV", g_dp.CodiceLingua), lin_txt_("Sisma_1+1+R", "Seism_1+1+R", "Sisme_1+1+R", g_dp.CodiceLingua), 2, NormativaUsata.NTC)

            Else

                CAS1_num = CAS1_num + 1
                ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLV, lin_txt_("SLV_SISMA_SU", "SLV_SEISM_UP", "SLV_SISME_HAUT", g_dp.CodiceLingua), lin_txt_("Sisma_1+1+R_Su", "Seism_1+1+R_Up", "Sisme_1+1+R_Haut", g_dp.CodiceLingua), 0, NormativaUsata.NTC)

                CAS1_num = CAS1_num + 1
                ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLV, lin_txt_("SLV_SISMA_GIU", "SLV_SEISM_DOWN", "SLV_SISME_BAS", g_dp.CodiceLingua), lin_txt_("Sisma_1+1+R_Giu", "Seism_1+1+R_Down", "Sisme_1+1+R_Bas", g_dp.CodiceLingua), 1, NormativaUsata.NTC)

            End If


            ' SLD follows the same rule with SSm1_kvd and SSm1_kvd_sg. Example: with A2 present,
            ' kvv nonzero and kvd zero, the slots are A1 0, A2 1, SLV up 2, SLV down 3, SLD 4.
            If (SSm1_kvd = 0 And SSm1_kvd_sg = 0) Then

                CAS1_num = CAS1_num + 1
                ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLD, lin_txt_("SLD", "SLD", "SLD", g_dp.CodiceLingua), lin_txt_("Sisma_1+1+R", "Seism_1+1+R", "Sisme_1+1+R", g_dp.CodiceLingua), 2, NormativaUsata.NTC)

            Else

                CAS1_num = CAS1_num + 1
                ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLD, lin_txt_("SLD_SISMA_SU", "SLD_SEISM_UP", "SLD_SISME_HAUT", g_dp.CodiceLingua), lin_txt_("Sisma_1+1+R_Su", "Seism_1+1+R_Up", "Sisme_1+1+R_Haut", g_dp.CodiceLingua), 0, NormativaUsata.NTC)

                CAS1_num = CAS1_num + 1
                ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLD, lin_txt_("SLD_SISMA_GIU", "SLD_SEISM_DOWN", "SLD_SISME_BAS", g_dp.CodiceLingua), lin_txt_("Sisma_1+1+R_Giu", "Seism_1+1+R_Down", "Sisme_1+1+R_Bas", g_dp.CodiceLingua), 1, NormativaUsata.NTC)

            End If


        End If
        'Eccezionale 
        If (NumeroCarichiTipo(Tipo_CarT.eccezionale) > 0) Then

            CAS1_num = CAS1_num + 1

            ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU, lin_txt_("STR_ECCEZIONALE", "STR_ACCIDENTAL", "STR_ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Str_Eccezionale (appr.2)", "ULS_Str_Accidental (appr.2)", "ELU_Str_Accidentelle (appr.2)", g_dp.CodiceLingua), NormativaUsata.NTC)

            If STB1_Ctr_num > 0 Then

                CAS1_num = CAS1_num + 1
                ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU_GEO, lin_txt_("GEO_ECCEZIONALE", "GEO_ACCIDENTAL", "GEO_ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Geo_Eccezionale (appr.2)", "ULS_Geo_Accidental (appr.2)", "ULS_Geo_Accidentelle (appr.2)", g_dp.CodiceLingua), NormativaUsata.NTC)
            End If

            CAS1_num = CAS1_num + 1
            ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("EQU_ECCEZIONALE", "EQU_ACCIDENTAL", "EQU_ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Eccezionale (per equilibrio)", "ULS_Equ_Accidental (for equilibrium)", "ELU_Equ_Accidentelle (pout l'équilibre)", g_dp.CodiceLingua), NormativaUsata.NTC)

        End If
        'SLE Muro cemento armato
        If (ESG1_tipo = Tipo_Muro.a_ca) Then
            CAS1_num = CAS1_num + 1
            ImpostaCasoSleCaratteristica(CAS1_num - 1, lin_txt_("RARA", "SLS_CHAR", "ELS_CAR", g_dp.CodiceLingua), lin_txt_("SLE caratteristica (rara)", "SLS - Characteristic combination", "ELS - Caractéristique", g_dp.CodiceLingua), NormativaUsata.NTC)

            CAS1_num = CAS1_num + 1
            ImpostaCasoSleFreq(CAS1_num - 1, lin_txt_("FREQ.", "SLS_FREQ", "ELS_FREQ", g_dp.CodiceLingua), lin_txt_("SLE frequente", "SLS - Frequent combination", "ELS - Fréquente", g_dp.CodiceLingua), NormativaUsata.NTC)

            CAS1_num = CAS1_num + 1
            ImpostaCasoSleQuPerm(CAS1_num - 1, lin_txt_("Q.PERM.", "SLS_QPER", "ELS_QPER", g_dp.CodiceLingua), lin_txt_("SLE quasi permanente", "SLS - Quasi-permanent combination", "ELS - Quasi permanente", g_dp.CodiceLingua), NormativaUsata.NTC)

        End If

    End Sub

End Module
