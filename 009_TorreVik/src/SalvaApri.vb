' Writes the program's whole in-memory project state to a named file through AppSalvaFile.
' FileSalva opens a save session with IniziaSalvataggio, hands each module-level value to
' SalvaValore as a string key plus the value (and, for array entries, the zero-based indices), and
' then calls TerminaSalvataggio to close the session. Variable-length groups all follow one
' pattern: a count is written first, then a loop writes indices 0 to count-1, and nested loops
' read per-item counts such as se2_ncon and fe1_nrover. The CAS1 block sizes its inner loops from
' the CAR1 counts, so those counts must already be set when the routine runs.
Imports MideVan

Partial Module SalvaApri

    ''' <summary>
    ''' Reads the shared module state and writes it out, returning nothing and changing none of the
    ''' saved variables. No write in the routine depends on a flag or a condition: each _si switch
    ''' is stored as a plain value, and the values beneath it are stored whether the switch is on or
    ''' off. Only the repeated groups vary in length, and each is bounded by a count variable. The
    ''' arrays behind a group must therefore have at least as many elements as its count, or the
    ''' indexing raises IndexOutOfRangeException before the save completes.
    ''' </summary>
    Public Sub FileSalva(ByVal nomefile As String)

        ' Loop counters, each used by one repeated group; iCon and iVer serve the second and third
        ' levels of the se2 nesting, and iVert is the inner vertex counter under iFor.
        Dim iConc, iSez, iCon, iVer, iFor, iVert, iStf, iAtf, iArmT As Integer
        ' Counters for the ESG1 mensM, mensV, pali, spt, tirt and bulb loops and the CAR1 Tnas,
        ' Tpun and Spun loops.
        Dim iMensM, iMensV, iPalo, iSpt, iTirt, iSva, iTnas, iTpun, iSpun As Integer
        ' iCas drives the CAS1 loop, and iTerNas, iTerPun, iStrNas and iStrPun are its four inner
        ' counters; iVinc, iPrfM, iPrfV, iStr, iTer and iCtr serve the VINC1, TRF1 and STB1 loops.
        Dim iCas, iTerNas, iTerPun, iStrNas, iStrPun, iVinc, iPrfM, iPrfV, iStr, iTer, iCtr As Integer
        ' Must come first: it opens the session that every following SalvaValore writes into,
        ' passing the target file name, the fixed tag "TorreVik" and g_dp.Release. If this call
        ' raises an exception, the routine exits before any value is written.
        AppSalvaFile.IniziaSalvataggio(nomefile, "TorreVik", g_dp.Release)

        ' The DG1 block is seven scalars with no index arguments. The key is a literal, not
        ' derived from the variable, so renaming a variable leaves the stored key unchanged until
        ' the literal is edited too.
        AppSalvaFile.SalvaValore("DG1_descprg", DG1_descprg)
        AppSalvaFile.SalvaValore("DG1_commit", DG1_commit)
        AppSalvaFile.SalvaValore("DG1_locsito", DG1_locsito)
        AppSalvaFile.SalvaValore("DG1_proget", DG1_proget)
        AppSalvaFile.SalvaValore("DG1_dirlav", DG1_dirlav)
        AppSalvaFile.SalvaValore("DG1_impresa", DG1_impresa)
        AppSalvaFile.SalvaValore("DG1_filogo", DG1_filogo)


        ' The _nv, _val and plain forms of intmod, and the plain and _val forms of lngMur, are
        ' separate keys, so all of them are written together on every save.
        AppSalvaFile.SalvaValore("ESG1_tipo", ESG1_tipo)
        AppSalvaFile.SalvaValore("ESG1_intmod_nv", ESG1_intmod_nv)
        AppSalvaFile.SalvaValore("ESG1_intmod", ESG1_intmod)
        AppSalvaFile.SalvaValore("ESG1_intmod_val", ESG1_intmod_val)
        AppSalvaFile.SalvaValore("ESG1_lngMur", ESG1_lngMur)
        AppSalvaFile.SalvaValore("ESG1_lngMur_val", ESG1_lngMur_val)
        AppSalvaFile.SalvaValore("ESG1_terCap_att", ESG1_terCap_att)
        AppSalvaFile.SalvaValore("ESG1_terCap_ind", ESG1_terCap_ind)
        AppSalvaFile.SalvaValore("ESG1_elev_conc_z_pf", ESG1_elev_conc_z_pf)
        ' Writing the count ahead of its loop puts the number of indexed entries in the file just
        ' before them. With a count of 3, the loop below writes indices 0, 1 and 2 of each of the
        ' five arrays, fifteen calls in all.
        AppSalvaFile.SalvaValore("ESG1_elev_conc_num", ESG1_elev_conc_num)

        ' With the count at 0 the range 0 To -1 is empty and the body runs no times, so an empty
        ' group is stored as its count alone; a negative count behaves the same way.
        For iConc = 0 To ESG1_elev_conc_num - 1
            ' The five arrays are parallel: one iConc selects the matching element of each and is
            ' passed as the trailing index argument. Elements past count-1 are not written even if
            ' the arrays are larger.
            AppSalvaFile.SalvaValore("ESG1_elev_conc_h", ESG1_elev_conc_h(iConc), iConc)
            AppSalvaFile.SalvaValore("ESG1_elev_conc_y1", ESG1_elev_conc_y1(iConc), iConc)
            AppSalvaFile.SalvaValore("ESG1_elev_conc_y2", ESG1_elev_conc_y2(iConc), iConc)
            AppSalvaFile.SalvaValore("ESG1_elev_punSez_inf", ESG1_elev_punSez_inf(iConc), iConc)
            AppSalvaFile.SalvaValore("ESG1_elev_punSez_sup", ESG1_elev_punSez_sup(iConc), iConc)
        Next

        ' These two scalars follow the loop but do not depend on it, so they are written even when
        ' the elevation group is empty.
        AppSalvaFile.SalvaValore("ESG1_elev_filo_tipo", ESG1_elev_filo_tipo)
        AppSalvaFile.SalvaValore("ESG1_elev_filo_deltay", ESG1_elev_filo_deltay)
        '------------------------------------------------------------------------------------------- 	se2_nro()
        AppSalvaFile.SalvaValore("se2_nro", se2_nro)
        ' Three-level nesting: each section writes its own se2_ncon(iSez) before looping over
        ' those entries, and each entry writes se2_nver(iSez, iCon) before its vertices. Every
        ' inner count therefore appears in the file ahead of the values it bounds.
        For iSez = 0 To se2_nro - 1
            AppSalvaFile.SalvaValore("se2_tipo", se2_tipo(iSez), iSez)
            AppSalvaFile.SalvaValore("se2_descr", se2_descr(iSez), iSez)
            AppSalvaFile.SalvaValore("se2_bw", se2_bw(iSez), iSez)
            AppSalvaFile.SalvaValore("se2_ncon", se2_ncon(iSez), iSez)
            ' The bound is taken per section, so sections can hold different numbers of entries;
            ' the 2-D arrays must be sized for the largest se2_ncon value across all sections.
            For iCon = 0 To se2_ncon(iSez) - 1
                AppSalvaFile.SalvaValore("se2_tcon", se2_tcon(iSez, iCon), iSez, iCon)
                AppSalvaFile.SalvaValore("se2_pmat", se2_pmat(iSez, iCon), iSez, iCon)
                AppSalvaFile.SalvaValore("se2_nver", se2_nver(iSez, iCon), iSez, iCon)
                ' Worked example: with se2_nro = 1, se2_ncon(0) = 2, se2_nver(0,0) = 3 and
                ' se2_nver(0,1) = 1, vertex keys are written for (0,0,0), (0,0,1), (0,0,2) and
                ' (0,1,0). That is four triplets of zver, yver and rver, twelve calls in total.
                For iVer = 0 To se2_nver(iSez, iCon) - 1
                    ' The vertex arrays take all three counters both as array indices and as
                    ' trailing arguments, the deepest indexing in the routine; their third
                    ' dimension must fit the largest se2_nver value.
                    AppSalvaFile.SalvaValore("se2_zver", se2_zver(iSez, iCon, iVer), iSez, iCon, iVer)
                    AppSalvaFile.SalvaValore("se2_yver", se2_yver(iSez, iCon, iVer), iSez, iCon, iVer)
                    AppSalvaFile.SalvaValore("se2_rver", se2_rver(iSez, iCon, iVer), iSez, iCon, iVer)
                Next
            Next
        Next

        '------------------------------------------------------------------------------------------- 	cp1()

        AppSalvaFile.SalvaValore("cp1_Cprf", cp1_Cprf)
        ' fe1_nrofor bounds the outer loop. Inside it, each item writes its vertex count first,
        ' then its vertex coordinates, and only then its own scalar values.
        AppSalvaFile.SalvaValore("fe1_nrofor", fe1_nrofor)
        For iFor = 0 To fe1_nrofor - 1
            AppSalvaFile.SalvaValore("fe1_nrover", fe1_nrover(iFor), iFor)
            ' Coordinates carry two indices, item then vertex. With fe1_nrover(0) = 2 and
            ' fe1_nrover(1) = 1, X, Y and Z are written for (0,0), (0,1) and (1,0), nine calls.
            For iVert = 0 To fe1_nrover(iFor) - 1
                AppSalvaFile.SalvaValore("fe1_Xfor", fe1_Xfor(iFor, iVert), iFor, iVert)
                AppSalvaFile.SalvaValore("fe1_Yfor", fe1_Yfor(iFor, iVert), iFor, iVert)
                AppSalvaFile.SalvaValore("fe1_Zfor", fe1_Zfor(iFor, iVert), iFor, iVert)
            Next
            ' Thirteen single-index values per item, written after all of that item's vertices;
            ' three items give 39 calls besides the vertex ones.
            AppSalvaFile.SalvaValore("fe1_diamet", fe1_diamet(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_nrofer", fe1_nrofer(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_Xfin", fe1_Xfin(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_Yfin", fe1_Yfin(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_Zfin", fe1_Zfin(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_regcaI", fe1_regcaI(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_regcaF", fe1_regcaF(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_contin", fe1_contin(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_gruppo", fe1_gruppo(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_tipfer", fe1_tipfer(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_etiche", fe1_etiche(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_Xesp", fe1_Xesp(iFor), iFor)
            AppSalvaFile.SalvaValore("fe1_Zesp", fe1_Zesp(iFor), iFor)
        Next
        ' feD_diam and feD_num sit outside the fe1 loop and are written once, whatever fe1_nrofor
        ' is.
        AppSalvaFile.SalvaValore("feD_diam", feD_diam)
        AppSalvaFile.SalvaValore("feD_num", feD_num)

        '------------------------------------------------------------------------------------------- 	fe1
        AppSalvaFile.SalvaValore("fe_stf_numTratti", fe_stf_numTratti)
        ' fe_stf_numTratti is saved just before it bounds this four-key loop; two segments give
        ' eight calls, indices 0 and 1 of each array.
        For iStf = 0 To fe_stf_numTratti - 1
            AppSalvaFile.SalvaValore("fe_stf_numB_T", fe_stf_numB_T(iStf), iStf)
            AppSalvaFile.SalvaValore("fe_stf_pasS_T", fe_stf_pasS_T(iStf), iStf)
            AppSalvaFile.SalvaValore("fe_stf_diam_T", fe_stf_diam_T(iStf), iStf)
            AppSalvaFile.SalvaValore("fe_stf_altTratti", fe_stf_altTratti(iStf), iStf)
        Next
        ' The fe_stf switch and its seven intcls values follow the segment loop and do not depend
        ' on it, so they are saved even with zero segments.
        AppSalvaFile.SalvaValore("fe_stf_si", fe_stf_si)
        AppSalvaFile.SalvaValore("fe_stf_intcls_si", fe_stf_intcls_si)
        AppSalvaFile.SalvaValore("fe_stf_intcls_cc", fe_stf_intcls_cc)
        AppSalvaFile.SalvaValore("fe_stf_intcls_mc", fe_stf_intcls_mc)
        AppSalvaFile.SalvaValore("fe_stf_intcls_ct", fe_stf_intcls_ct)
        AppSalvaFile.SalvaValore("fe_stf_intcls_mt", fe_stf_intcls_mt)
        AppSalvaFile.SalvaValore("fe_stf_intcls_sb", fe_stf_intcls_sb)
        AppSalvaFile.SalvaValore("fe_stf_intcls_bi", fe_stf_intcls_bi)
        ' Unlike the other groups, this range is fixed at two entries, 0 and 1, and no count key
        ' is written. The fe_atf arrays need at least two elements, and any change to their size
        ' must be matched in this literal range.
        For iAtf = 0 To 1
            AppSalvaFile.SalvaValore("fe_atf_numB", fe_atf_numB(iAtf), iAtf)
            AppSalvaFile.SalvaValore("fe_atf_pasS", fe_atf_pasS(iAtf), iAtf)
            AppSalvaFile.SalvaValore("fe_atf_diam", fe_atf_diam(iAtf), iAtf)
        Next
        AppSalvaFile.SalvaValore("fe_atf_si", fe_atf_si)

        ' A flat run of 21 scalar keys: the anccos switch, nine keys under the _a prefix and
        ' eleven under the _b prefix. The _a and _b values are saved whether or not their _si
        ' flags are set.
        AppSalvaFile.SalvaValore("fe_armF_anccos_si", fe_armF_anccos_si)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_a_si", fe_armF_anccos_arm_a_si)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_a_nb0", fe_armF_anccos_arm_a_nb0)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_a_db0", fe_armF_anccos_arm_a_db0)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_a_nb1", fe_armF_anccos_arm_a_nb1)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_a_db1", fe_armF_anccos_arm_a_db1)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_a_alfa_si", fe_armF_anccos_arm_a_alfa_si)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_a_alfa", fe_armF_anccos_arm_a_alfa)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_a_beta_si", fe_armF_anccos_arm_a_beta_si)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_a_beta", fe_armF_anccos_arm_a_beta)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_si", fe_armF_anccos_arm_b_si)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_nb0", fe_armF_anccos_arm_b_nb0)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_ps0", fe_armF_anccos_arm_b_ps0)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_ds0", fe_armF_anccos_arm_b_ds0)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_bw0", fe_armF_anccos_arm_b_bw0)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_d0", fe_armF_anccos_arm_b_d0)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_nb1", fe_armF_anccos_arm_b_nb1)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_ps1", fe_armF_anccos_arm_b_ps1)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_ds1", fe_armF_anccos_arm_b_ds1)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_bw1", fe_armF_anccos_arm_b_bw1)
        AppSalvaFile.SalvaValore("fe_armF_anccos_arm_b_d1", fe_armF_anccos_arm_b_d1)
        ' fe_armT_numTratti is written just ahead of the five-key loop it bounds; three segments
        ' give fifteen calls.
        AppSalvaFile.SalvaValore("fe_armT_numTratti", fe_armT_numTratti)
        For iArmT = 0 To fe_armT_numTratti - 1
            AppSalvaFile.SalvaValore("fe_armT_M_diamT", fe_armT_M_diamT(iArmT), iArmT)
            AppSalvaFile.SalvaValore("fe_armT_M_passoT", fe_armT_M_passoT(iArmT), iArmT)
            AppSalvaFile.SalvaValore("fe_armT_V_diamT", fe_armT_V_diamT(iArmT), iArmT)
            AppSalvaFile.SalvaValore("fe_armT_V_passoT", fe_armT_V_passoT(iArmT), iArmT)
            AppSalvaFile.SalvaValore("fe_armT_altTratti", fe_armT_altTratti(iArmT), iArmT)
        Next
        ' The fe_armT switch and cprf value follow the loop and are written even when the segment
        ' count is 0.
        AppSalvaFile.SalvaValore("fe_armT_si", fe_armT_si)
        AppSalvaFile.SalvaValore("fe_armT_cprf", fe_armT_cprf)
        '------------------------------------------------------------------------------------------- 	bk_c()
        AppSalvaFile.SalvaValore("bk_c_5_B", bk_c_5_B)
        ' Twenty bk_c scalars in four runs. The A, C, D, F, G and H suffixes with 2 and 3 are the
        ' full key set written, so any new member needs its own call here.
        AppSalvaFile.SalvaValore("bk_c_5_h0", bk_c_5_h0)
        AppSalvaFile.SalvaValore("bk_c_5_h1", bk_c_5_h1)

        AppSalvaFile.SalvaValore("bk_c_5_A0", bk_c_5_A0)
        AppSalvaFile.SalvaValore("bk_c_5_A2", bk_c_5_A2)
        AppSalvaFile.SalvaValore("bk_c_5_C2", bk_c_5_C2)
        AppSalvaFile.SalvaValore("bk_c_5_D2", bk_c_5_D2)
        AppSalvaFile.SalvaValore("bk_c_5_F2", bk_c_5_F2)
        AppSalvaFile.SalvaValore("bk_c_5_G2", bk_c_5_G2)
        AppSalvaFile.SalvaValore("bk_c_5_H2", bk_c_5_H2)

        AppSalvaFile.SalvaValore("bk_c_5_A3", bk_c_5_A3)
        AppSalvaFile.SalvaValore("bk_c_5_C3", bk_c_5_C3)
        AppSalvaFile.SalvaValore("bk_c_5_D3", bk_c_5_D3)
        AppSalvaFile.SalvaValore("bk_c_5_F3", bk_c_5_F3)
        AppSalvaFile.SalvaValore("bk_c_5_G3", bk_c_5_G3)
        AppSalvaFile.SalvaValore("bk_c_5_H3", bk_c_5_H3)

        AppSalvaFile.SalvaValore("bk_c_icl", bk_c_icl)
        AppSalvaFile.SalvaValore("bk_c_perc", bk_c_perc)
        AppSalvaFile.SalvaValore("bk_c_Cicl", bk_c_Cicl)
        AppSalvaFile.SalvaValore("bk_c_Cperc", bk_c_Cperc)


        '------------------------------------------------------------------------------------------- 	RIS_CtrV
        AppSalvaFile.SalvaValore("RIS_C_u_cls", RIS_C_u_cls)
        ' Two result values are stored alongside the inputs; a save captures RIS_C_u_cls and
        ' RIS_C_u_acc as they stand at the moment of the call, with no recomputation here.
        AppSalvaFile.SalvaValore("RIS_C_u_acc", RIS_C_u_acc)
        '------------------------------------------------------------------------------------------- 	ESG1_mensF()

        AppSalvaFile.SalvaValore("ESG1_mensF_tipo", ESG1_mensF_tipo)
        ' The mensF block writes all three variants after the tipo key: four _0_ values, eight _1_
        ' values and nine _2_ values, 22 keys in all. Each is written no matter which tipo is
        ' selected.
        AppSalvaFile.SalvaValore("ESG1_mensF_0_ls", ESG1_mensF_0_ls)
        AppSalvaFile.SalvaValore("ESG1_mensF_0_c", ESG1_mensF_0_c)
        AppSalvaFile.SalvaValore("ESG1_mensF_0_g", ESG1_mensF_0_g)
        AppSalvaFile.SalvaValore("ESG1_mensF_0_h", ESG1_mensF_0_h)
        AppSalvaFile.SalvaValore("ESG1_mensF_1_c", ESG1_mensF_1_c)
        AppSalvaFile.SalvaValore("ESG1_mensF_1_d", ESG1_mensF_1_d)
        AppSalvaFile.SalvaValore("ESG1_mensF_1_g", ESG1_mensF_1_g)
        AppSalvaFile.SalvaValore("ESG1_mensF_1_h", ESG1_mensF_1_h)
        AppSalvaFile.SalvaValore("ESG1_mensF_1_ls", ESG1_mensF_1_ls)
        AppSalvaFile.SalvaValore("ESG1_mensF_1_e", ESG1_mensF_1_e)
        AppSalvaFile.SalvaValore("ESG1_mensF_1_f", ESG1_mensF_1_f)
        AppSalvaFile.SalvaValore("ESG1_mensF_1_dmv", ESG1_mensF_1_dmv)
        AppSalvaFile.SalvaValore("ESG1_mensF_2_c", ESG1_mensF_2_c)
        AppSalvaFile.SalvaValore("ESG1_mensF_2_g", ESG1_mensF_2_g)
        AppSalvaFile.SalvaValore("ESG1_mensF_2_h", ESG1_mensF_2_h)
        AppSalvaFile.SalvaValore("ESG1_mensF_2_ls", ESG1_mensF_2_ls)
        AppSalvaFile.SalvaValore("ESG1_mensF_2_e", ESG1_mensF_2_e)
        AppSalvaFile.SalvaValore("ESG1_mensF_2_im", ESG1_mensF_2_im)
        AppSalvaFile.SalvaValore("ESG1_mensF_2_is", ESG1_mensF_2_is)
        AppSalvaFile.SalvaValore("ESG1_mensF_2_iv", ESG1_mensF_2_iv)
        AppSalvaFile.SalvaValore("ESG1_mensF_2_dmv", ESG1_mensF_2_dmv)
        ' The magr values are scalars between the mensF block and the mensM loop and depend on
        ' neither.
        AppSalvaFile.SalvaValore("ESG1_magr_spes", ESG1_magr_spes)
        AppSalvaFile.SalvaValore("ESG1_magr_fuor", ESG1_magr_fuor)
        AppSalvaFile.SalvaValore("ESG1_magr_si", ESG1_magr_si)
        ' mensM and mensV share one layout of seven indexed keys per entry. Each count is written
        ' just before its own loop, so two entries in a group give 14 calls.
        AppSalvaFile.SalvaValore("ESG1_mensM_num", ESG1_mensM_num)
        For iMensM = 0 To ESG1_mensM_num - 1
            AppSalvaFile.SalvaValore("ESG1_mensM_NaM", ESG1_mensM_NaM(iMensM), iMensM)
            AppSalvaFile.SalvaValore("ESG1_mensM_z_0", ESG1_mensM_z_0(iMensM), iMensM)
            AppSalvaFile.SalvaValore("ESG1_mensM_h_0", ESG1_mensM_h_0(iMensM), iMensM)
            AppSalvaFile.SalvaValore("ESG1_mensM_z_1", ESG1_mensM_z_1(iMensM), iMensM)
            AppSalvaFile.SalvaValore("ESG1_mensM_h_1", ESG1_mensM_h_1(iMensM), iMensM)
            AppSalvaFile.SalvaValore("ESG1_mensM_sps", ESG1_mensM_sps(iMensM), iMensM)
            AppSalvaFile.SalvaValore("ESG1_mensM_lun", ESG1_mensM_lun(iMensM), iMensM)
        Next
        ' This loop mirrors the mensM loop key for key under the mensV prefix. A field added to
        ' one needs the same call in the other for the two layouts to stay parallel.
        AppSalvaFile.SalvaValore("ESG1_mensV_num", ESG1_mensV_num)
        For iMensV = 0 To ESG1_mensV_num - 1
            AppSalvaFile.SalvaValore("ESG1_mensV_NaM", ESG1_mensV_NaM(iMensV), iMensV)
            AppSalvaFile.SalvaValore("ESG1_mensV_z_0", ESG1_mensV_z_0(iMensV), iMensV)
            AppSalvaFile.SalvaValore("ESG1_mensV_h_0", ESG1_mensV_h_0(iMensV), iMensV)
            AppSalvaFile.SalvaValore("ESG1_mensV_z_1", ESG1_mensV_z_1(iMensV), iMensV)
            AppSalvaFile.SalvaValore("ESG1_mensV_h_1", ESG1_mensV_h_1(iMensV), iMensV)
            AppSalvaFile.SalvaValore("ESG1_mensV_sps", ESG1_mensV_sps(iMensV), iMensV)
            AppSalvaFile.SalvaValore("ESG1_mensV_lun", ESG1_mensV_lun(iMensV), iMensV)
        Next
        ' ESG1_pali_si is written as a value only. The loop below is bounded by ESG1_pali_num
        ' alone, so a switch set to off with a nonzero count still writes every pile entry.
        AppSalvaFile.SalvaValore("ESG1_pali_si", ESG1_pali_si)
        AppSalvaFile.SalvaValore("ESG1_pali_num", ESG1_pali_num)
        ' Sixteen indexed keys per entry cover both the _cls_ and _micro_ fields, all written for
        ' each entry whatever ESG1_pali_tipo holds; four entries give 64 calls.
        For iPalo = 0 To ESG1_pali_num - 1
            AppSalvaFile.SalvaValore("ESG1_pali_dst_P", ESG1_pali_dst_P(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_lung", ESG1_pali_lung(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_scos", ESG1_pali_scos(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_incl", ESG1_pali_incl(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_dst_F", ESG1_pali_dst_F(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_tipo", ESG1_pali_tipo(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_cern", ESG1_pali_cern(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_cls_diam", ESG1_pali_cls_diam(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_cls_bfi", ESG1_pali_cls_bfi(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_cls_bnu", ESG1_pali_cls_bnu(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_cls_bcf", ESG1_pali_cls_bcf(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_cls_sfi", ESG1_pali_cls_sfi(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_cls_spa", ESG1_pali_cls_spa(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_micro_dI", ESG1_pali_micro_dI(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_micro_dE", ESG1_pali_micro_dE(iPalo), iPalo)
            AppSalvaFile.SalvaValore("ESG1_pali_micro_dB", ESG1_pali_micro_dB(iPalo), iPalo)
        Next
        ' The paired quota and val arrays share the index iSpt; with ESG1_spt_num = 5 the loop
        ' writes indices 0 to 4 of each, ten calls.
        AppSalvaFile.SalvaValore("ESG1_spt_num", ESG1_spt_num)
        For iSpt = 0 To ESG1_spt_num - 1
            AppSalvaFile.SalvaValore("ESG1_spt_quota", ESG1_spt_quota(iSpt), iSpt)
            AppSalvaFile.SalvaValore("ESG1_spt_val", ESG1_spt_val(iSpt), iSpt)
        Next
        ' The tirt switch and count precede an eleven-key loop; as with the piles, the switch does
        ' not gate the loop.
        AppSalvaFile.SalvaValore("ESG1_tirt_si", ESG1_tirt_si)
        AppSalvaFile.SalvaValore("ESG1_tirt_num", ESG1_tirt_num)
        ' Each iTirt writes eleven indexed keys, so two entries give 22 calls; the count alone
        ' decides the range.
        For iTirt = 0 To ESG1_tirt_num - 1
            AppSalvaFile.SalvaValore("ESG1_tirt_desc", ESG1_tirt_desc(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_NaM", ESG1_tirt_dst_T(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_z", ESG1_tirt_z(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_incl", ESG1_tirt_incl(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_Llib", ESG1_tirt_Llib(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_Lsig", ESG1_tirt_Lsig(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_scos", ESG1_tirt_scos(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_dst_T", ESG1_tirt_dst_T(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_Area", ESG1_tirt_Area(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_PreT", ESG1_tirt_PreT(iTirt), iTirt)
            AppSalvaFile.SalvaValore("ESG1_tirt_indB", ESG1_tirt_indB(iTirt), iTirt)
        Next
        ' ESG1_bulb_nrosva bounds the widest single-index loop in the routine, nineteen keys per
        ' entry; three entries give 57 calls.
        AppSalvaFile.SalvaValore("ESG1_bulb_nrosva", ESG1_bulb_nrosva)
        For iSva = 0 To ESG1_bulb_nrosva - 1
            AppSalvaFile.SalvaValore("ESG1_bulb_tsusva", ESG1_bulb_tsusva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_tivsva", ESG1_bulb_tivsva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_tstsva", ESG1_bulb_tstsva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_dutsva", ESG1_bulb_dutsva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_dpesva", ESG1_bulb_dpesva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_alfsva", ESG1_bulb_alfsva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_trmsva", ESG1_bulb_trmsva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_sptsva", ESG1_bulb_sptsva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_sptMin", ESG1_bulb_sptMin(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_sptMed", ESG1_bulb_sptMed(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_sptNum", ESG1_bulb_sptNum(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_sptTipo", ESG1_bulb_sptTipo(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_plMin", ESG1_bulb_plMin(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_plMed", ESG1_bulb_plMed(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_plNum", ESG1_bulb_plNum(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_plTipo", ESG1_bulb_plTipo(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_plsva", ESG1_bulb_plsva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_lesva", ESG1_bulb_lesva(iSva), iSva)
            AppSalvaFile.SalvaValore("ESG1_bulb_vssva", ESG1_bulb_vssva(iSva), iSva)
        Next

        ' The dent block is a switch plus four scalars, and all five are written whether or not
        ' ESG1_dent_si is set.
        AppSalvaFile.SalvaValore("ESG1_dent_si", ESG1_dent_si)
        AppSalvaFile.SalvaValore("ESG1_dent_dist", ESG1_dent_dist)
        AppSalvaFile.SalvaValore("ESG1_dent_fmonte", ESG1_dent_fmonte)
        AppSalvaFile.SalvaValore("ESG1_dent_alt", ESG1_dent_alt)
        AppSalvaFile.SalvaValore("ESG1_dent_bas", ESG1_dent_bas)

        ' The riv block holds the switch, ps, spess and descr, each written once as a scalar.
        AppSalvaFile.SalvaValore("ESG1_riv_si", ESG1_riv_si)
        AppSalvaFile.SalvaValore("ESG1_riv_ps", ESG1_riv_ps)
        AppSalvaFile.SalvaValore("ESG1_riv_spess", ESG1_riv_spess)
        AppSalvaFile.SalvaValore("ESG1_riv_descr", ESG1_riv_descr)


        '------------------------------------------------------------------------------------------- 	CAR1()()

        AppSalvaFile.SalvaValore("CAR1_Tnas_si", CAR1_Tnas_si)
        ' The count bounding this loop also bounds the first inner loop of the CAS1 block further
        ' down. CAR1_Tnas_num is therefore the minimum second-dimension size of CAS1_C_ter_nas and
        ' CAS1_C_ter_nas_sism.
        AppSalvaFile.SalvaValore("CAR1_Tnas_num", CAR1_Tnas_num)
        ' Eleven indexed keys per entry; two entries give 22 calls.
        For iTnas = 0 To CAR1_Tnas_num - 1
            AppSalvaFile.SalvaValore("CAR1_Tnas_z_tipo", CAR1_Tnas_z_tipo(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_z", CAR1_Tnas_z(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_prz", CAR1_Tnas_prz(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_xi", CAR1_Tnas_xi(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_xf", CAR1_Tnas_xf(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_rett", CAR1_Tnas_rett(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_int0", CAR1_Tnas_int0(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_int1", CAR1_Tnas_int1(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_desc", CAR1_Tnas_desc(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_tipo", CAR1_Tnas_tipo(iTnas), iTnas)
            AppSalvaFile.SalvaValore("CAR1_Tnas_modo", CAR1_Tnas_modo(iTnas), iTnas)
        Next

        ' CAR1_Tpun_num bounds both this six-key loop and the second inner loop of each CAS1 case,
        ' so changing it changes how many CAS1_C_ter_pun entries a case writes.
        AppSalvaFile.SalvaValore("CAR1_Tpun_si", CAR1_Tpun_si)
        AppSalvaFile.SalvaValore("CAR1_Tpun_num", CAR1_Tpun_num)
        For iTpun = 0 To CAR1_Tpun_num - 1
            AppSalvaFile.SalvaValore("CAR1_Tpun_z_tipo", CAR1_Tpun_z_tipo(iTpun), iTpun)
            AppSalvaFile.SalvaValore("CAR1_Tpun_X", CAR1_Tpun_X(iTpun), iTpun)
            AppSalvaFile.SalvaValore("CAR1_Tpun_Z", CAR1_Tpun_Z(iTpun), iTpun)
            AppSalvaFile.SalvaValore("CAR1_Tpun_N", CAR1_Tpun_N(iTpun), iTpun)
            AppSalvaFile.SalvaValore("CAR1_Tpun_desc", CAR1_Tpun_desc(iTpun), iTpun)
            AppSalvaFile.SalvaValore("CAR1_Tpun_tipo", CAR1_Tpun_tipo(iTpun), iTpun)
        Next

        ' CAR1_Spun_num likewise bounds this eight-key loop and the fourth inner loop of every
        ' CAS1 case.
        AppSalvaFile.SalvaValore("CAR1_Spun_si", CAR1_Spun_si)
        AppSalvaFile.SalvaValore("CAR1_Spun_num", CAR1_Spun_num)
        For iSpun = 0 To CAR1_Spun_num - 1
            AppSalvaFile.SalvaValore("CAR1_Spun_pos", CAR1_Spun_pos(iSpun), iSpun)
            AppSalvaFile.SalvaValore("CAR1_Spun_x_tipo", CAR1_Spun_x_tipo(iSpun), iSpun)
            AppSalvaFile.SalvaValore("CAR1_Spun_X", CAR1_Spun_X(iSpun), iSpun)
            AppSalvaFile.SalvaValore("CAR1_Spun_N", CAR1_Spun_N(iSpun), iSpun)
            AppSalvaFile.SalvaValore("CAR1_Spun_T", CAR1_Spun_T(iSpun), iSpun)
            AppSalvaFile.SalvaValore("CAR1_Spun_M", CAR1_Spun_M(iSpun), iSpun)
            AppSalvaFile.SalvaValore("CAR1_Spun_desc", CAR1_Spun_desc(iSpun), iSpun)
            AppSalvaFile.SalvaValore("CAR1_Spun_tipo", CAR1_Spun_tipo(iSpun), iSpun)
        Next

        ' The Tst values are three fixed blocks rather than a loop. The first uses N, M, T, desc
        ' and tipo keys without a number (apart from CAR1_Tst_1_si), while the second and third
        ' carry _2_ and _3_. Each block is written in full every time.
        AppSalvaFile.SalvaValore("CAR1_Tst_si", CAR1_Tst_si)
        AppSalvaFile.SalvaValore("CAR1_Tst_1_si", CAR1_Tst_1_si)
        AppSalvaFile.SalvaValore("CAR1_Tst_N", CAR1_Tst_N)
        AppSalvaFile.SalvaValore("CAR1_Tst_M", CAR1_Tst_M)
        AppSalvaFile.SalvaValore("CAR1_Tst_T", CAR1_Tst_T)
        AppSalvaFile.SalvaValore("CAR1_Tst_desc", CAR1_Tst_desc)
        AppSalvaFile.SalvaValore("CAR1_Tst_tipo", CAR1_Tst_tipo)
        AppSalvaFile.SalvaValore("CAR1_Tst_2_si", CAR1_Tst_2_si)
        AppSalvaFile.SalvaValore("CAR1_Tst_2_N", CAR1_Tst_2_N)
        AppSalvaFile.SalvaValore("CAR1_Tst_2_M", CAR1_Tst_2_M)
        AppSalvaFile.SalvaValore("CAR1_Tst_2_T", CAR1_Tst_2_T)
        AppSalvaFile.SalvaValore("CAR1_Tst_2_desc", CAR1_Tst_2_desc)
        AppSalvaFile.SalvaValore("CAR1_Tst_2_tipo", CAR1_Tst_2_tipo)
        AppSalvaFile.SalvaValore("CAR1_Tst_3_si", CAR1_Tst_3_si)
        AppSalvaFile.SalvaValore("CAR1_Tst_3_N", CAR1_Tst_3_N)
        AppSalvaFile.SalvaValore("CAR1_Tst_3_M", CAR1_Tst_3_M)
        AppSalvaFile.SalvaValore("CAR1_Tst_3_T", CAR1_Tst_3_T)
        AppSalvaFile.SalvaValore("CAR1_Tst_3_desc", CAR1_Tst_3_desc)
        AppSalvaFile.SalvaValore("CAR1_Tst_3_tipo", CAR1_Tst_3_tipo)

        ' A single scalar closing the CAR1 section.
        AppSalvaFile.SalvaValore("CAR1_opzCar_tipo", CAR1_opzCar_tipo)


        '------------------------------------------------------------------------------------------- 	CAS1()
        AppSalvaFile.SalvaValore("CAS1_auto", CAS1_auto)
        ' CAS1_num bounds the case loop below; CAS1_auto is stored beside it as a plain value and
        ' does not change how many cases are written.
        AppSalvaFile.SalvaValore("CAS1_num", CAS1_num)

        ' Each case writes ten single-index values, then four nested loops bounded by CAR1 counts,
        ' then six more single-index values. For example, with CAS1_num = 2, CAR1_Tnas_num = 3 and
        ' CAR1_Tpun_num = 1, the first inner loop writes CAS1_C_ter_nas and its _sism twin for
        ' (0,0) through (1,2), twelve calls, and the second writes four.
        For iCas = 0 To CAS1_num - 1
            AppSalvaFile.SalvaValore("CAS1_nome", CAS1_nome(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_desc", CAS1_desc(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_tipo", CAS1_tipo(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_cM_pp", CAS1_cM_pp(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_cM_terM", CAS1_cM_terM(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_cM_fldM", CAS1_cM_fldM(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_cM_terC", CAS1_cM_terC(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_cM_fldC", CAS1_cM_fldC(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_Ssm_SI", CAS1_Ssm_SI(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_Ssm_SI_sg", CAS1_Ssm_SI_sg(iCas), iCas)
            ' CAR1_Tnas_num was already written in the CAR1 block, so the file holds the same
            ' count used here; the second dimension of both arrays must reach at least that count.
            For iTerNas = 0 To CAR1_Tnas_num - 1
                AppSalvaFile.SalvaValore("CAS1_C_ter_nas", CAS1_C_ter_nas(iCas, iTerNas), iCas, iTerNas)
                AppSalvaFile.SalvaValore("CAS1_C_ter_nas_sism", CAS1_C_ter_nas_sism(iCas, iTerNas), iCas, iTerNas)
            Next
            ' Same pattern, bounded by CAR1_Tpun_num; a count of 0 skips the loop and the case
            ' stores no CAS1_C_ter_pun entries.
            For iTerPun = 0 To CAR1_Tpun_num - 1
                AppSalvaFile.SalvaValore("CAS1_C_ter_pun", CAS1_C_ter_pun(iCas, iTerPun), iCas, iTerPun)
                AppSalvaFile.SalvaValore("CAS1_C_ter_pun_sism", CAS1_C_ter_pun_sism(iCas, iTerPun), iCas, iTerPun)
            Next
            ' Bounded by CAR1_Snas_num; each pass writes the plain and _sism value for (iCas,
            ' iStrNas).
            For iStrNas = 0 To CAR1_Snas_num - 1
                AppSalvaFile.SalvaValore("CAS1_C_str_nas", CAS1_C_str_nas(iCas, iStrNas), iCas, iStrNas)
                AppSalvaFile.SalvaValore("CAS1_C_str_nas_sism", CAS1_C_str_nas_sism(iCas, iStrNas), iCas, iStrNas)
            Next
            ' Bounded by CAR1_Spun_num, which is written in the CAR1 block. The pair of keys per
            ' index follows the same plain and _sism pattern as the three loops above.
            For iStrPun = 0 To CAR1_Spun_num - 1
                AppSalvaFile.SalvaValore("CAS1_C_str_pun", CAS1_C_str_pun(iCas, iStrPun), iCas, iStrPun)
                AppSalvaFile.SalvaValore("CAS1_C_str_pun_sism", CAS1_C_str_pun_sism(iCas, iStrPun), iCas, iStrPun)
            Next
            ' Six single-index values, a plain and a _sism key for each of the three Tst variants.
            ' They are written for every case after its inner loops, whatever the CAR1_Tst
            ' switches hold.
            AppSalvaFile.SalvaValore("CAS1_C_str_T", CAS1_C_str_T(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_C_str_T_sism", CAS1_C_str_T_sism(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_C_str_2_T", CAS1_C_str_2_T(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_C_str_2_T_sism", CAS1_C_str_2_T_sism(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_C_str_3_T", CAS1_C_str_3_T(iCas), iCas)
            AppSalvaFile.SalvaValore("CAS1_C_str_3_T_sism", CAS1_C_str_3_T_sism(iCas), iCas)

        Next

        '------------------------------------------------------------------------------------------- 	SSM1()
        AppSalvaFile.SalvaValore("SSM1_Si", SSM1_Si)
        ' The SSM1 block is 29 scalars written in a fixed sequence. The _sg and _ri variants of
        ' the kh and kv values sit next to the base ones, so every variant is in the file on each
        ' save.
        AppSalvaFile.SalvaValore("SSM1_CatTopo", SSM1_CatTopo)
        AppSalvaFile.SalvaValore("SSM1_CatSott", SSM1_CatSott)
        AppSalvaFile.SalvaValore("SSM1_desloc", SSM1_desloc)
        AppSalvaFile.SalvaValore("SSM1_desvno", SSM1_desvno)
        AppSalvaFile.SalvaValore("SSM1_descus", SSM1_descus)
        AppSalvaFile.SalvaValore("SSM1_desslu", SSM1_desslu)
        AppSalvaFile.SalvaValore("SSM1_dessle", SSM1_dessle)
        AppSalvaFile.SalvaValore("SSM1_Fov", SSM1_Fov)
        AppSalvaFile.SalvaValore("SSM1_agv", SSM1_agv)
        AppSalvaFile.SalvaValore("SSM1_Fod", SSM1_Fod)
        AppSalvaFile.SalvaValore("SSM1_agd", SSM1_agd)
        ' From here the key text uses the SSm1 spelling, matching the variable names. Visual Basic
        ' ignores case in identifiers, but the key strings are passed to SalvaValore exactly as
        ' typed.
        AppSalvaFile.SalvaValore("SSm1_bmv", SSm1_bmv)
        AppSalvaFile.SalvaValore("SSm1_bmd", SSm1_bmd)
        AppSalvaFile.SalvaValore("SSm1_brv", SSm1_brv)
        AppSalvaFile.SalvaValore("SSm1_bsv", SSm1_bsv)
        AppSalvaFile.SalvaValore("SSm1_bsd", SSm1_bsd)
        AppSalvaFile.SalvaValore("SSm1_b_manI", SSm1_b_manI)
        AppSalvaFile.SalvaValore("SSm1_khv", SSm1_khv)
        AppSalvaFile.SalvaValore("SSm1_kvv", SSm1_kvv)
        AppSalvaFile.SalvaValore("SSm1_khd", SSm1_khd)
        AppSalvaFile.SalvaValore("SSm1_kvd", SSm1_kvd)
        AppSalvaFile.SalvaValore("SSm1_khv_ri", SSm1_khv_ri)
        AppSalvaFile.SalvaValore("SSm1_kvv_ri", SSm1_kvv_ri)
        AppSalvaFile.SalvaValore("SSm1_khv_sg", SSm1_khv_sg)
        AppSalvaFile.SalvaValore("SSm1_kvv_sg", SSm1_kvv_sg)
        AppSalvaFile.SalvaValore("SSm1_khd_sg", SSm1_khd_sg)
        AppSalvaFile.SalvaValore("SSm1_kvd_sg", SSm1_kvd_sg)
        AppSalvaFile.SalvaValore("SSm1_k_manI", SSm1_k_manI)

        '===== EC-8 ===== 
        AppSalvaFile.SalvaValore("SSM1_Si_ec", SSM1_Si_ec)
        ' The EC-8 run of thirteen scalars mirrors SSM1 values with an _ec suffix; its switch
        ' SSM1_Si_ec is stored independently of SSM1_Si.
        AppSalvaFile.SalvaValore("SSM1_tipo_spe_ec", SSM1_tipo_spe_ec)
        AppSalvaFile.SalvaValore("SSM1_coe_ter_ec", SSM1_coe_ter_ec)
        AppSalvaFile.SalvaValore("SSM1_coe_top_ec", SSM1_coe_top_ec)

        AppSalvaFile.SalvaValore("SSM1_desloc_ec", SSM1_desloc_ec)
        AppSalvaFile.SalvaValore("SSM1_ag_ec", SSM1_ag_ec)

        AppSalvaFile.SalvaValore("SSM1_avg_ec", SSM1_avg_ec)
        AppSalvaFile.SalvaValore("SSM1_r_ec", SSM1_r_ec)

        AppSalvaFile.SalvaValore("SSm1_kh_ec", SSm1_kh_ec)
        AppSalvaFile.SalvaValore("SSm1_kv_ec", SSm1_kv_ec)
        AppSalvaFile.SalvaValore("SSm1_kh_sg_ec", SSm1_kh_sg_ec)
        AppSalvaFile.SalvaValore("SSm1_kv_sg_ec", SSm1_kv_sg_ec)
        AppSalvaFile.SalvaValore("SSm1_k_manI_ec", SSm1_k_manI_ec)
        '===== EC-8 ===== 

        '------------------------------------------------------------------------------------------- 	VINC1()
        AppSalvaFile.SalvaValore("VINC1_Si", VINC1_Si)
        ' VINC1_num bounds a seven-key loop. VINC1_Si is stored as a value and does not gate it,
        ' so two entries write fourteen calls whatever the switch holds.
        AppSalvaFile.SalvaValore("VINC1_num", VINC1_num)
        For iVinc = 0 To VINC1_num - 1
            AppSalvaFile.SalvaValore("VINC1_tp_Rotaz", VINC1_tp_Rotaz(iVinc), iVinc)
            AppSalvaFile.SalvaValore("VINC1_tp_Rotaz_imp", VINC1_tp_Rotaz_imp(iVinc), iVinc)
            AppSalvaFile.SalvaValore("VINC1_tp_Trasl", VINC1_tp_Trasl(iVinc), iVinc)
            AppSalvaFile.SalvaValore("VINC1_tp_Trasl_imp", VINC1_tp_Trasl_imp(iVinc), iVinc)
            AppSalvaFile.SalvaValore("VINC1_tp_Trasl_rig", VINC1_tp_Trasl_rig(iVinc), iVinc)
            AppSalvaFile.SalvaValore("VINC1_quota", VINC1_quota(iVinc), iVinc)
            AppSalvaFile.SalvaValore("VINC1_desc", VINC1_desc(iVinc), iVinc)
        Next
        '------------------------------------------------------------------------------------------- 	TRF1()
        AppSalvaFile.SalvaValore("TRF1_ptAncrg_M", TRF1_ptAncrg_M)
        ' TRF1 starts with five scalars, then two point lists, each written as its count followed
        ' by x and z pairs.
        AppSalvaFile.SalvaValore("TRF1_ptAncrg_V", TRF1_ptAncrg_V)
        AppSalvaFile.SalvaValore("TRF1_mrg_Mon", TRF1_mrg_Mon)
        AppSalvaFile.SalvaValore("TRF1_mrg_Val", TRF1_mrg_Val)
        AppSalvaFile.SalvaValore("TRF1_mrg_Inf", TRF1_mrg_Inf)
        ' Profile points are written as parallel x and z arrays under one index; TRF1_prf_M_num =
        ' 4 gives indices 0 to 3, eight calls.
        AppSalvaFile.SalvaValore("TRF1_prf_M_num", TRF1_prf_M_num)
        For iPrfM = 0 To TRF1_prf_M_num - 1
            AppSalvaFile.SalvaValore("TRF1_prf_M_x", TRF1_prf_M_x(iPrfM), iPrfM)
            AppSalvaFile.SalvaValore("TRF1_prf_M_z", TRF1_prf_M_z(iPrfM), iPrfM)
        Next
        ' The V profile repeats the M layout with its own count, so the two lists may differ in
        ' length.
        AppSalvaFile.SalvaValore("TRF1_prf_V_num", TRF1_prf_V_num)
        For iPrfV = 0 To TRF1_prf_V_num - 1
            AppSalvaFile.SalvaValore("TRF1_prf_V_x", TRF1_prf_V_x(iPrfV), iPrfV)
            AppSalvaFile.SalvaValore("TRF1_prf_V_z", TRF1_prf_V_z(iPrfV), iPrfV)
        Next
        ' Five keys per entry, including TRF1_str_punter; three entries give fifteen calls.
        AppSalvaFile.SalvaValore("TRF1_str_num", TRF1_str_num)
        For iStr = 0 To TRF1_str_num - 1
            AppSalvaFile.SalvaValore("TRF1_str_des", TRF1_str_des(iStr), iStr)
            AppSalvaFile.SalvaValore("TRF1_str_h", TRF1_str_h(iStr), iStr)
            AppSalvaFile.SalvaValore("TRF1_str_im", TRF1_str_im(iStr), iStr)
            AppSalvaFile.SalvaValore("TRF1_str_iv", TRF1_str_iv(iStr), iStr)
            AppSalvaFile.SalvaValore("TRF1_str_punter", TRF1_str_punter(iStr), iStr)
        Next

        ' The zone switches and their punter values are four scalars, written whether or not each
        ' zone is switched on.
        AppSalvaFile.SalvaValore("TRF1_zona1_si", TRF1_zona1_si)
        AppSalvaFile.SalvaValore("TRF1_zona2_si", TRF1_zona2_si)
        AppSalvaFile.SalvaValore("TRF1_zona1_punter", TRF1_zona1_punter)
        AppSalvaFile.SalvaValore("TRF1_zona2_punter", TRF1_zona2_punter)

        ' TRF1_ter_num bounds a sixteen-key loop, the last variable-length group before the long
        ' run of scalar parameters.
        AppSalvaFile.SalvaValore("TRF1_ter_num", TRF1_ter_num)
        For iTer = 0 To TRF1_ter_num - 1
            ' Color.ToArgb turns the colour into its 32-bit ARGB integer before saving, so the
            ' file holds a number rather than a Color. Color.FromArgb applied to that integer
            ' gives back the same alpha, red, green and blue components.
            AppSalvaFile.SalvaValore("TRF1_ter_col", TRF1_ter_col(iTer).ToArgb, iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_desc", TRF1_ter_desc(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_tipo", TRF1_ter_tipo(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_coe", TRF1_ter_coe(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_phi", TRF1_ter_phi(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_su", TRF1_ter_su(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_g_d", TRF1_ter_g_d(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_g_s", TRF1_ter_g_s(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_K", TRF1_ter_K(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_qu", TRF1_ter_qu(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_G", TRF1_ter_G(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_p", TRF1_ter_p(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_k0", TRF1_ter_k0(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_coe_si", TRF1_ter_coe_si(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_su_si", TRF1_ter_su_si(iTer), iTer)
            AppSalvaFile.SalvaValore("TRF1_ter_qu_si", TRF1_ter_qu_si(iTer), iTer)

        Next
        ' The fld block is nine scalars written after the ter loop and independent of its count.
        AppSalvaFile.SalvaValore("TRF1_fld_si", TRF1_fld_si)
        AppSalvaFile.SalvaValore("TRF1_fld_g_w", TRF1_fld_g_w)
        AppSalvaFile.SalvaValore("TRF1_fld_h_V", TRF1_fld_h_V)
        AppSalvaFile.SalvaValore("TRF1_fld_h_M", TRF1_fld_h_M)
        AppSalvaFile.SalvaValore("TRF1_fld_i_V", TRF1_fld_i_V)
        AppSalvaFile.SalvaValore("TRF1_fld_i_M", TRF1_fld_i_M)
        AppSalvaFile.SalvaValore("TRF1_fld_h_I", TRF1_fld_h_I)
        AppSalvaFile.SalvaValore("TRF1_fld_grd", TRF1_fld_grd)
        AppSalvaFile.SalvaValore("TRF1_fld_hi_tipo", TRF1_fld_hi_tipo)

        '------------------------------------------------------------------------------------------- 	Normativa di riferimento
        AppSalvaFile.SalvaValore("NOR_nor", NOR_nor)

        '------------------------------------------------------------------------------------------- 	Parametri usati in verifiche NTC
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_tipoCls", MAT1_NTC_cls_tipoCls)
        ' The base MAT1_NTC_cls run is eleven keys. The _fnd and _pal runs that follow repeat the
        ' same eleven suffixes, each led by its own _usa_ switch.
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_fck", MAT1_NTC_cls_fck)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_descr", MAT1_NTC_cls_descr)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_gamma", MAT1_NTC_cls_gamma)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_gammac", MAT1_NTC_cls_gammac)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_fcd", MAT1_NTC_cls_fcd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_E", MAT1_NTC_cls_E)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_alfacc", MAT1_NTC_cls_alfacc)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_taurd", MAT1_NTC_cls_taurd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_epsilonC2", MAT1_NTC_cls_epsilonC2)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_epsilonCu2", MAT1_NTC_cls_epsilonCu2)

        ' The _fnd run is written in full even when MAT1_NTC_cls_usa_fnd is off, so the stored
        ' values are whatever the variables hold at save time.
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_usa_fnd", MAT1_NTC_cls_usa_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_tipoCls_fnd", MAT1_NTC_cls_tipoCls_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_fck_fnd", MAT1_NTC_cls_fck_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_descr_fnd", MAT1_NTC_cls_descr_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_gamma_fnd", MAT1_NTC_cls_gamma_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_gammac_fnd", MAT1_NTC_cls_gammac_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_fcd_fnd", MAT1_NTC_cls_fcd_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_E_fnd", MAT1_NTC_cls_E_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_alfacc_fnd", MAT1_NTC_cls_alfacc_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_taurd_fnd", MAT1_NTC_cls_taurd_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_epsilonC2_fnd", MAT1_NTC_cls_epsilonC2_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_epsilonCu2_fnd", MAT1_NTC_cls_epsilonCu2_fnd)


        ' The _pal run matches the _fnd run key for key: one _usa_pal switch and eleven suffixed
        ' values, twelve calls.
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_usa_pal", MAT1_NTC_cls_usa_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_tipoCls_pal", MAT1_NTC_cls_tipoCls_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_fck_pal", MAT1_NTC_cls_fck_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_descr_pal", MAT1_NTC_cls_descr_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_gamma_pal", MAT1_NTC_cls_gamma_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_gammac_pal", MAT1_NTC_cls_gammac_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_fcd_pal", MAT1_NTC_cls_fcd_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_E_pal", MAT1_NTC_cls_E_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_alfacc_pal", MAT1_NTC_cls_alfacc_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_taurd_pal", MAT1_NTC_cls_taurd_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_epsilonC2_pal", MAT1_NTC_cls_epsilonC2_pal)
        AppSalvaFile.SalvaValore("MAT1_NTC_cls_epsilonCu2_pal", MAT1_NTC_cls_epsilonCu2_pal)


        ' Ten MAT1_NTC_acc scalars; fyd and fud are stored as values alongside fyk, ftk and
        ' gammaS, not recomputed during the save.
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_tipoAcc", MAT1_NTC_acc_tipoAcc)
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_descr", MAT1_NTC_acc_descr)
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_E", MAT1_NTC_acc_E)
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_fyk", MAT1_NTC_acc_fyk)
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_ftk", MAT1_NTC_acc_ftk)
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_gammaS", MAT1_NTC_acc_gammaS)
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_epsilonYD", MAT1_NTC_acc_epsilonYD)
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_epsilonUD", MAT1_NTC_acc_epsilonUD)
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_fyd", MAT1_NTC_acc_fyd)
        AppSalvaFile.SalvaValore("MAT1_NTC_acc_fud", MAT1_NTC_acc_fud)

        ' Five tirt values, three of them the Tmax_usato variants (plain, _ind and _molt), each
        ' stored under its own key.
        AppSalvaFile.SalvaValore("MAT1_NTC_tirt_E", MAT1_NTC_tirt_E)
        AppSalvaFile.SalvaValore("MAT1_NTC_tirt_Tmax", MAT1_NTC_tirt_Tmax)
        AppSalvaFile.SalvaValore("MAT1_NTC_tirt_Tmax_usato", MAT1_NTC_tirt_Tmax_usato)
        AppSalvaFile.SalvaValore("MAT1_NTC_tirt_Tmax_usato_ind", MAT1_NTC_tirt_Tmax_usato_ind)
        AppSalvaFile.SalvaValore("MAT1_NTC_tirt_Tmax_usato_molt", MAT1_NTC_tirt_Tmax_usato_molt)

        ' Twelve acp values: four with 40 and 80 in the key, gammaM0, and four design values, all
        ' stored as given.
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_tipoAcc", MAT1_NTC_acp_tipoAcc)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_descr", MAT1_NTC_acp_descr)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_E", MAT1_NTC_acp_E)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_fy40", MAT1_NTC_acp_fy40)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_ft40", MAT1_NTC_acp_ft40)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_fy80", MAT1_NTC_acp_fy80)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_ft80", MAT1_NTC_acp_ft80)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_gammaM0", MAT1_NTC_acp_gammaM0)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_fyd40", MAT1_NTC_acp_fyd40)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_ftd40", MAT1_NTC_acp_ftd40)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_fyd80", MAT1_NTC_acp_fyd80)
        AppSalvaFile.SalvaValore("MAT1_NTC_acp_ftd80", MAT1_NTC_acp_ftd80)

        ' Thirteen pie values; the i and e variants of fvk0 and mu are separate keys next to the
        ' MAT1_NTC_pie_usae switch.
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_descr", MAT1_NTC_pie_descr)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_fk", MAT1_NTC_pie_fk)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_sfrt", MAT1_NTC_pie_sfrt)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_fvk0i", MAT1_NTC_pie_fvk0i)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_mui", MAT1_NTC_pie_mui)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_tau0i", MAT1_NTC_pie_tau0i)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_usae", MAT1_NTC_pie_usae)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_fvk0e", MAT1_NTC_pie_fvk0e)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_mue", MAT1_NTC_pie_mue)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_E", MAT1_NTC_pie_E)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_gamma", MAT1_NTC_pie_gamma)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_gammaM", MAT1_NTC_pie_gammaM)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_gammaMs", MAT1_NTC_pie_gammaMs)

        ' The pie _fnd run is shorter than the base one: a switch plus eight values, with single
        ' fvk0 and mu keys and no sfrt or tau0 entries.
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_usa_fnd", MAT1_NTC_pie_usa_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_descr_fnd", MAT1_NTC_pie_descr_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_fk_fnd", MAT1_NTC_pie_fk_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_fvk0_fnd", MAT1_NTC_pie_fvk0_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_mu_fnd", MAT1_NTC_pie_mu_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_E_fnd", MAT1_NTC_pie_E_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_gamma_fnd", MAT1_NTC_pie_gamma_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_gammaM_fnd", MAT1_NTC_pie_gammaM_fnd)
        AppSalvaFile.SalvaValore("MAT1_NTC_pie_gammaMs_fnd", MAT1_NTC_pie_gammaMs_fnd)

        ' Three CondAmb scalars close the NTC material part.
        AppSalvaFile.SalvaValore("MAT1_NTC_gen_CondAmb_fm", MAT1_NTC_gen_CondAmb_fm)
        AppSalvaFile.SalvaValore("MAT1_NTC_gen_CondAmb_fv", MAT1_NTC_gen_CondAmb_fv)
        AppSalvaFile.SalvaValore("MAT1_NTC_gen_CondAmb_fo", MAT1_NTC_gen_CondAmb_fo)

        ' Twenty-four factors in six groups of four (equ, A1 and A2, first with the f suffix and
        ' then with s), each group holding g1, g2, q and qt.
        AppSalvaFile.SalvaValore("NOR_NTC_equ_g1f", NOR_NTC_equ_g1f)
        AppSalvaFile.SalvaValore("NOR_NTC_equ_g2f", NOR_NTC_equ_g2f)
        AppSalvaFile.SalvaValore("NOR_NTC_equ_qf", NOR_NTC_equ_qf)
        AppSalvaFile.SalvaValore("NOR_NTC_equ_qtf", NOR_NTC_equ_qtf)

        AppSalvaFile.SalvaValore("NOR_NTC_A1_g1f", NOR_NTC_A1_g1f)
        AppSalvaFile.SalvaValore("NOR_NTC_A1_g2f", NOR_NTC_A1_g2f)
        AppSalvaFile.SalvaValore("NOR_NTC_A1_qf", NOR_NTC_A1_qf)
        AppSalvaFile.SalvaValore("NOR_NTC_A1_qtf", NOR_NTC_A1_qtf)

        AppSalvaFile.SalvaValore("NOR_NTC_A2_g1f", NOR_NTC_A2_g1f)
        AppSalvaFile.SalvaValore("NOR_NTC_A2_g2f", NOR_NTC_A2_g2f)
        AppSalvaFile.SalvaValore("NOR_NTC_A2_qf", NOR_NTC_A2_qf)
        AppSalvaFile.SalvaValore("NOR_NTC_A2_qtf", NOR_NTC_A2_qtf)

        AppSalvaFile.SalvaValore("NOR_NTC_equ_g1s", NOR_NTC_equ_g1s)
        AppSalvaFile.SalvaValore("NOR_NTC_equ_g2s", NOR_NTC_equ_g2s)
        AppSalvaFile.SalvaValore("NOR_NTC_equ_qs", NOR_NTC_equ_qs)
        AppSalvaFile.SalvaValore("NOR_NTC_equ_qts", NOR_NTC_equ_qts)

        AppSalvaFile.SalvaValore("NOR_NTC_A1_g1s", NOR_NTC_A1_g1s)
        AppSalvaFile.SalvaValore("NOR_NTC_A1_g2s", NOR_NTC_A1_g2s)
        AppSalvaFile.SalvaValore("NOR_NTC_A1_qs", NOR_NTC_A1_qs)
        AppSalvaFile.SalvaValore("NOR_NTC_A1_qts", NOR_NTC_A1_qts)

        AppSalvaFile.SalvaValore("NOR_NTC_A2_g1s", NOR_NTC_A2_g1s)
        AppSalvaFile.SalvaValore("NOR_NTC_A2_g2s", NOR_NTC_A2_g2s)
        AppSalvaFile.SalvaValore("NOR_NTC_A2_qs", NOR_NTC_A2_qs)
        AppSalvaFile.SalvaValore("NOR_NTC_A2_qts", NOR_NTC_A2_qts)



        ' M1 and M2 each hold c, phi, su and k0, eight keys in all; the EC block later adds an equ
        ' group of the same four that this NTC block does not have.
        AppSalvaFile.SalvaValore("NOR_NTC_M1_c", NOR_NTC_M1_c)
        AppSalvaFile.SalvaValore("NOR_NTC_M1_phi", NOR_NTC_M1_phi)
        AppSalvaFile.SalvaValore("NOR_NTC_M1_su", NOR_NTC_M1_su)
        AppSalvaFile.SalvaValore("NOR_NTC_M1_k0", NOR_NTC_M1_k0)
        AppSalvaFile.SalvaValore("NOR_NTC_M2_c", NOR_NTC_M2_c)
        AppSalvaFile.SalvaValore("NOR_NTC_M2_phi", NOR_NTC_M2_phi)
        AppSalvaFile.SalvaValore("NOR_NTC_M2_su", NOR_NTC_M2_su)
        AppSalvaFile.SalvaValore("NOR_NTC_M2_k0", NOR_NTC_M2_k0)

        ' R3 and R3s each store cap, sco, rta and rib; the apr, ape and R2 sg values that follow
        ' are single keys, not groups.
        AppSalvaFile.SalvaValore("NOR_NTC_R3_cap", NOR_NTC_R3_cap)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_sco", NOR_NTC_R3_sco)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_rta", NOR_NTC_R3_rta)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_rib", NOR_NTC_R3_rib)

        AppSalvaFile.SalvaValore("NOR_NTC_R3s_cap", NOR_NTC_R3s_cap)
        AppSalvaFile.SalvaValore("NOR_NTC_R3s_sco", NOR_NTC_R3s_sco)
        AppSalvaFile.SalvaValore("NOR_NTC_R3s_rta", NOR_NTC_R3s_rta)
        AppSalvaFile.SalvaValore("NOR_NTC_R3s_rib", NOR_NTC_R3s_rib)

        AppSalvaFile.SalvaValore("NOR_NTC_R3_apr", NOR_NTC_R3_apr)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_ape", NOR_NTC_R3_ape)
        AppSalvaFile.SalvaValore("NOR_NTC_R2_sg", NOR_NTC_R2_sg)
        AppSalvaFile.SalvaValore("NOR_NTC_R2s_sg", NOR_NTC_R2s_sg)
        'PAR-stabpal
        AppSalvaFile.SalvaValore("NOR_NTC_R3_pain_b", NOR_NTC_R3_pain_b)
        ' Nine pile factors in three groups (pain, patr and paec), each with b, sc and st, then
        ' pa_tr. Only the R3 set exists on the NTC side, whereas the EC side writes R1 to R4.
        AppSalvaFile.SalvaValore("NOR_NTC_R3_pain_sc", NOR_NTC_R3_pain_sc)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_pain_st", NOR_NTC_R3_pain_st)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_patr_b", NOR_NTC_R3_patr_b)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_patr_sc", NOR_NTC_R3_patr_sc)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_patr_st", NOR_NTC_R3_patr_st)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_paec_b", NOR_NTC_R3_paec_b)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_paec_sc", NOR_NTC_R3_paec_sc)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_paec_st", NOR_NTC_R3_paec_st)
        AppSalvaFile.SalvaValore("NOR_NTC_R3_pa_tr", NOR_NTC_R3_pa_tr)

        ' Twelve csi keys: a csi3 and csi4 pair for pa and for each of a1 to a5.
        AppSalvaFile.SalvaValore("NOR_NTC_csi3_pa", NOR_NTC_csi3_pa)
        AppSalvaFile.SalvaValore("NOR_NTC_csi4_pa", NOR_NTC_csi4_pa)

        AppSalvaFile.SalvaValore("NOR_NTC_csi3_a1", NOR_NTC_csi3_a1)
        AppSalvaFile.SalvaValore("NOR_NTC_csi4_a1", NOR_NTC_csi4_a1)
        AppSalvaFile.SalvaValore("NOR_NTC_csi3_a2", NOR_NTC_csi3_a2)
        AppSalvaFile.SalvaValore("NOR_NTC_csi4_a2", NOR_NTC_csi4_a2)
        AppSalvaFile.SalvaValore("NOR_NTC_csi3_a3", NOR_NTC_csi3_a3)
        AppSalvaFile.SalvaValore("NOR_NTC_csi4_a3", NOR_NTC_csi4_a3)
        AppSalvaFile.SalvaValore("NOR_NTC_csi3_a4", NOR_NTC_csi3_a4)
        AppSalvaFile.SalvaValore("NOR_NTC_csi4_a4", NOR_NTC_csi4_a4)
        AppSalvaFile.SalvaValore("NOR_NTC_csi3_a5", NOR_NTC_csi3_a5)
        AppSalvaFile.SalvaValore("NOR_NTC_csi4_a5", NOR_NTC_csi4_a5)

        ' Each Psi level writes twelve keys (categories A to H, Vento, the two Neve keys and
        ' Variazioni_Termiche), then three traffic keys. That makes fifteen per level and 45
        ' across Psi0, Psi1 and Psi2.
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Categoria_A", NOR_NTC_Psi0_Categoria_A)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Categoria_B", NOR_NTC_Psi0_Categoria_B)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Categoria_C", NOR_NTC_Psi0_Categoria_C)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Categoria_D", NOR_NTC_Psi0_Categoria_D)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Categoria_E", NOR_NTC_Psi0_Categoria_E)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Categoria_F", NOR_NTC_Psi0_Categoria_F)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Categoria_G", NOR_NTC_Psi0_Categoria_G)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Categoria_H", NOR_NTC_Psi0_Categoria_H)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Vento", NOR_NTC_Psi0_Vento)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Neve_min_1000m", NOR_NTC_Psi0_Neve_min_1000m)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Neve_mag_1000m", NOR_NTC_Psi0_Neve_mag_1000m)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_Variazioni_Termiche", NOR_NTC_Psi0_Variazioni_Termiche)
        '=== 7004 31Mag  Psi0/1/2_variabili_da_traffico_...
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_variabili_da_traffico_tandem", NOR_NTC_Psi0_variabili_da_traffico_tandem)
        ' In this routine, the three traffic keys come after the twelve standard ones at each
        ' level.
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_variabili_da_traffico_distribuiti", NOR_NTC_Psi0_variabili_da_traffico_distribuiti)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi0_variabili_da_traffico_folla", NOR_NTC_Psi0_variabili_da_traffico_folla)

        ' Psi1 repeats the Psi0 layout key for key.
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Categoria_A", NOR_NTC_Psi1_Categoria_A)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Categoria_B", NOR_NTC_Psi1_Categoria_B)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Categoria_C", NOR_NTC_Psi1_Categoria_C)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Categoria_D", NOR_NTC_Psi1_Categoria_D)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Categoria_E", NOR_NTC_Psi1_Categoria_E)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Categoria_F", NOR_NTC_Psi1_Categoria_F)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Categoria_G", NOR_NTC_Psi1_Categoria_G)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Categoria_H", NOR_NTC_Psi1_Categoria_H)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Vento", NOR_NTC_Psi1_Vento)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Neve_min_1000m", NOR_NTC_Psi1_Neve_min_1000m)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Neve_mag_1000m", NOR_NTC_Psi1_Neve_mag_1000m)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_Variazioni_Termiche", NOR_NTC_Psi1_Variazioni_Termiche)
        '=== 7004 31Mag  Psi0/1/2_variabili_da_traffico_...
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_variabili_da_traffico_tandem", NOR_NTC_Psi1_variabili_da_traffico_tandem)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_variabili_da_traffico_distribuiti", NOR_NTC_Psi1_variabili_da_traffico_distribuiti)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi1_variabili_da_traffico_folla", NOR_NTC_Psi1_variabili_da_traffico_folla)

        ' Psi2 repeats it again; the EC block later writes the same 45 keys under the NOR_EC_
        ' prefix.
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Categoria_A", NOR_NTC_Psi2_Categoria_A)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Categoria_B", NOR_NTC_Psi2_Categoria_B)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Categoria_C", NOR_NTC_Psi2_Categoria_C)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Categoria_D", NOR_NTC_Psi2_Categoria_D)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Categoria_E", NOR_NTC_Psi2_Categoria_E)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Categoria_F", NOR_NTC_Psi2_Categoria_F)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Categoria_G", NOR_NTC_Psi2_Categoria_G)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Categoria_H", NOR_NTC_Psi2_Categoria_H)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Vento", NOR_NTC_Psi2_Vento)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Neve_min_1000m", NOR_NTC_Psi2_Neve_min_1000m)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Neve_mag_1000m", NOR_NTC_Psi2_Neve_mag_1000m)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_Variazioni_Termiche", NOR_NTC_Psi2_Variazioni_Termiche)
        '=== 7004 31Mag  Psi0/1/2_variabili_da_traffico_...
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_variabili_da_traffico_tandem", NOR_NTC_Psi2_variabili_da_traffico_tandem)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_variabili_da_traffico_distribuiti", NOR_NTC_Psi2_variabili_da_traffico_distribuiti)
        AppSalvaFile.SalvaValore("NOR_NTC_Psi2_variabili_da_traffico_folla", NOR_NTC_Psi2_variabili_da_traffico_folla)

        ' Three ltenc coefficients, stored as scalars.
        AppSalvaFile.SalvaValore("NOR_NTC_ltenc_k1", NOR_NTC_ltenc_k1)
        AppSalvaFile.SalvaValore("NOR_NTC_ltenc_k2", NOR_NTC_ltenc_k2)
        AppSalvaFile.SalvaValore("NOR_NTC_ltenc_k3", NOR_NTC_ltenc_k3)

        ' Three pairs of freq and qper values, one pair each for ordi, aggr and moag.
        AppSalvaFile.SalvaValore("NOR_NTC_fessl_ordi_freq", NOR_NTC_fessl_ordi_freq)
        AppSalvaFile.SalvaValore("NOR_NTC_fessl_ordi_qper", NOR_NTC_fessl_ordi_qper)

        AppSalvaFile.SalvaValore("NOR_NTC_fessl_aggr_freq", NOR_NTC_fessl_aggr_freq)
        AppSalvaFile.SalvaValore("NOR_NTC_fessl_aggr_qper", NOR_NTC_fessl_aggr_qper)

        AppSalvaFile.SalvaValore("NOR_NTC_fessl_moag_freq", NOR_NTC_fessl_moag_freq)
        AppSalvaFile.SalvaValore("NOR_NTC_fessl_moag_qper", NOR_NTC_fessl_moag_qper)

        '------------------------------------------------------------------------------------------- 	Parametri usati in verifiche EC
        AppSalvaFile.SalvaValore("MAT1_EC_cls_tipoCls", MAT1_EC_cls_tipoCls)
        ' The EC material run repeats the NTC one suffix for suffix, with MAT1_EC_ in place of
        ' MAT1_NTC_. A field added on one side needs its twin on the other for both sets to stay
        ' parallel.
        AppSalvaFile.SalvaValore("MAT1_EC_cls_fck", MAT1_EC_cls_fck)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_descr", MAT1_EC_cls_descr)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_gamma", MAT1_EC_cls_gamma)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_gammac", MAT1_EC_cls_gammac)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_fcd", MAT1_EC_cls_fcd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_E", MAT1_EC_cls_E)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_alfacc", MAT1_EC_cls_alfacc)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_taurd", MAT1_EC_cls_taurd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_epsilonC2", MAT1_EC_cls_epsilonC2)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_epsilonCu2", MAT1_EC_cls_epsilonCu2)

        ' A switch plus eleven values for _fnd, as on the NTC side.
        AppSalvaFile.SalvaValore("MAT1_EC_cls_usa_fnd", MAT1_EC_cls_usa_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_tipoCls_fnd", MAT1_EC_cls_tipoCls_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_fck_fnd", MAT1_EC_cls_fck_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_descr_fnd", MAT1_EC_cls_descr_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_gamma_fnd", MAT1_EC_cls_gamma_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_gammac_fnd", MAT1_EC_cls_gammac_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_fcd_fnd", MAT1_EC_cls_fcd_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_E_fnd", MAT1_EC_cls_E_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_alfacc_fnd", MAT1_EC_cls_alfacc_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_taurd_fnd", MAT1_EC_cls_taurd_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_epsilonC2_fnd", MAT1_EC_cls_epsilonC2_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_epsilonCu2_fnd", MAT1_EC_cls_epsilonCu2_fnd)

        ' A switch plus eleven values for _pal, again matching the NTC side.
        AppSalvaFile.SalvaValore("MAT1_EC_cls_usa_pal", MAT1_EC_cls_usa_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_tipoCls_pal", MAT1_EC_cls_tipoCls_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_fck_pal", MAT1_EC_cls_fck_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_descr_pal", MAT1_EC_cls_descr_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_gamma_pal", MAT1_EC_cls_gamma_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_gammac_pal", MAT1_EC_cls_gammac_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_fcd_pal", MAT1_EC_cls_fcd_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_E_pal", MAT1_EC_cls_E_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_alfacc_pal", MAT1_EC_cls_alfacc_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_taurd_pal", MAT1_EC_cls_taurd_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_epsilonC2_pal", MAT1_EC_cls_epsilonC2_pal)
        AppSalvaFile.SalvaValore("MAT1_EC_cls_epsilonCu2_pal", MAT1_EC_cls_epsilonCu2_pal)

        ' Ten acc values in the same order as the NTC run.
        AppSalvaFile.SalvaValore("MAT1_EC_acc_tipoAcc", MAT1_EC_acc_tipoAcc)
        AppSalvaFile.SalvaValore("MAT1_EC_acc_descr", MAT1_EC_acc_descr)
        AppSalvaFile.SalvaValore("MAT1_EC_acc_E", MAT1_EC_acc_E)
        AppSalvaFile.SalvaValore("MAT1_EC_acc_fyk", MAT1_EC_acc_fyk)
        AppSalvaFile.SalvaValore("MAT1_EC_acc_ftk", MAT1_EC_acc_ftk)
        AppSalvaFile.SalvaValore("MAT1_EC_acc_gammaS", MAT1_EC_acc_gammaS)
        AppSalvaFile.SalvaValore("MAT1_EC_acc_epsilonYD", MAT1_EC_acc_epsilonYD)
        AppSalvaFile.SalvaValore("MAT1_EC_acc_epsilonUD", MAT1_EC_acc_epsilonUD)
        AppSalvaFile.SalvaValore("MAT1_EC_acc_fyd", MAT1_EC_acc_fyd)
        AppSalvaFile.SalvaValore("MAT1_EC_acc_fud", MAT1_EC_acc_fud)

        ' Five tirt values, matching the NTC keys with the EC prefix.
        AppSalvaFile.SalvaValore("MAT1_EC_tirt_E", MAT1_EC_tirt_E)
        AppSalvaFile.SalvaValore("MAT1_EC_tirt_Tmax", MAT1_EC_tirt_Tmax)
        AppSalvaFile.SalvaValore("MAT1_EC_tirt_Tmax_usato", MAT1_EC_tirt_Tmax_usato)
        AppSalvaFile.SalvaValore("MAT1_EC_tirt_Tmax_usato_ind", MAT1_EC_tirt_Tmax_usato_ind)
        AppSalvaFile.SalvaValore("MAT1_EC_tirt_Tmax_usato_molt", MAT1_EC_tirt_Tmax_usato_molt)

        ' Twelve acp values in the same layout as on the NTC side.
        AppSalvaFile.SalvaValore("MAT1_EC_acp_tipoAcc", MAT1_EC_acp_tipoAcc)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_descr", MAT1_EC_acp_descr)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_E", MAT1_EC_acp_E)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_fy40", MAT1_EC_acp_fy40)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_ft40", MAT1_EC_acp_ft40)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_fy80", MAT1_EC_acp_fy80)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_ft80", MAT1_EC_acp_ft80)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_gammaM0", MAT1_EC_acp_gammaM0)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_fyd40", MAT1_EC_acp_fyd40)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_ftd40", MAT1_EC_acp_ftd40)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_fyd80", MAT1_EC_acp_fyd80)
        AppSalvaFile.SalvaValore("MAT1_EC_acp_ftd80", MAT1_EC_acp_ftd80)

        ' Thirteen pie values followed by the nine-key _fnd run, as on the NTC side.
        AppSalvaFile.SalvaValore("MAT1_EC_pie_descr", MAT1_EC_pie_descr)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_fk", MAT1_EC_pie_fk)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_sfrt", MAT1_EC_pie_sfrt)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_fvk0i", MAT1_EC_pie_fvk0i)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_mui", MAT1_EC_pie_mui)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_tau0i", MAT1_EC_pie_tau0i)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_usae", MAT1_EC_pie_usae)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_fvk0e", MAT1_EC_pie_fvk0e)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_mue", MAT1_EC_pie_mue)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_E", MAT1_EC_pie_E)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_gamma", MAT1_EC_pie_gamma)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_gammaM", MAT1_EC_pie_gammaM)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_gammaMs", MAT1_EC_pie_gammaMs)

        AppSalvaFile.SalvaValore("MAT1_EC_pie_usa_fnd", MAT1_EC_pie_usa_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_descr_fnd", MAT1_EC_pie_descr_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_fk_fnd", MAT1_EC_pie_fk_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_fvk0_fnd", MAT1_EC_pie_fvk0_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_mu_fnd", MAT1_EC_pie_mu_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_E_fnd", MAT1_EC_pie_E_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_gamma_fnd", MAT1_EC_pie_gamma_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_gammaM_fnd", MAT1_EC_pie_gammaM_fnd)
        AppSalvaFile.SalvaValore("MAT1_EC_pie_gammaMs_fnd", MAT1_EC_pie_gammaMs_fnd)

        ' Three CondAmb values end the EC material part.
        AppSalvaFile.SalvaValore("MAT1_EC_gen_CondAmb_fm", MAT1_EC_gen_CondAmb_fm)
        AppSalvaFile.SalvaValore("MAT1_EC_gen_CondAmb_fv", MAT1_EC_gen_CondAmb_fv)
        AppSalvaFile.SalvaValore("MAT1_EC_gen_CondAmb_fo", MAT1_EC_gen_CondAmb_fo)

        ' appro and combi are EC-only scalars with no NTC counterpart in this routine.
        AppSalvaFile.SalvaValore("NOR_EC_appro", NOR_EC_appro)
        AppSalvaFile.SalvaValore("NOR_EC_combi", NOR_EC_combi)

        ' Twenty-four factors, laid out exactly like the NTC run of six groups of four.
        AppSalvaFile.SalvaValore("NOR_EC_equ_g1f", NOR_EC_equ_g1f)
        AppSalvaFile.SalvaValore("NOR_EC_equ_g2f", NOR_EC_equ_g2f)
        AppSalvaFile.SalvaValore("NOR_EC_equ_qf", NOR_EC_equ_qf)
        AppSalvaFile.SalvaValore("NOR_EC_equ_qtf", NOR_EC_equ_qtf)

        AppSalvaFile.SalvaValore("NOR_EC_A1_g1f", NOR_EC_A1_g1f)
        AppSalvaFile.SalvaValore("NOR_EC_A1_g2f", NOR_EC_A1_g2f)
        AppSalvaFile.SalvaValore("NOR_EC_A1_qf", NOR_EC_A1_qf)
        AppSalvaFile.SalvaValore("NOR_EC_A1_qtf", NOR_EC_A1_qtf)

        AppSalvaFile.SalvaValore("NOR_EC_A2_g1f", NOR_EC_A2_g1f)
        AppSalvaFile.SalvaValore("NOR_EC_A2_g2f", NOR_EC_A2_g2f)
        AppSalvaFile.SalvaValore("NOR_EC_A2_qf", NOR_EC_A2_qf)
        AppSalvaFile.SalvaValore("NOR_EC_A2_qtf", NOR_EC_A2_qtf)

        AppSalvaFile.SalvaValore("NOR_EC_equ_g1s", NOR_EC_equ_g1s)
        AppSalvaFile.SalvaValore("NOR_EC_equ_g2s", NOR_EC_equ_g2s)
        AppSalvaFile.SalvaValore("NOR_EC_equ_qs", NOR_EC_equ_qs)
        AppSalvaFile.SalvaValore("NOR_EC_equ_qts", NOR_EC_equ_qts)

        AppSalvaFile.SalvaValore("NOR_EC_A1_g1s", NOR_EC_A1_g1s)
        AppSalvaFile.SalvaValore("NOR_EC_A1_g2s", NOR_EC_A1_g2s)
        AppSalvaFile.SalvaValore("NOR_EC_A1_qs", NOR_EC_A1_qs)
        AppSalvaFile.SalvaValore("NOR_EC_A1_qts", NOR_EC_A1_qts)

        AppSalvaFile.SalvaValore("NOR_EC_A2_g1s", NOR_EC_A2_g1s)
        AppSalvaFile.SalvaValore("NOR_EC_A2_g2s", NOR_EC_A2_g2s)
        AppSalvaFile.SalvaValore("NOR_EC_A2_qs", NOR_EC_A2_qs)
        AppSalvaFile.SalvaValore("NOR_EC_A2_qts", NOR_EC_A2_qts)

        ' The equ group of c, phi, su and k0 appears only on the EC side; M1 and M2 follow with
        ' the same four suffixes.
        AppSalvaFile.SalvaValore("NOR_EC_equ_c", NOR_EC_equ_c)
        AppSalvaFile.SalvaValore("NOR_EC_equ_phi", NOR_EC_equ_phi)
        AppSalvaFile.SalvaValore("NOR_EC_equ_su", NOR_EC_equ_su)
        AppSalvaFile.SalvaValore("NOR_EC_equ_k0", NOR_EC_equ_k0)

        AppSalvaFile.SalvaValore("NOR_EC_M1_c", NOR_EC_M1_c)
        AppSalvaFile.SalvaValore("NOR_EC_M1_phi", NOR_EC_M1_phi)
        AppSalvaFile.SalvaValore("NOR_EC_M1_su", NOR_EC_M1_su)
        AppSalvaFile.SalvaValore("NOR_EC_M1_k0", NOR_EC_M1_k0)
        AppSalvaFile.SalvaValore("NOR_EC_M2_c", NOR_EC_M2_c)
        AppSalvaFile.SalvaValore("NOR_EC_M2_phi", NOR_EC_M2_phi)
        AppSalvaFile.SalvaValore("NOR_EC_M2_su", NOR_EC_M2_su)
        AppSalvaFile.SalvaValore("NOR_EC_M2_k0", NOR_EC_M2_k0)


        ' R1 to R3 each get cap, sco and rta values, nine keys grouped by suffix rather than by R
        ' index; there is no rib key on this side.
        AppSalvaFile.SalvaValore("NOR_EC_R1_cap", NOR_EC_R1_cap)
        AppSalvaFile.SalvaValore("NOR_EC_R2_cap", NOR_EC_R2_cap)
        AppSalvaFile.SalvaValore("NOR_EC_R3_cap", NOR_EC_R3_cap)

        AppSalvaFile.SalvaValore("NOR_EC_R1_sco", NOR_EC_R1_sco)
        AppSalvaFile.SalvaValore("NOR_EC_R2_sco", NOR_EC_R2_sco)
        AppSalvaFile.SalvaValore("NOR_EC_R3_sco", NOR_EC_R3_sco)

        AppSalvaFile.SalvaValore("NOR_EC_R1_rta", NOR_EC_R1_rta)
        AppSalvaFile.SalvaValore("NOR_EC_R2_rta", NOR_EC_R2_rta)
        AppSalvaFile.SalvaValore("NOR_EC_R3_rta", NOR_EC_R3_rta)


        ' apr and ape run from R1 to R4, while sg runs from R1 to R3 only.
        AppSalvaFile.SalvaValore("NOR_EC_R1_apr", NOR_EC_R1_apr)
        AppSalvaFile.SalvaValore("NOR_EC_R2_apr", NOR_EC_R2_apr)
        AppSalvaFile.SalvaValore("NOR_EC_R3_apr", NOR_EC_R3_apr)
        AppSalvaFile.SalvaValore("NOR_EC_R4_apr", NOR_EC_R4_apr)

        AppSalvaFile.SalvaValore("NOR_EC_R1_ape", NOR_EC_R1_ape)
        AppSalvaFile.SalvaValore("NOR_EC_R2_ape", NOR_EC_R2_ape)
        AppSalvaFile.SalvaValore("NOR_EC_R3_ape", NOR_EC_R3_ape)
        AppSalvaFile.SalvaValore("NOR_EC_R4_ape", NOR_EC_R4_ape)

        AppSalvaFile.SalvaValore("NOR_EC_R1_sg", NOR_EC_R1_sg)
        AppSalvaFile.SalvaValore("NOR_EC_R2_sg", NOR_EC_R2_sg)
        AppSalvaFile.SalvaValore("NOR_EC_R3_sg", NOR_EC_R3_sg)


        ' Thirty-six pile factors: pain, patr and paec, each for R1 to R4 with b, sc and st. The
        ' NTC side has only the R3 set.
        AppSalvaFile.SalvaValore("NOR_EC_R1_pain_b", NOR_EC_R1_pain_b)
        AppSalvaFile.SalvaValore("NOR_EC_R1_pain_sc", NOR_EC_R1_pain_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R1_pain_st", NOR_EC_R1_pain_st)
        AppSalvaFile.SalvaValore("NOR_EC_R2_pain_b", NOR_EC_R2_pain_b)
        AppSalvaFile.SalvaValore("NOR_EC_R2_pain_sc", NOR_EC_R2_pain_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R2_pain_st", NOR_EC_R2_pain_st)
        AppSalvaFile.SalvaValore("NOR_EC_R3_pain_b", NOR_EC_R3_pain_b)
        AppSalvaFile.SalvaValore("NOR_EC_R3_pain_sc", NOR_EC_R3_pain_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R3_pain_st", NOR_EC_R3_pain_st)
        AppSalvaFile.SalvaValore("NOR_EC_R4_pain_b", NOR_EC_R4_pain_b)
        AppSalvaFile.SalvaValore("NOR_EC_R4_pain_sc", NOR_EC_R4_pain_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R4_pain_st", NOR_EC_R4_pain_st)


        AppSalvaFile.SalvaValore("NOR_EC_R1_patr_b", NOR_EC_R1_patr_b)
        AppSalvaFile.SalvaValore("NOR_EC_R1_patr_sc", NOR_EC_R1_patr_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R1_patr_st", NOR_EC_R1_patr_st)
        AppSalvaFile.SalvaValore("NOR_EC_R2_patr_b", NOR_EC_R2_patr_b)
        AppSalvaFile.SalvaValore("NOR_EC_R2_patr_sc", NOR_EC_R2_patr_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R2_patr_st", NOR_EC_R2_patr_st)
        AppSalvaFile.SalvaValore("NOR_EC_R3_patr_b", NOR_EC_R3_patr_b)
        AppSalvaFile.SalvaValore("NOR_EC_R3_patr_sc", NOR_EC_R3_patr_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R3_patr_st", NOR_EC_R3_patr_st)
        AppSalvaFile.SalvaValore("NOR_EC_R4_patr_b", NOR_EC_R4_patr_b)
        AppSalvaFile.SalvaValore("NOR_EC_R4_patr_sc", NOR_EC_R4_patr_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R4_patr_st", NOR_EC_R4_patr_st)


        AppSalvaFile.SalvaValore("NOR_EC_R1_paec_b", NOR_EC_R1_paec_b)
        AppSalvaFile.SalvaValore("NOR_EC_R1_paec_sc", NOR_EC_R1_paec_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R1_paec_st", NOR_EC_R1_paec_st)
        AppSalvaFile.SalvaValore("NOR_EC_R2_paec_b", NOR_EC_R2_paec_b)
        AppSalvaFile.SalvaValore("NOR_EC_R2_paec_sc", NOR_EC_R2_paec_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R2_paec_st", NOR_EC_R2_paec_st)
        AppSalvaFile.SalvaValore("NOR_EC_R3_paec_b", NOR_EC_R3_paec_b)
        AppSalvaFile.SalvaValore("NOR_EC_R3_paec_sc", NOR_EC_R3_paec_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R3_paec_st", NOR_EC_R3_paec_st)
        AppSalvaFile.SalvaValore("NOR_EC_R4_paec_b", NOR_EC_R4_paec_b)
        AppSalvaFile.SalvaValore("NOR_EC_R4_paec_sc", NOR_EC_R4_paec_sc)
        AppSalvaFile.SalvaValore("NOR_EC_R4_paec_st", NOR_EC_R4_paec_st)

        ' One pa_tr value per R index, R1 to R4.
        AppSalvaFile.SalvaValore("NOR_EC_R1_pa_tr", NOR_EC_R1_pa_tr)
        AppSalvaFile.SalvaValore("NOR_EC_R2_pa_tr", NOR_EC_R2_pa_tr)
        AppSalvaFile.SalvaValore("NOR_EC_R3_pa_tr", NOR_EC_R3_pa_tr)
        AppSalvaFile.SalvaValore("NOR_EC_R4_pa_tr", NOR_EC_R4_pa_tr)

        ' Twelve csi keys, in the same layout as the NTC run.
        AppSalvaFile.SalvaValore("NOR_EC_csi3_pa", NOR_EC_csi3_pa)
        AppSalvaFile.SalvaValore("NOR_EC_csi4_pa", NOR_EC_csi4_pa)

        AppSalvaFile.SalvaValore("NOR_EC_csi3_a1", NOR_EC_csi3_a1)
        AppSalvaFile.SalvaValore("NOR_EC_csi4_a1", NOR_EC_csi4_a1)
        AppSalvaFile.SalvaValore("NOR_EC_csi3_a2", NOR_EC_csi3_a2)
        AppSalvaFile.SalvaValore("NOR_EC_csi4_a2", NOR_EC_csi4_a2)
        AppSalvaFile.SalvaValore("NOR_EC_csi3_a3", NOR_EC_csi3_a3)
        AppSalvaFile.SalvaValore("NOR_EC_csi4_a3", NOR_EC_csi4_a3)
        AppSalvaFile.SalvaValore("NOR_EC_csi3_a4", NOR_EC_csi3_a4)
        AppSalvaFile.SalvaValore("NOR_EC_csi4_a4", NOR_EC_csi4_a4)
        AppSalvaFile.SalvaValore("NOR_EC_csi3_a5", NOR_EC_csi3_a5)
        AppSalvaFile.SalvaValore("NOR_EC_csi4_a5", NOR_EC_csi4_a5)


        ' Psi0 for EC: twelve standard keys, then three traffic keys.
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Categoria_A", NOR_EC_Psi0_Categoria_A)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Categoria_B", NOR_EC_Psi0_Categoria_B)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Categoria_C", NOR_EC_Psi0_Categoria_C)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Categoria_D", NOR_EC_Psi0_Categoria_D)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Categoria_E", NOR_EC_Psi0_Categoria_E)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Categoria_F", NOR_EC_Psi0_Categoria_F)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Categoria_G", NOR_EC_Psi0_Categoria_G)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Categoria_H", NOR_EC_Psi0_Categoria_H)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Vento", NOR_EC_Psi0_Vento)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Neve_min_1000m", NOR_EC_Psi0_Neve_min_1000m)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Neve_mag_1000m", NOR_EC_Psi0_Neve_mag_1000m)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_Variazioni_Termiche", NOR_EC_Psi0_Variazioni_Termiche)
        '=== 7004 31Mag  Psi0/1/2_variabili_da_traffico_...
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_variabili_da_traffico_tandem", NOR_EC_Psi0_variabili_da_traffico_tandem)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_variabili_da_traffico_distribuiti", NOR_EC_Psi0_variabili_da_traffico_distribuiti)
        AppSalvaFile.SalvaValore("NOR_EC_Psi0_variabili_da_traffico_folla", NOR_EC_Psi0_variabili_da_traffico_folla)

        ' Psi1 for EC; the blank lines inside this run do not change its layout, which stays
        ' twelve plus three.
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Categoria_A", NOR_EC_Psi1_Categoria_A)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Categoria_B", NOR_EC_Psi1_Categoria_B)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Categoria_C", NOR_EC_Psi1_Categoria_C)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Categoria_D", NOR_EC_Psi1_Categoria_D)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Categoria_E", NOR_EC_Psi1_Categoria_E)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Categoria_F", NOR_EC_Psi1_Categoria_F)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Categoria_G", NOR_EC_Psi1_Categoria_G)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Categoria_H", NOR_EC_Psi1_Categoria_H)


        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Vento", NOR_EC_Psi1_Vento)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Neve_min_1000m", NOR_EC_Psi1_Neve_min_1000m)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Neve_mag_1000m", NOR_EC_Psi1_Neve_mag_1000m)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_Variazioni_Termiche", NOR_EC_Psi1_Variazioni_Termiche)
        '=== 7004 31Mag  Psi0/1/2_variabili_da_traffico_...
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_variabili_da_traffico_tandem", NOR_EC_Psi1_variabili_da_traffico_tandem)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_variabili_da_traffico_distribuiti", NOR_EC_Psi1_variabili_da_traffico_distribuiti)
        AppSalvaFile.SalvaValore("NOR_EC_Psi1_variabili_da_traffico_folla", NOR_EC_Psi1_variabili_da_traffico_folla)

        ' Psi2 for EC, again twelve plus three keys.
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Categoria_A", NOR_EC_Psi2_Categoria_A)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Categoria_B", NOR_EC_Psi2_Categoria_B)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Categoria_C", NOR_EC_Psi2_Categoria_C)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Categoria_D", NOR_EC_Psi2_Categoria_D)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Categoria_E", NOR_EC_Psi2_Categoria_E)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Categoria_F", NOR_EC_Psi2_Categoria_F)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Categoria_G", NOR_EC_Psi2_Categoria_G)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Categoria_H", NOR_EC_Psi2_Categoria_H)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Vento", NOR_EC_Psi2_Vento)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Neve_min_1000m", NOR_EC_Psi2_Neve_min_1000m)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Neve_mag_1000m", NOR_EC_Psi2_Neve_mag_1000m)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_Variazioni_Termiche", NOR_EC_Psi2_Variazioni_Termiche)
        '=== 7004 31Mag  Psi0/1/2_variabili_da_traffico_...
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_variabili_da_traffico_tandem", NOR_EC_Psi2_variabili_da_traffico_tandem)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_variabili_da_traffico_distribuiti", NOR_EC_Psi2_variabili_da_traffico_distribuiti)
        AppSalvaFile.SalvaValore("NOR_EC_Psi2_variabili_da_traffico_folla", NOR_EC_Psi2_variabili_da_traffico_folla)

        ' Three ltenc coefficients for EC.
        AppSalvaFile.SalvaValore("NOR_EC_ltenc_k1", NOR_EC_ltenc_k1)
        AppSalvaFile.SalvaValore("NOR_EC_ltenc_k2", NOR_EC_ltenc_k2)
        AppSalvaFile.SalvaValore("NOR_EC_ltenc_k3", NOR_EC_ltenc_k3)

        ' Three freq and qper pairs for EC.
        AppSalvaFile.SalvaValore("NOR_EC_fessl_ordi_freq", NOR_EC_fessl_ordi_freq)
        AppSalvaFile.SalvaValore("NOR_EC_fessl_ordi_qper", NOR_EC_fessl_ordi_qper)

        AppSalvaFile.SalvaValore("NOR_EC_fessl_aggr_freq", NOR_EC_fessl_aggr_freq)
        AppSalvaFile.SalvaValore("NOR_EC_fessl_aggr_qper", NOR_EC_fessl_aggr_qper)

        AppSalvaFile.SalvaValore("NOR_EC_fessl_moag_freq", NOR_EC_fessl_moag_freq)
        AppSalvaFile.SalvaValore("NOR_EC_fessl_moag_qper", NOR_EC_fessl_moag_qper)


        '------------------------------------------------------------------------------------------- 	STB1()

        AppSalvaFile.SalvaValore("STB1_Ctr_num", STB1_Ctr_num)
        ' STB1_Ctr_num is separated from the loop it bounds by five other scalars; only the count
        ' decides how many x and z pairs are written.
        AppSalvaFile.SalvaValore("STB1_Ctr_rg_num", STB1_Ctr_rg_num)
        AppSalvaFile.SalvaValore("STB1_Ctr_rg_ini", STB1_Ctr_rg_ini)
        AppSalvaFile.SalvaValore("STB1_Ctr_rg_pas", STB1_Ctr_rg_pas)
        AppSalvaFile.SalvaValore("STB1_Ctr_sd_lm", STB1_Ctr_sd_lm)
        AppSalvaFile.SalvaValore("STB1_Ctr_met_fel", STB1_Ctr_met_fel)
        AppSalvaFile.SalvaValore("STB1_Ctr_met_bis", STB1_Ctr_met_bis)
        ' Paired x and z coordinates under one index; STB1_Ctr_num = 6 writes indices 0 to 5,
        ' twelve calls, and 0 writes none.
        For iCtr = 0 To STB1_Ctr_num - 1
            AppSalvaFile.SalvaValore("STB1_Ctr_x", STB1_Ctr_x(iCtr), iCtr)
            AppSalvaFile.SalvaValore("STB1_Ctr_z", STB1_Ctr_z(iCtr), iCtr)
        Next

        '------------------------------------------------------------------------------------------- 	FEM
        AppSalvaFile.SalvaValore("FEM_temp_Winkler", FEM_temp_Winkler)

        ' The key text uses the FEM_TEMP_ spelling exactly as these variable names do, while the
        ' next block uses FEM_temp_; the literal strings are passed as typed.
        AppSalvaFile.SalvaValore("FEM_TEMP_scorfon", FEM_TEMP_scorfon)
        AppSalvaFile.SalvaValore("FEM_TEMP_scorfon_rig", FEM_TEMP_scorfon_rig)

        '-----------------------------------------------------------------------------------------  	FEM_temp
        AppSalvaFile.SalvaValore("FEM_temp_AttrMT", FEM_temp_AttrMT)
        ' Twelve FEM_temp scalars, written in sequence with no grouping beyond their prefixes.
        AppSalvaFile.SalvaValore("FEM_temp_AttrTT", FEM_temp_AttrTT)
        AppSalvaFile.SalvaValore("FEM_temp_AttrFT", FEM_temp_AttrFT)
        AppSalvaFile.SalvaValore("FEM_temp_AttrSG", FEM_temp_AttrSG)
        AppSalvaFile.SalvaValore("FEM_temp_coefFilt", FEM_temp_coefFilt)
        AppSalvaFile.SalvaValore("FEM_temp_AdeMT", FEM_temp_AdeMT)
        AppSalvaFile.SalvaValore("FEM_temp_AdeTT", FEM_temp_AdeTT)
        AppSalvaFile.SalvaValore("FEM_temp_ka", FEM_temp_ka)
        AppSalvaFile.SalvaValore("FEM_temp_ka_sis", FEM_temp_ka_sis)
        AppSalvaFile.SalvaValore("FEM_temp_k0_puro", FEM_temp_k0_puro)
        AppSalvaFile.SalvaValore("FEM_temp_fndbloc", FEM_temp_fndbloc)
        AppSalvaFile.SalvaValore("FEM_temp_scivPegg", FEM_temp_scivPegg)

        ' Twenty-seven option values grouped by name into linTag, ruosis and the lunganc, vermom,
        ' vertag, verfes, verstg and verrib runs; none is conditional on another.
        AppSalvaFile.SalvaValore("FEM_temp_linTag", FEM_temp_linTag)
        AppSalvaFile.SalvaValore("FEM_temp_ruosis", FEM_temp_ruosis)
        AppSalvaFile.SalvaValore("FEM_temp_lunganc_nd", FEM_temp_lunganc_nd)
        AppSalvaFile.SalvaValore("FEM_temp_lunganc_lm", FEM_temp_lunganc_lm)
        AppSalvaFile.SalvaValore("FEM_temp_vermom_nfu", FEM_temp_vermom_nfu)
        AppSalvaFile.SalvaValore("FEM_temp_vermom_nfo", FEM_temp_vermom_nfo)
        AppSalvaFile.SalvaValore("FEM_temp_vermom_0cm", FEM_temp_vermom_0cm)
        AppSalvaFile.SalvaValore("FEM_temp_vermom_0cv", FEM_temp_vermom_0cv)
        AppSalvaFile.SalvaValore("FEM_temp_vermom_0fs", FEM_temp_vermom_0fs)
        AppSalvaFile.SalvaValore("FEM_temp_vertag_ivfu", FEM_temp_vertag_ivfu)
        AppSalvaFile.SalvaValore("FEM_temp_vertag_ivfo", FEM_temp_vertag_ivfo)
        AppSalvaFile.SalvaValore("FEM_temp_vertag_ivpa", FEM_temp_vertag_ivpa)
        AppSalvaFile.SalvaValore("FEM_temp_vertag_tamu", FEM_temp_vertag_tamu)
        AppSalvaFile.SalvaValore("FEM_temp_verfes_fu", FEM_temp_verfes_fu)
        AppSalvaFile.SalvaValore("FEM_temp_verfes_fo", FEM_temp_verfes_fo)
        AppSalvaFile.SalvaValore("FEM_temp_verfes_ap", FEM_temp_verfes_ap)
        AppSalvaFile.SalvaValore("FEM_temp_verfes_fkt", FEM_temp_verfes_fkt)
        AppSalvaFile.SalvaValore("FEM_temp_verfes_fk1", FEM_temp_verfes_fk1)
        AppSalvaFile.SalvaValore("FEM_temp_verfes_fk2", FEM_temp_verfes_fk2)
        AppSalvaFile.SalvaValore("FEM_temp_verfes_fk3", FEM_temp_verfes_fk3)
        AppSalvaFile.SalvaValore("FEM_temp_verfes_fk4", FEM_temp_verfes_fk4)
        AppSalvaFile.SalvaValore("FEM_temp_verfes_dfe", FEM_temp_verfes_dfe)
        AppSalvaFile.SalvaValore("FEM_temp_verstg_iam", FEM_temp_verstg_iam)
        AppSalvaFile.SalvaValore("FEM_temp_verstg_crt", FEM_temp_verstg_crt)
        AppSalvaFile.SalvaValore("FEM_temp_verstg_crp", FEM_temp_verstg_crp)
        AppSalvaFile.SalvaValore("FEM_temp_verstg_cmp", FEM_temp_verstg_cmp)
        AppSalvaFile.SalvaValore("FEM_temp_verrib_cti", FEM_temp_verrib_cti)

        ' Seven pali and sism option values are the last data written before the session is
        ' closed.
        AppSalvaFile.SalvaValore("FEM_temp_pali_qst", FEM_temp_pali_qst)
        AppSalvaFile.SalvaValore("FEM_temp_pali_rtr", FEM_temp_pali_rtr)
        AppSalvaFile.SalvaValore("FEM_temp_pali_mod", FEM_temp_pali_mod)
        AppSalvaFile.SalvaValore("FEM_temp_sism_sml", FEM_temp_sism_sml)
        AppSalvaFile.SalvaValore("FEM_temp_sism_smb", FEM_temp_sism_smb)
        AppSalvaFile.SalvaValore("FEM_temp_sism_aic", FEM_temp_sism_aic)
        ' New keys must be added above the closing TerminaSalvataggio call so they are written
        ' inside the session opened by IniziaSalvataggio. An exception from any SalvaValore call
        ' leaves the routine before that closing call is reached.
        AppSalvaFile.SalvaValore("FEM_temp_sism_aim", FEM_temp_sism_aim)

        '-----------------------------------------------------------------------------------------
        AppSalvaFile.TerminaSalvataggio()

    End Sub

End Module
