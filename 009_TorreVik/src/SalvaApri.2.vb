Partial Module SalvaApri


    ''' <summary>
    ''' Loads a saved project into the module-level working data. It resets the data, sets defaults
    ''' for keys that older files lack, then reads every name/value pair in file order. After
    ''' closing the file, it recomputes section limits and adjusts values from older file versions.
    ''' Returns without loading anything if the file cannot be opened.
    ''' </summary>
    Public Sub FileApri(ByVal nomefile As String)
        'Questa sub apre il file inserito come argomento
        Dim i As Integer, j As Integer
        ' Runs before the defaults and the read loop, so both of those override whatever it sets.
        ' If the file cannot be opened, this reset has still happened.
        ResetDatabase()

        ' XA receives the header info, including the version. XD is reused for every value read.
        Dim XA As New MideVan.AppApriFile.InfoProgramma
        Dim XD As New MideVan.AppApriFile.InfoDato
        ' Returns before any default below is set, so on failure the data is left as ResetDatabase
        ' put it.
        If Not MideVan.AppApriFile.IniziaLettura(nomefile, XA) Then Exit Sub
        ' The version string is kept as read. The numeric comparison for old files happens after
        ' the loop.
        DG1_ver_file = XA.Versione
        ' NTC is the default. Only a "NOR_nor" key in the file changes it.
        NOR_nor = NormativaUsata.NTC
        ' These apply only to files newer than version 13 that lack the TT keys. For version 13 or
        ' lower they are overwritten after reading.
        FEM_temp_AttrTT = 0.67
        FEM_temp_AdeTT = 0.0
        ' All three strength flags start False for layer slots 0 to 14. After reading, a layer
        ' whose file gave no flag is then recognisable and gets one from its type. Slots from 15
        ' up are not cleared here.
        For j = 0 To 14
            TRF1_ter_coe_si(j) = False
            TRF1_ter_su_si(j) = False
            TRF1_ter_qu_si(j) = False
        Next
        ' Defaults for files without these two keys.
        FEM_TEMP_scorfon = 0
        ' The # type character makes 10000 a Double literal, which matches the ValoreDouble read
        ' used when the file does carry FEM_TEMP_scorfon_rig. FEM_TEMP_scorfon itself is read with
        ' ValoreInteger, so its default is the integer 0.
        FEM_TEMP_scorfon_rig = 10000#
        ' Defaults used when the file lacks these keys. Other NOR_NTC factors, such as the
        ' NOR_NTC_R3_ group, get no default here.
        NOR_NTC_M1_k0 = 1.0
        ' The two k0 defaults differ: 1.0 for M1 and 1.25 for M2. A file that has neither key
        ' therefore loads them with different values. The c, phi and su factors of M1 and M2 get
        ' nothing before the loop.
        NOR_NTC_M2_k0 = 1.25
        ' Of the four R3s defaults, cap and rta start at 1.2 while sco and rib start at 1.0. Each
        ' has its own key, so a file carrying only some of them ends with a mix of read and
        ' default values.
        NOR_NTC_R3s_cap = 1.2
        NOR_NTC_R3s_sco = 1.0
        NOR_NTC_R3s_rta = 1.2
        NOR_NTC_R3s_rib = 1.0
        ' Both default to 0 for files that lack the keys.
        TRF1_fld_i_V = 0.0
        TRF1_fld_i_M = 0.0
        ' Defaults for pile slots 0 to 19. Each file entry replaces only the slot at its index, so
        ' slots the file doesn't mention keep these values.
        For i = 0 To 19
            ESG1_pali_cls_bfi(i) = 1.2
            ' The bnu array is filled from the file with ValoreInteger. The other four arrays in
            ' this loop use ValoreDouble, so bnu is the one whose default and file values are
            ' whole numbers.
            ESG1_pali_cls_bnu(i) = 12
            ESG1_pali_cls_bcf(i) = 5
            ESG1_pali_cls_sfi(i) = 8
            ESG1_pali_cls_spa(i) = 25
        Next
        ' Defaults for files without these keys. When present, the keys are read as integers
        ' further down.
        MAT1_NTC_pie_usae = 1
        MAT1_EC_pie_usae = 1
        MAT1_NTC_pie_sfrt = 0
        MAT1_EC_pie_sfrt = 0
        ' Each call fills XD with the next name/value pair, and the loop stops when LeggiValore
        ' returns False. A name that matches no Case is skipped without error, so a key the save
        ' code writes is only loaded if it is listed here. A name that appears twice keeps its
        ' last value. For a field with both an old and a new key form, whichever is read last
        ' wins. Indexed keys write at the XD.Indice positions as given, with no check against the
        ' count keys or array bounds. An index outside an array's bounds throws
        ' IndexOutOfRangeException.
        While (MideVan.AppApriFile.LeggiValore(XD))
            ' Each Case compares against the key text exactly as it is spelled here. The listed
            ' names mix case between groups, for example "SSM1_Si" next to "SSm1_bmv", so a new
            ' Case should copy the spelling that the save code writes.
            Select Case XD.Nome
                ' The DG1_ text fields take XD.Valore, the raw string, with no numeric or boolean
                ' conversion. They are stored as the file gives them.
                Case "DG1_descprg"
                    DG1_descprg = XD.Valore
                Case "DG1_commit"
                    DG1_commit = XD.Valore
                Case "DG1_locsito"
                    DG1_locsito = XD.Valore
                Case "DG1_proget"
                    DG1_proget = XD.Valore
                Case "DG1_dirlav"
                    DG1_dirlav = XD.Valore
                Case "DG1_impresa"
                    DG1_impresa = XD.Valore
                Case "DG1_filogo"
                    DG1_filogo = XD.Valore
                ' ESG1_tipo, like the other plain ESG1_ settings before the elevation arrays, is a
                ' single value with no index. The accessor used (ValoreInteger, ValoreDouble or
                ' ValoreBoolean) has to match the variable's kind, so changing a field's type
                ' means changing the accessor here too.
                Case "ESG1_tipo"
                    ESG1_tipo = XD.ValoreInteger
                Case "ESG1_intmod_nv" '20.01.2014
                    ESG1_intmod_nv = XD.ValoreInteger
                Case "ESG1_intmod"
                    ESG1_intmod = XD.ValoreInteger
                ' ESG1_intmod_val is read as a Double, while its companion ESG1_intmod is an
                ' integer code. The two are separate keys, and nothing here checks that one is
                ' present when the other is.
                Case "ESG1_intmod_val"
                    ESG1_intmod_val = XD.ValoreDouble
                ' The lngMur pair follows the same pattern: an integer key and a Double value key.
                ' Each is optional, and this routine leaves either one untouched when it is
                ' absent.
                Case "ESG1_lngMur" '05.03.2016
                    ESG1_lngMur = XD.ValoreInteger
                Case "ESG1_lngMur_val" '05.03.2016
                    ESG1_lngMur_val = XD.ValoreDouble
                ' ESG1_terCap_att is taken with ValoreBoolean and ESG1_terCap_ind with
                ' ValoreInteger. The routine does not tie the integer to any array size.
                Case "ESG1_terCap_att" '23.03.2016
                    ESG1_terCap_att = XD.ValoreBoolean
                Case "ESG1_terCap_ind" '23.03.2016
                    ESG1_terCap_ind = XD.ValoreInteger
                ' ESG1_elev_conc_z_pf is a single Double, unlike the per-slot elevation arrays
                ' that follow it.
                Case "ESG1_elev_conc_z_pf" '10.02.2016
                    ESG1_elev_conc_z_pf = XD.ValoreDouble
                ' This count is also read by the legacy fe_stf and fe_armT cases further down, at
                ' the moment each of them is met. Its value at that point in the file decides
                ' which height they copy, not the value it has when reading ends.
                Case "ESG1_elev_conc_num"
                    ESG1_elev_conc_num = XD.ValoreInteger
                Case "ESG1_elev_conc_h"
                    ' Indice(0) is the slot number. It is not checked against ESG1_elev_conc_num,
                    ' which is read as a separate key.
                    ESG1_elev_conc_h(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_elev_conc_y1"
                    ' y1 and y2 use the same single index as ESG1_elev_conc_h. For one slot, the
                    ' three values come from three separate keys that may appear in any order.
                    ESG1_elev_conc_y1(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_elev_conc_y2"
                    ESG1_elev_conc_y2(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_elev_punSez_inf"
                    ' The punSez arrays store integers taken with ValoreInteger. Their values are
                    ' not compared with se2_nro, which may not have been read yet at this point.
                    ESG1_elev_punSez_inf(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_elev_punSez_sup"
                    ESG1_elev_punSez_sup(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_elev_filo_tipo"
                    ' The filo pair is a plain integer and a Double, both single values with no
                    ' index.
                    ESG1_elev_filo_tipo = XD.ValoreInteger
                Case "ESG1_elev_filo_deltay"
                    ESG1_elev_filo_deltay = XD.ValoreDouble
                Case "se2_nro"
                    ' This count sets how many sections get se3_sezione_limiti after the loop. The
                    ' section arrays below take one to three indices from the file.
                    se2_nro = XD.ValoreInteger

                Case "se2_tipo"
                    ' Each one-index se2_ entry writes straight into that section's slot. An entry
                    ' may come before or after se2_nro in the file, because the count is used only
                    ' once the loop has finished.
                    se2_tipo(XD.Indice(0)) = XD.ValoreInteger
                Case "se2_descr"
                    se2_descr(XD.Indice(0)) = XD.Valore
                Case "se2_bw"
                    se2_bw(XD.Indice(0)) = XD.ValoreDouble
                Case "se2_ncon"
                    ' se2_ncon holds one integer per section. The two-index arrays that follow are
                    ' written on their own and are not limited by it here.
                    se2_ncon(XD.Indice(0)) = XD.ValoreInteger
                Case "se2_tcon"
                    ' Two indices per entry: section, then the second position as stored by the
                    ' file.
                    se2_tcon(XD.Indice(0), XD.Indice(1)) = XD.ValoreInteger
                Case "se2_pmat"
                    ' se2_pmat and se2_nver use the same two-index form as se2_tcon, with the
                    ' section as the first index.
                    se2_pmat(XD.Indice(0), XD.Indice(1)) = XD.ValoreInteger
                Case "se2_nver"
                    se2_nver(XD.Indice(0), XD.Indice(1)) = XD.ValoreInteger
                Case "se2_zver"
                    ' Three indices per entry. All three come straight from the file.
                    se2_zver(XD.Indice(0), XD.Indice(1), XD.Indice(2)) = XD.ValoreDouble
                Case "se2_yver"
                    ' se2_yver and se2_rver take the same three indices as se2_zver, so the values
                    ' for one position arrive as three separate keys.
                    se2_yver(XD.Indice(0), XD.Indice(1), XD.Indice(2)) = XD.ValoreDouble
                Case "se2_rver"
                    se2_rver(XD.Indice(0), XD.Indice(1), XD.Indice(2)) = XD.ValoreDouble
                Case "cp1_Cprf"
                    ' A 0 read here does not survive. After the loop, a zero cp1_Cprf is replaced
                    ' by 5.0, so a file cannot store 0 for it.
                    cp1_Cprf = XD.ValoreDouble
                Case "fe1_nrofor"
                    ' fe1_nrofor is stored on its own. The fe1_ arrays below are written at the
                    ' file's indices and are neither sized nor checked against it here.
                    fe1_nrofor = XD.ValoreInteger
                Case "fe1_nrover"
                    ' fe1_nrover takes one index, while the three coordinate arrays after it take
                    ' two. Each is written as the file gives it, with no cross-check between them.
                    fe1_nrover(XD.Indice(0)) = XD.ValoreInteger
                Case "fe1_Xfor"
                    fe1_Xfor(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "fe1_Yfor"
                    fe1_Yfor(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "fe1_Zfor"
                    fe1_Zfor(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "fe1_diamet"
                    ' From fe1_diamet on, each fe1_ array takes one index from the file. Its value
                    ' is converted to the array's kind: Double, Integer, or the raw String for
                    ' fe1_tipfer and fe1_etiche.
                    fe1_diamet(XD.Indice(0)) = XD.ValoreDouble
                Case "fe1_nrofer"
                    fe1_nrofer(XD.Indice(0)) = XD.ValoreInteger
                Case "fe1_Xfin"
                    fe1_Xfin(XD.Indice(0)) = XD.ValoreDouble
                Case "fe1_Yfin"
                    fe1_Yfin(XD.Indice(0)) = XD.ValoreDouble
                Case "fe1_Zfin"
                    fe1_Zfin(XD.Indice(0)) = XD.ValoreDouble
                Case "fe1_regcaI"
                    ' The regcaI and regcaF values are integers read from separate keys. Nothing
                    ' here checks that both exist for the same index.
                    fe1_regcaI(XD.Indice(0)) = XD.ValoreInteger
                Case "fe1_regcaF"
                    fe1_regcaF(XD.Indice(0)) = XD.ValoreInteger
                Case "fe1_contin"
                    fe1_contin(XD.Indice(0)) = XD.ValoreInteger
                Case "fe1_gruppo"
                    fe1_gruppo(XD.Indice(0)) = XD.ValoreInteger
                Case "fe1_tipfer"
                    fe1_tipfer(XD.Indice(0)) = XD.Valore
                Case "fe1_etiche"
                    fe1_etiche(XD.Indice(0)) = XD.Valore
                Case "fe1_Xesp"
                    ' fe1_Xesp and fe1_Zesp are Doubles with one index. There is no fe1_Yesp key
                    ' in this list.
                    fe1_Xesp(XD.Indice(0)) = XD.ValoreDouble
                Case "fe1_Zesp"
                    fe1_Zesp(XD.Indice(0)) = XD.ValoreDouble
                Case "feD_diam"
                    ' feD_diam and feD_num are single values, a Double and an Integer, outside the
                    ' indexed fe1_ arrays.
                    feD_diam = XD.ValoreDouble
                Case "feD_num"
                    feD_num = XD.ValoreInteger
                ' Older files store one stirrup value instead of per-segment arrays. Each of the
                ' three legacy keys fe_stf_numB, fe_stf_pasS and fe_stf_diam writes slot 0, forces
                ' fe_stf_numTratti to 1 and sets segment 0's height to
                ' ESG1_elev_conc_h(ESG1_elev_conc_num - 1). That height is read at the moment the
                ' key is met, so "ESG1_elev_conc_num" and its matching "ESG1_elev_conc_h" entry
                ' must come earlier in the file. If ESG1_elev_conc_num is still 0 here, the index
                ' is -1 and the access throws IndexOutOfRangeException. Example: with
                ' ESG1_elev_conc_num = 3 the height comes from ESG1_elev_conc_h(2).
                Case "fe_stf_numB"
                    fe_stf_numB_T(0) = XD.ValoreDouble
                    fe_stf_numTratti = 1
                    fe_stf_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
                ' Same legacy handling as "fe_stf_numB". Any mix of the three legacy keys gives
                ' the same segment count and height, because each one writes the same two values.
                Case "fe_stf_pasS"
                    fe_stf_pasS_T(0) = XD.ValoreDouble
                    fe_stf_numTratti = 1
                    fe_stf_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
                ' Same legacy handling as "fe_stf_numB". It depends in the same way on
                ' ESG1_elev_conc_num and ESG1_elev_conc_h having been read earlier.
                Case "fe_stf_diam"
                    fe_stf_diam_T(0) = XD.ValoreDouble
                    fe_stf_numTratti = 1
                    fe_stf_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
                ' When a file holds both legacy and per-segment keys, the one met last decides the
                ' count. A legacy stirrup key read after this one sets fe_stf_numTratti back to 1.
                Case "fe_stf_numTratti"
                    fe_stf_numTratti = XD.ValoreInteger
                Case "fe_stf_altTratti"
                    ' These per-segment arrays write at the index the file gives. They can
                    ' therefore overwrite slot 0 after a legacy key filled it, or be overwritten
                    ' there by a legacy key read later.
                    fe_stf_altTratti(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_stf_numB_T"
                    fe_stf_numB_T(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_stf_pasS_T"
                    fe_stf_pasS_T(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_stf_diam_T"
                    fe_stf_diam_T(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_stf_si"
                    ' fe_stf_si gets no default before the loop, so a file without it leaves the
                    ' flag as the reset put it.
                    fe_stf_si = XD.ValoreBoolean
                Case "fe_stf_intcls_si"
                    ' The fe_stf_intcls_ group is all scalars: two booleans (si and sb) and five
                    ' Doubles, each read from its own key, with no index and no legacy form.
                    fe_stf_intcls_si = XD.ValoreBoolean
                Case "fe_stf_intcls_cc"
                    fe_stf_intcls_cc = XD.ValoreDouble
                Case "fe_stf_intcls_mc"
                    fe_stf_intcls_mc = XD.ValoreDouble
                Case "fe_stf_intcls_ct"
                    fe_stf_intcls_ct = XD.ValoreDouble
                Case "fe_stf_intcls_mt"
                    fe_stf_intcls_mt = XD.ValoreDouble
                Case "fe_stf_intcls_sb"
                    fe_stf_intcls_sb = XD.ValoreBoolean
                Case "fe_stf_intcls_bi"
                    fe_stf_intcls_bi = XD.ValoreDouble
                Case "fe_atf_numB"
                    ' The fe_atf_ arrays take one index each. Unlike the fe_stf and fe_armT
                    ' groups, they have no segment count and no legacy single-value keys in this
                    ' routine.
                    fe_atf_numB(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_atf_pasS"
                    fe_atf_pasS(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_atf_diam"
                    fe_atf_diam(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_atf_si"
                    fe_atf_si = XD.ValoreBoolean
                Case "fe_armF_anccos_si"
                    ' Every fe_armF_anccos_ key is a scalar. Flags use ValoreBoolean, the nb
                    ' values use ValoreInteger and the rest use ValoreDouble.
                    fe_armF_anccos_si = XD.ValoreBoolean
                Case "fe_armF_anccos_arm_a_si"
                    ' The arm_a values with suffixes 0 and 1 are separate scalar variables, not
                    ' two elements of one array, so each suffix needs its own Case.
                    fe_armF_anccos_arm_a_si = XD.ValoreBoolean
                Case "fe_armF_anccos_arm_a_nb0"
                    fe_armF_anccos_arm_a_nb0 = XD.ValoreInteger
                Case "fe_armF_anccos_arm_a_db0"
                    fe_armF_anccos_arm_a_db0 = XD.ValoreDouble
                Case "fe_armF_anccos_arm_a_nb1"
                    fe_armF_anccos_arm_a_nb1 = XD.ValoreInteger
                Case "fe_armF_anccos_arm_a_db1"
                    fe_armF_anccos_arm_a_db1 = XD.ValoreDouble
                Case "fe_armF_anccos_arm_a_alfa_si"
                    fe_armF_anccos_arm_a_alfa_si = XD.ValoreBoolean
                Case "fe_armF_anccos_arm_a_alfa"
                    fe_armF_anccos_arm_a_alfa = XD.ValoreDouble
                Case "fe_armF_anccos_arm_a_beta_si"
                    fe_armF_anccos_arm_a_beta_si = XD.ValoreBoolean
                Case "fe_armF_anccos_arm_a_beta"
                    fe_armF_anccos_arm_a_beta = XD.ValoreDouble
                Case "fe_armF_anccos_arm_b_si"
                    ' The arm_b set also keeps suffix 0 and suffix 1 as separate scalars, five
                    ' values for each suffix. Only the flag is shared.
                    fe_armF_anccos_arm_b_si = XD.ValoreBoolean
                Case "fe_armF_anccos_arm_b_nb0"
                    fe_armF_anccos_arm_b_nb0 = XD.ValoreInteger
                Case "fe_armF_anccos_arm_b_ps0"
                    fe_armF_anccos_arm_b_ps0 = XD.ValoreDouble
                Case "fe_armF_anccos_arm_b_ds0"
                    fe_armF_anccos_arm_b_ds0 = XD.ValoreDouble
                Case "fe_armF_anccos_arm_b_bw0"
                    fe_armF_anccos_arm_b_bw0 = XD.ValoreDouble
                Case "fe_armF_anccos_arm_b_d0"
                    fe_armF_anccos_arm_b_d0 = XD.ValoreDouble
                Case "fe_armF_anccos_arm_b_nb1"
                    fe_armF_anccos_arm_b_nb1 = XD.ValoreInteger
                Case "fe_armF_anccos_arm_b_ps1"
                    fe_armF_anccos_arm_b_ps1 = XD.ValoreDouble
                Case "fe_armF_anccos_arm_b_ds1"
                    fe_armF_anccos_arm_b_ds1 = XD.ValoreDouble
                Case "fe_armF_anccos_arm_b_bw1"
                    fe_armF_anccos_arm_b_bw1 = XD.ValoreDouble
                Case "fe_armF_anccos_arm_b_d1"
                    fe_armF_anccos_arm_b_d1 = XD.ValoreDouble
                ' Older files store one value for this reinforcement instead of per-segment
                ' arrays. Each legacy fe_armT key writes slot 0, forces fe_armT_numTratti to 1 and
                ' takes segment 0's height from ESG1_elev_conc_h(ESG1_elev_conc_num - 1). Those
                ' two must already have been read, and ESG1_elev_conc_num = 0 at this point would
                ' give index -1 and an IndexOutOfRangeException.
                Case "fe_armT_M_diam"
                    fe_armT_M_diamT(0) = XD.ValoreDouble
                    fe_armT_numTratti = 1
                    fe_armT_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
                ' Same legacy handling as "fe_armT_M_diam", with the same dependency on the
                ' elevation values read earlier.
                Case "fe_armT_M_passo"
                    fe_armT_M_passoT(0) = XD.ValoreDouble
                    fe_armT_numTratti = 1
                    fe_armT_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
                ' Same legacy handling as "fe_armT_M_diam", with the same dependency on the
                ' elevation values read earlier.
                Case "fe_armT_V_diam"
                    fe_armT_V_diamT(0) = XD.ValoreDouble
                    fe_armT_numTratti = 1
                    fe_armT_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
                ' Same legacy handling as the other fe_armT keys. The two assignments come in the
                ' other order but give the same result.
                Case "fe_armT_V_passo"
                    fe_armT_V_passoT(0) = XD.ValoreDouble
                    fe_armT_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
                    fe_armT_numTratti = 1
                ' A legacy fe_armT key read after this one resets the count to 1, so for a file
                ' holding both forms the last key read wins.
                Case "fe_armT_numTratti"
                    fe_armT_numTratti = XD.ValoreInteger
                Case "fe_armT_M_diamT"
                    ' These fe_armT arrays take their index from the file. Like the fe_stf
                    ' per-segment arrays, they can replace slot 0 after a legacy fe_armT key wrote
                    ' it, or be replaced by one read later.
                    fe_armT_M_diamT(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_armT_M_passoT"
                    fe_armT_M_passoT(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_armT_V_diamT"
                    fe_armT_V_diamT(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_armT_V_passoT"
                    fe_armT_V_passoT(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_armT_altTratti"
                    fe_armT_altTratti(XD.Indice(0)) = XD.ValoreDouble
                Case "fe_armT_si"
                    fe_armT_si = XD.ValoreBoolean
                Case "fe_armT_cprf"
                    ' fe_armT_cprf is kept as read, zero included. Only cp1_Cprf gets a zero
                    ' replaced after the loop.
                    fe_armT_cprf = XD.ValoreDouble
                Case "bk_c_5_B"
                    ' The bk_c_5_ values are independent Doubles with no defaults before the loop.
                    ' A file holding only some of them leaves the others as the reset set them.
                    bk_c_5_B = XD.ValoreDouble
                Case "bk_c_5_h0"
                    bk_c_5_h0 = XD.ValoreDouble
                Case "bk_c_5_h1"
                    bk_c_5_h1 = XD.ValoreDouble
                Case "bk_c_5_A0"
                    bk_c_5_A0 = XD.ValoreDouble
                Case "bk_c_5_A2"
                    bk_c_5_A2 = XD.ValoreDouble
                Case "bk_c_5_C2"
                    bk_c_5_C2 = XD.ValoreDouble
                Case "bk_c_5_D2"
                    bk_c_5_D2 = XD.ValoreDouble
                Case "bk_c_5_F2"
                    bk_c_5_F2 = XD.ValoreDouble
                Case "bk_c_5_G2"
                    bk_c_5_G2 = XD.ValoreDouble
                Case "bk_c_5_H2"
                    bk_c_5_H2 = XD.ValoreDouble
                Case "bk_c_5_A3"
                    bk_c_5_A3 = XD.ValoreDouble
                Case "bk_c_5_C3"
                    bk_c_5_C3 = XD.ValoreDouble
                Case "bk_c_5_D3"
                    bk_c_5_D3 = XD.ValoreDouble
                Case "bk_c_5_F3"
                    bk_c_5_F3 = XD.ValoreDouble
                Case "bk_c_5_G3"
                    bk_c_5_G3 = XD.ValoreDouble
                Case "bk_c_5_H3"
                    bk_c_5_H3 = XD.ValoreDouble
                Case "bk_c_icl"
                    ' bk_c_icl, bk_c_perc, bk_c_Cicl and bk_c_Cperc are plain Doubles, each read
                    ' from its own key with no index.
                    bk_c_icl = XD.ValoreDouble
                Case "bk_c_perc"
                    bk_c_perc = XD.ValoreDouble
                Case "bk_c_Cicl"
                    bk_c_Cicl = XD.ValoreDouble
                Case "bk_c_Cperc"
                    bk_c_Cperc = XD.ValoreDouble
                Case "RIS_C_u_cls"
                    ' The two RIS_C_u_ values are single Doubles read directly, with no adjustment
                    ' after the loop.
                    RIS_C_u_cls = XD.ValoreDouble
                Case "RIS_C_u_acc"
                    RIS_C_u_acc = XD.ValoreDouble
                    'FEP1---------------------------------------------------------------------
                Case "ESG1_mensF_tipo"
                    ' ESG1_mensF_tipo is read as an integer code. The mensF_0, mensF_1 and mensF_2
                    ' values after it are all stored whatever the code holds, because none of
                    ' these Cases reads conditionally.
                    ESG1_mensF_tipo = XD.ValoreInteger
                Case "ESG1_mensF_0_ls"
                    ESG1_mensF_0_ls = XD.ValoreDouble
                Case "ESG1_mensF_0_c"
                    ESG1_mensF_0_c = XD.ValoreDouble
                Case "ESG1_mensF_0_g"
                    ESG1_mensF_0_g = XD.ValoreDouble
                Case "ESG1_mensF_0_h"
                    ESG1_mensF_0_h = XD.ValoreDouble
                ' The mensF_1 and mensF_2 groups are separate scalar sets, not arrays indexed by 1
                ' and 2. Only some names recur in both, such as c, g, h, ls, e and dmv.
                Case "ESG1_mensF_1_c"
                    ESG1_mensF_1_c = XD.ValoreDouble
                Case "ESG1_mensF_1_d"
                    ESG1_mensF_1_d = XD.ValoreDouble
                Case "ESG1_mensF_1_g"
                    ESG1_mensF_1_g = XD.ValoreDouble
                Case "ESG1_mensF_1_h"
                    ESG1_mensF_1_h = XD.ValoreDouble
                Case "ESG1_mensF_1_ls"
                    ESG1_mensF_1_ls = XD.ValoreDouble
                Case "ESG1_mensF_1_e"
                    ESG1_mensF_1_e = XD.ValoreDouble
                Case "ESG1_mensF_1_f"
                    ESG1_mensF_1_f = XD.ValoreDouble
                Case "ESG1_mensF_1_dmv"
                    ESG1_mensF_1_dmv = XD.ValoreDouble
                Case "ESG1_mensF_2_c"
                    ESG1_mensF_2_c = XD.ValoreDouble
                Case "ESG1_mensF_2_g"
                    ESG1_mensF_2_g = XD.ValoreDouble
                Case "ESG1_mensF_2_h"
                    ESG1_mensF_2_h = XD.ValoreDouble
                Case "ESG1_mensF_2_ls"
                    ESG1_mensF_2_ls = XD.ValoreDouble
                Case "ESG1_mensF_2_e"
                    ESG1_mensF_2_e = XD.ValoreDouble
                Case "ESG1_mensF_2_im"
                    ESG1_mensF_2_im = XD.ValoreDouble
                Case "ESG1_mensF_2_is"
                    ESG1_mensF_2_is = XD.ValoreDouble
                Case "ESG1_mensF_2_iv"
                    ESG1_mensF_2_iv = XD.ValoreDouble
                Case "ESG1_mensF_2_dmv"
                    ESG1_mensF_2_dmv = XD.ValoreDouble
                Case "ESG1_magr_spes"
                    ' The magr keys are two Doubles and a flag, read independently with no
                    ' defaults before the loop.
                    ESG1_magr_spes = XD.ValoreDouble
                Case "ESG1_magr_fuor"
                    ESG1_magr_fuor = XD.ValoreDouble
                Case "ESG1_magr_si"
                    ESG1_magr_si = XD.ValoreBoolean
                Case "ESG1_mensM_num"
                    ' ESG1_mensM_num and the mensM arrays are read independently. An entry at an
                    ' index at or above the count is still stored.
                    ESG1_mensM_num = XD.ValoreInteger
                Case "ESG1_mensM_NaM"
                    ' NaM is the one integer array in the mensM group. The z, h, sps and lun
                    ' arrays are Doubles.
                    ESG1_mensM_NaM(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_mensM_z_0"
                    ESG1_mensM_z_0(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensM_h_0"
                    ESG1_mensM_h_0(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensM_z_1"
                    ESG1_mensM_z_1(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensM_h_1"
                    ESG1_mensM_h_1(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensM_sps"
                    ESG1_mensM_sps(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensM_lun"
                    ESG1_mensM_lun(XD.Indice(0)) = XD.ValoreDouble
                    '---------------------------------------------------------
                Case "ESG1_mensV_num"
                    ' The mensV keys repeat the mensM layout, a count plus one integer array and
                    ' six Double arrays, and fill their own variables.
                    ESG1_mensV_num = XD.ValoreInteger
                Case "ESG1_mensV_NaM"
                    ESG1_mensV_NaM(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_mensV_z_0"
                    ESG1_mensV_z_0(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensV_h_0"
                    ESG1_mensV_h_0(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensV_z_1"
                    ESG1_mensV_z_1(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensV_h_1"
                    ESG1_mensV_h_1(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensV_sps"
                    ESG1_mensV_sps(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_mensV_lun"
                    ESG1_mensV_lun(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_num"
                    ' ESG1_pali_num is read as an integer count, but the defaults before the loop
                    ' always fill 20 slots whatever value it takes.
                    ESG1_pali_num = XD.ValoreInteger
                Case "ESG1_pali_si"
                    ESG1_pali_si = XD.ValoreBoolean
                Case "ESG1_pali_lung"
                    ' In the per-index pile arrays, lung, dst_F, scos, incl and dst_P are Doubles,
                    ' tipo is an Integer and cern is a Boolean.
                    ESG1_pali_lung(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_dst_F"
                    ESG1_pali_dst_F(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_scos"
                    ESG1_pali_scos(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_incl"
                    ESG1_pali_incl(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_dst_P"
                    ESG1_pali_dst_P(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_tipo"
                    ESG1_pali_tipo(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_pali_cern"
                    ESG1_pali_cern(XD.Indice(0)) = XD.ValoreBoolean
                Case "ESG1_pali_cls_diam"
                    ' ESG1_pali_cls_diam has no default before the loop, unlike the five cls_
                    ' arrays that follow it.
                    ESG1_pali_cls_diam(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_cls_bfi"
                    ESG1_pali_cls_bfi(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_cls_bnu"
                    ESG1_pali_cls_bnu(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_pali_cls_bcf"
                    ESG1_pali_cls_bcf(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_cls_sfi"
                    ESG1_pali_cls_sfi(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_cls_spa"
                    ESG1_pali_cls_spa(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_micro_dI"
                    ' The three micro_ arrays are Doubles with one index and, unlike the five cls_
                    ' arrays above, no defaults before the loop.
                    ESG1_pali_micro_dI(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_micro_dE"
                    ESG1_pali_micro_dE(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_pali_micro_dB"
                    ESG1_pali_micro_dB(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_spt_num"
                    ' ESG1_spt_num is stored on its own. spt_quota and spt_val are written at the
                    ' file's indices without reference to it.
                    ESG1_spt_num = XD.ValoreInteger
                Case "ESG1_spt_quota"
                    ESG1_spt_quota(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_spt_val"
                    ESG1_spt_val(XD.Indice(0)) = XD.ValoreDouble

                Case "ESG1_tirt_si"
                    ' The tirt group has a flag and a count, then per-index arrays. desc takes the
                    ' raw text, indB takes an integer, and every other tirt array takes a Double.
                    ESG1_tirt_si = XD.ValoreBoolean
                Case "ESG1_tirt_num"
                    ESG1_tirt_num = XD.ValoreInteger
                Case "ESG1_tirt_desc"
                    ESG1_tirt_desc(XD.Indice(0)) = XD.Valore
                Case "ESG1_tirt_dst_T"
                    ESG1_tirt_dst_T(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_tirt_z"
                    ESG1_tirt_z(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_tirt_incl"
                    ESG1_tirt_incl(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_tirt_Llib"
                    ESG1_tirt_Llib(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_tirt_Lsig"
                    ESG1_tirt_Lsig(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_tirt_scos"
                    ESG1_tirt_scos(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_tirt_Area"
                    ESG1_tirt_Area(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_tirt_PreT"
                    ESG1_tirt_PreT(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_tirt_indB"
                    ESG1_tirt_indB(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_nrosva"
                    ' ESG1_bulb_nrosva is stored on its own. In the per-index bulb arrays, dpesva
                    ' and alfsva are Doubles and every other one is read with ValoreInteger.
                    ESG1_bulb_nrosva = XD.ValoreInteger
                Case "ESG1_bulb_tsusva"
                    ESG1_bulb_tsusva(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_tivsva"
                    ESG1_bulb_tivsva(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_tstsva"
                    ESG1_bulb_tstsva(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_dutsva"
                    ESG1_bulb_dutsva(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_dpesva"
                    ESG1_bulb_dpesva(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_bulb_alfsva"
                    ESG1_bulb_alfsva(XD.Indice(0)) = XD.ValoreDouble
                Case "ESG1_bulb_trmsva"
                    ESG1_bulb_trmsva(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_sptsva"
                    ESG1_bulb_sptsva(XD.Indice(0)) = XD.ValoreInteger
                ' The four sptMin, sptMed, sptNum and sptTipo arrays, and the matching pl ones
                ' below, are integers with one index each.
                Case "ESG1_bulb_sptMin"
                    ESG1_bulb_sptMin(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_sptMed"
                    ESG1_bulb_sptMed(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_sptNum"
                    ESG1_bulb_sptNum(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_sptTipo"
                    ESG1_bulb_sptTipo(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_plsva"
                    ESG1_bulb_plsva(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_plMin"
                    ESG1_bulb_plMin(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_plMed"
                    ESG1_bulb_plMed(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_plNum"
                    ESG1_bulb_plNum(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_plTipo"
                    ESG1_bulb_plTipo(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_lesva"
                    ESG1_bulb_lesva(XD.Indice(0)) = XD.ValoreInteger
                Case "ESG1_bulb_vssva"
                    ESG1_bulb_vssva(XD.Indice(0)) = XD.ValoreInteger

                Case "ESG1_dent_si"
                    ' The five dent keys are scalars: two flags (si and fmonte) and three Doubles.
                    ESG1_dent_si = XD.ValoreBoolean
                Case "ESG1_dent_dist"
                    ESG1_dent_dist = XD.ValoreDouble
                Case "ESG1_dent_fmonte"
                    ESG1_dent_fmonte = XD.ValoreBoolean
                Case "ESG1_dent_alt"
                    ESG1_dent_alt = XD.ValoreDouble
                Case "ESG1_dent_bas"
                    ESG1_dent_bas = XD.ValoreDouble

                Case "ESG1_riv_si"
                    ' The riv group holds a flag, two Doubles and a raw text description, all
                    ' single values.
                    ESG1_riv_si = XD.ValoreBoolean
                Case "ESG1_riv_ps"
                    ESG1_riv_ps = XD.ValoreDouble
                Case "ESG1_riv_spess"
                    ESG1_riv_spess = XD.ValoreDouble
                Case "ESG1_riv_descr"
                    ESG1_riv_descr = XD.Valore

                Case "CAR1_Tnas_si"
                    ' CAR1_Tnas_si and CAR1_Tnas_num come first in this list, but they are written
                    ' whenever they appear. The Tnas arrays below are stored at their own indices
                    ' regardless of the count.
                    CAR1_Tnas_si = XD.ValoreBoolean
                Case "CAR1_Tnas_num"
                    CAR1_Tnas_num = XD.ValoreInteger
                Case "CAR1_Tnas_z_tipo"
                    ' Within Tnas, z_tipo, prz, tipo and modo are integers, rett is a Boolean,
                    ' desc is raw text, and z, xi, xf, int0 and int1 are Doubles.
                    CAR1_Tnas_z_tipo(XD.Indice(0)) = XD.ValoreInteger
                Case "CAR1_Tnas_z"
                    CAR1_Tnas_z(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Tnas_prz"
                    CAR1_Tnas_prz(XD.Indice(0)) = XD.ValoreInteger
                Case "CAR1_Tnas_xi"
                    CAR1_Tnas_xi(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Tnas_xf"
                    CAR1_Tnas_xf(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Tnas_rett"
                    CAR1_Tnas_rett(XD.Indice(0)) = XD.ValoreBoolean
                Case "CAR1_Tnas_int0"
                    CAR1_Tnas_int0(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Tnas_int1"
                    CAR1_Tnas_int1(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Tnas_desc"
                    CAR1_Tnas_desc(XD.Indice(0)) = XD.Valore
                Case "CAR1_Tnas_tipo"
                    CAR1_Tnas_tipo(XD.Indice(0)) = XD.ValoreInteger
                Case "CAR1_Tnas_modo"
                    CAR1_Tnas_modo(XD.Indice(0)) = XD.ValoreInteger

                Case "CAR1_Tpun_si"
                    ' The Tpun group has a flag and a count, then arrays of one index. z_tipo and
                    ' tipo are integers, X, Z and N are Doubles and desc is raw text.
                    CAR1_Tpun_si = XD.ValoreBoolean
                Case "CAR1_Tpun_num"
                    CAR1_Tpun_num = XD.ValoreInteger
                Case "CAR1_Tpun_z_tipo"
                    CAR1_Tpun_z_tipo(XD.Indice(0)) = XD.ValoreInteger
                Case "CAR1_Tpun_X"
                    CAR1_Tpun_X(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Tpun_Z"
                    CAR1_Tpun_Z(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Tpun_N"
                    CAR1_Tpun_N(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Tpun_desc"
                    CAR1_Tpun_desc(XD.Indice(0)) = XD.Valore
                Case "CAR1_Tpun_tipo"
                    CAR1_Tpun_tipo(XD.Indice(0)) = XD.ValoreInteger


                Case "CAR1_Spun_si"
                    ' In the Spun group, pos and x_tipo are integer arrays next to Double arrays
                    ' X, N, T and M. The count CAR1_Spun_num is read separately.
                    CAR1_Spun_si = XD.ValoreBoolean
                Case "CAR1_Spun_num"
                    CAR1_Spun_num = XD.ValoreInteger
                Case "CAR1_Spun_pos"
                    CAR1_Spun_pos(XD.Indice(0)) = XD.ValoreInteger
                Case "CAR1_Spun_x_tipo"
                    CAR1_Spun_x_tipo(XD.Indice(0)) = XD.ValoreInteger
                Case "CAR1_Spun_X"
                    CAR1_Spun_X(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Spun_N"
                    CAR1_Spun_N(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Spun_T"
                    CAR1_Spun_T(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Spun_M"
                    CAR1_Spun_M(XD.Indice(0)) = XD.ValoreDouble
                Case "CAR1_Spun_desc"
                    CAR1_Spun_desc(XD.Indice(0)) = XD.Valore
                Case "CAR1_Spun_tipo"
                    CAR1_Spun_tipo(XD.Indice(0)) = XD.ValoreInteger

                Case "CAR1_Tst_si"
                    ' The first set has two flags, CAR1_Tst_si and CAR1_Tst_1_si, and value names
                    ' without a number. The second and third sets put _2_ or _3_ in every name and
                    ' have one flag each.
                    CAR1_Tst_si = XD.ValoreBoolean
                Case "CAR1_Tst_1_si"
                    CAR1_Tst_1_si = XD.ValoreBoolean
                Case "CAR1_Tst_N"
                    CAR1_Tst_N = XD.ValoreDouble
                Case "CAR1_Tst_M"
                    CAR1_Tst_M = XD.ValoreDouble
                Case "CAR1_Tst_T"
                    CAR1_Tst_T = XD.ValoreDouble
                Case "CAR1_Tst_desc"
                    CAR1_Tst_desc = XD.Valore
                Case "CAR1_Tst_tipo"
                    CAR1_Tst_tipo = XD.ValoreInteger
                Case "CAR1_Tst_2_si"
                    CAR1_Tst_2_si = XD.ValoreBoolean
                Case "CAR1_Tst_2_N"
                    CAR1_Tst_2_N = XD.ValoreDouble
                Case "CAR1_Tst_2_M"
                    CAR1_Tst_2_M = XD.ValoreDouble
                Case "CAR1_Tst_2_T"
                    CAR1_Tst_2_T = XD.ValoreDouble
                Case "CAR1_Tst_2_desc"
                    CAR1_Tst_2_desc = XD.Valore
                Case "CAR1_Tst_2_tipo"
                    CAR1_Tst_2_tipo = XD.ValoreInteger
                Case "CAR1_Tst_3_si"
                    CAR1_Tst_3_si = XD.ValoreBoolean
                Case "CAR1_Tst_3_N"
                    CAR1_Tst_3_N = XD.ValoreDouble
                Case "CAR1_Tst_3_M"
                    CAR1_Tst_3_M = XD.ValoreDouble
                Case "CAR1_Tst_3_T"
                    CAR1_Tst_3_T = XD.ValoreDouble
                Case "CAR1_Tst_3_desc"
                    CAR1_Tst_3_desc = XD.Valore
                Case "CAR1_Tst_3_tipo"
                    CAR1_Tst_3_tipo = XD.ValoreInteger


                Case "CAR1_opzCar_tipo"
                    ' CAR1_opzCar_tipo is a single integer code that none of the CAR1_ groups
                    ' above refer to here.
                    CAR1_opzCar_tipo = XD.ValoreInteger
                Case "CAS1_auto"
                    ' CAS1_auto is a flag and CAS1_num a count. Neither one limits which CAS1_
                    ' indices the following keys may write.
                    CAS1_auto = XD.ValoreBoolean
                Case "CAS1_num"
                    CAS1_num = XD.ValoreInteger
                Case "CAS1_nome"
                    ' CAS1_nome and CAS1_desc keep the raw text for each index. CAS1_tipo is the
                    ' integer counterpart.
                    CAS1_nome(XD.Indice(0)) = XD.Valore
                Case "CAS1_desc"
                    CAS1_desc(XD.Indice(0)) = XD.Valore
                Case "CAS1_tipo"
                    CAS1_tipo(XD.Indice(0)) = XD.ValoreInteger
                Case "CAS1_cM_pp"
                    CAS1_cM_pp(XD.Indice(0)) = XD.ValoreDouble
                ' Older single key. The same value goes to both CAS1_cM_terM and CAS1_cM_terC for
                ' that index. Newer files store the two as the separate keys below, and when both
                ' forms are present the last one read wins for each array.
                Case "CAS1_cM_ter"
                    CAS1_cM_terM(XD.Indice(0)) = XD.ValoreDouble
                    CAS1_cM_terC(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_cM_terM"
                    CAS1_cM_terM(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_cM_terC"
                    CAS1_cM_terC(XD.Indice(0)) = XD.ValoreDouble
                ' Older single key. The same value goes to both CAS1_cM_fldM and CAS1_cM_fldC. A
                ' later separate key replaces it.
                Case "CAS1_cM_fld"
                    CAS1_cM_fldM(XD.Indice(0)) = XD.ValoreDouble
                    CAS1_cM_fldC(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_cM_fldM"
                    CAS1_cM_fldM(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_cM_fldC"
                    CAS1_cM_fldC(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_Ssm_SI"
                    ' CAS1_Ssm_SI is a Boolean per index and CAS1_Ssm_SI_sg an integer per index,
                    ' read from separate keys.
                    CAS1_Ssm_SI(XD.Indice(0)) = XD.ValoreBoolean
                Case "CAS1_Ssm_SI_sg"
                    CAS1_Ssm_SI_sg(XD.Indice(0)) = XD.ValoreInteger
                Case "CAS1_C_ter_nas"
                    ' The eight CAS1_C_ arrays named with ter or str, nas or pun, and an optional
                    ' _sism suffix all take two indices from the file.
                    CAS1_C_ter_nas(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "CAS1_C_ter_pun"
                    CAS1_C_ter_pun(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "CAS1_C_str_nas"
                    CAS1_C_str_nas(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "CAS1_C_str_pun"
                    CAS1_C_str_pun(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "CAS1_C_ter_nas_sism"
                    CAS1_C_ter_nas_sism(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "CAS1_C_ter_pun_sism"
                    CAS1_C_ter_pun_sism(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "CAS1_C_str_nas_sism"
                    CAS1_C_str_nas_sism(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "CAS1_C_str_pun_sism"
                    CAS1_C_str_pun_sism(XD.Indice(0), XD.Indice(1)) = XD.ValoreDouble
                Case "CAS1_C_str_T"
                    ' The CAS1_C_str_T arrays, with their _2_ and _3_ and _sism variants, take a
                    ' single index, unlike the two-index CAS1_C_ arrays above.
                    CAS1_C_str_T(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_C_str_2_T"
                    CAS1_C_str_2_T(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_C_str_3_T"
                    CAS1_C_str_3_T(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_C_str_T_sism"
                    CAS1_C_str_T_sism(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_C_str_2_T_sism"
                    CAS1_C_str_2_T_sism(XD.Indice(0)) = XD.ValoreDouble
                Case "CAS1_C_str_3_T_sism"
                    CAS1_C_str_3_T_sism(XD.Indice(0)) = XD.ValoreDouble
                Case "SSM1_Si"
                    ' SSM1_Si is a flag and the two Cat values are integer codes, all single
                    ' values with no index.
                    SSM1_Si = XD.ValoreBoolean
                Case "SSM1_CatTopo"
                    SSM1_CatTopo = XD.ValoreInteger
                Case "SSM1_CatSott"
                    SSM1_CatSott = XD.ValoreInteger
                Case "SSM1_desloc"
                    ' The five SSM1_des keys hold raw text with no conversion.
                    SSM1_desloc = XD.Valore
                Case "SSM1_desvno"
                    SSM1_desvno = XD.Valore
                Case "SSM1_descus"
                    SSM1_descus = XD.Valore
                Case "SSM1_desslu"
                    SSM1_desslu = XD.Valore
                Case "SSM1_dessle"
                    SSM1_dessle = XD.Valore
                Case "SSm1_bmv"
                    ' The SSm1_b values are single Doubles. SSm1_b_manI below is their only
                    ' integer companion and has no older boolean form, unlike SSm1_k_manI.
                    SSm1_bmv = XD.ValoreDouble
                Case "SSm1_bmd"
                    SSm1_bmd = XD.ValoreDouble
                Case "SSm1_brv"
                    SSm1_brv = XD.ValoreDouble
                Case "SSm1_bsv"
                    SSm1_bsv = XD.ValoreDouble
                Case "SSm1_bsd"
                    SSm1_bsd = XD.ValoreDouble
                Case "SSm1_b_manI"
                    SSm1_b_manI = XD.ValoreInteger
                ' Older single key. One Fo value fills both SSM1_Fov and SSM1_Fod. The separate
                ' keys further down replace either one if they come later.
                Case "SSM1_Fo"
                    SSM1_Fov = XD.ValoreDouble
                    SSM1_Fod = XD.ValoreDouble
                ' Older single key. One ag value fills both SSM1_agv and SSM1_agd.
                Case "SSM1_ag"
                    SSM1_agv = XD.ValoreDouble
                    SSM1_agd = XD.ValoreDouble
                ' Older single key. One kh value fills SSm1_khv, SSm1_khv_ri and SSm1_khd.
                ' Separate keys read later override any of the three.
                Case "SSm1_kh"
                    SSm1_khv = XD.ValoreDouble
                    SSm1_khv_ri = XD.ValoreDouble 'v. 4.1.5.36
                    SSm1_khd = XD.ValoreDouble
                ' Older single key. One kv value fills SSm1_kvv, SSm1_kvv_ri and SSm1_kvd.
                Case "SSm1_kv"
                    SSm1_kvv = XD.ValoreDouble
                    SSm1_kvv_ri = XD.ValoreDouble 'v. 4.1.5.36
                    SSm1_kvd = XD.ValoreDouble
                ' Older single key. One value fills both SSm1_khv_sg and SSm1_khd_sg.
                Case "SSm1_kh_sg"
                    SSm1_khv_sg = XD.ValoreDouble
                    SSm1_khd_sg = XD.ValoreDouble
                ' Older single key. One value fills both SSm1_kvv_sg and SSm1_kvd_sg.
                Case "SSm1_kv_sg"
                    SSm1_kvv_sg = XD.ValoreDouble
                    SSm1_kvd_sg = XD.ValoreDouble

                ' These separate keys replace what an older combined key such as "SSM1_Fo" or
                ' "SSM1_ag" wrote, but only when they come later in the file.
                Case "SSM1_Fov"
                    SSM1_Fov = XD.ValoreDouble
                Case "SSM1_agv"
                    SSM1_agv = XD.ValoreDouble
                Case "SSM1_Fod"
                    SSM1_Fod = XD.ValoreDouble
                Case "SSM1_agd"
                    SSM1_agd = XD.ValoreDouble

                Case "SSm1_khv"
                    ' Each separate kh and kv key below writes exactly one variable. A combined
                    ' "SSm1_kh" or "SSm1_kv" read after them writes three variables at once and
                    ' undoes them.
                    SSm1_khv = XD.ValoreDouble
                Case "SSm1_kvv"
                    SSm1_kvv = XD.ValoreDouble
                Case "SSm1_khv_ri"
                    SSm1_khv_ri = XD.ValoreDouble
                Case "SSm1_kvv_ri"
                    SSm1_kvv_ri = XD.ValoreDouble
                Case "SSm1_khv_sg"
                    SSm1_khv_sg = XD.ValoreDouble
                Case "SSm1_kvv_sg"
                    SSm1_kvv_sg = XD.ValoreDouble
                Case "SSm1_khd"
                    SSm1_khd = XD.ValoreDouble
                Case "SSm1_kvd"
                    SSm1_kvd = XD.ValoreDouble
                Case "SSm1_khd_sg"
                    SSm1_khd_sg = XD.ValoreDouble
                Case "SSm1_kvd_sg"
                    SSm1_kvd_sg = XD.ValoreDouble
                ' Older files stored this as a boolean. True maps to SSm1_k_manI = 3 and False
                ' maps to 1, so this key never produces 2. Only the newer "SSm1_k_manI" key can
                ' give other values.
                Case "SSm1_k_man"
                    If XD.ValoreBoolean = True Then
                        SSm1_k_manI = 3
                    Else
                        SSm1_k_manI = 1
                    End If
                Case "SSm1_k_manI"
                    ' The integer form is stored as read, with no range check, so it is not
                    ' limited to the 1 or 3 that the older boolean key yields.
                    SSm1_k_manI = XD.ValoreInteger

                Case "SSM1_Si_ec"
                    ' The _ec keys are read only from their own names: no older combined key fills
                    ' them. coe_ter_ec is an integer and coe_top_ec a Double.
                    SSM1_Si_ec = XD.ValoreBoolean
                Case "SSM1_tipo_spe_ec"
                    SSM1_tipo_spe_ec = XD.ValoreInteger
                Case "SSM1_coe_ter_ec"
                    SSM1_coe_ter_ec = XD.ValoreInteger
                Case "SSM1_coe_top_ec"
                    SSM1_coe_top_ec = XD.ValoreDouble
                Case "SSM1_desloc_ec"
                    SSM1_desloc_ec = XD.Valore
                Case "SSM1_ag_ec"
                    SSM1_ag_ec = XD.ValoreDouble
                Case "SSM1_avg_ec"
                    SSM1_avg_ec = XD.ValoreDouble
                Case "SSM1_r_ec"
                    SSM1_r_ec = XD.ValoreDouble
                Case "SSm1_kh_ec"
                    SSm1_kh_ec = XD.ValoreDouble
                Case "SSm1_kv_ec"
                    SSm1_kv_ec = XD.ValoreDouble
                Case "SSm1_kh_sg_ec"
                    SSm1_kh_sg_ec = XD.ValoreDouble
                Case "SSm1_kv_sg_ec"
                    SSm1_kv_sg_ec = XD.ValoreDouble
                Case "SSm1_k_manI_ec"
                    SSm1_k_manI_ec = XD.ValoreInteger

                Case "VINC1_Si"
                    ' VINC1_Si and VINC1_num are read as single values. The older "VIN1_Si" key
                    ' below also writes both of them.
                    VINC1_Si = XD.ValoreBoolean
                Case "VINC1_num"
                    VINC1_num = XD.ValoreInteger
                Case "VINC1_tp_Rotaz"
                    ' The VINC1_ arrays take one index from the file. tp_Rotaz and tp_Trasl are
                    ' integer codes, desc is raw text and the rest are Doubles.
                    VINC1_tp_Rotaz(XD.Indice(0)) = XD.ValoreInteger
                Case "VINC1_tp_Rotaz_imp"
                    VINC1_tp_Rotaz_imp(XD.Indice(0)) = XD.ValoreDouble
                Case "VINC1_tp_Trasl"
                    VINC1_tp_Trasl(XD.Indice(0)) = XD.ValoreInteger
                Case "VINC1_tp_Trasl_imp"
                    VINC1_tp_Trasl_imp(XD.Indice(0)) = XD.ValoreDouble
                Case "VINC1_tp_Trasl_rig"
                    VINC1_tp_Trasl_rig(XD.Indice(0)) = XD.ValoreDouble
                Case "VINC1_quota"
                    VINC1_quota(XD.Indice(0)) = XD.ValoreDouble
                Case "VINC1_desc"
                    VINC1_desc(XD.Indice(0)) = XD.Valore

                ' Older files held a single constraint under VIN1_ names. These keys fill slot 0
                ' of the VINC1 arrays. "VIN1_Si" also sets VINC1_num to 1 whether the flag read is
                ' True or False.
                Case "VIN1_Si"
                    VINC1_Si = XD.ValoreBoolean
                    VINC1_num = 1
                ' This key and the VIN1_ keys below write slot 0 only, whatever index the file may
                ' carry.
                Case "VIN1_tp_Rotaz"
                    VINC1_tp_Rotaz(0) = XD.ValoreInteger
                Case "VIN1_tp_Rotaz_imp"
                    VINC1_tp_Rotaz_imp(0) = XD.ValoreDouble
                Case "VIN1_tp_Trasl"
                    VINC1_tp_Trasl(0) = XD.ValoreInteger
                Case "VIN1_tp_Trasl_imp"
                    VINC1_tp_Trasl_imp(0) = XD.ValoreDouble
                Case "VIN1_tp_Trasl_rig"
                    VINC1_tp_Trasl_rig(0) = XD.ValoreDouble
                Case "VIN1_quota"
                    VINC1_quota(0) = XD.ValoreDouble
                Case "VIN1_desc"
                    VINC1_desc(0) = XD.Valore

                Case "TRF1_ptAncrg_M"
                    ' The two ptAncrg values are single integers. The three mrg values after them
                    ' are Doubles.
                    TRF1_ptAncrg_M = XD.ValoreInteger
                Case "TRF1_ptAncrg_V"
                    TRF1_ptAncrg_V = XD.ValoreInteger
                Case "TRF1_mrg_Mon"
                    TRF1_mrg_Mon = XD.ValoreDouble
                Case "TRF1_mrg_Val"
                    TRF1_mrg_Val = XD.ValoreDouble
                Case "TRF1_mrg_Inf"
                    TRF1_mrg_Inf = XD.ValoreDouble

                Case "TRF1_prf_M_num"
                    ' TRF1_prf_M_num and its x and z arrays are read separately, so points stored
                    ' at or above the count are still kept.
                    TRF1_prf_M_num = XD.ValoreInteger
                Case "TRF1_prf_M_x"
                    TRF1_prf_M_x(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_prf_M_z"
                    TRF1_prf_M_z(XD.Indice(0)) = XD.ValoreDouble

                Case "TRF1_prf_V_num"
                    ' The V profile keys repeat the M layout exactly and fill their own variables.
                    TRF1_prf_V_num = XD.ValoreInteger
                Case "TRF1_prf_V_x"
                    TRF1_prf_V_x(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_prf_V_z"
                    TRF1_prf_V_z(XD.Indice(0)) = XD.ValoreDouble

                Case "TRF1_str_num"
                    ' TRF1_str_num is stored on its own. The str_ arrays below are indexed by the
                    ' file and are not limited by it here.
                    TRF1_str_num = XD.ValoreInteger
                Case "TRF1_str_des"
                    TRF1_str_des(XD.Indice(0)) = XD.Valore
                Case "TRF1_str_h"
                    TRF1_str_h(XD.Indice(0)) = XD.ValoreDouble
                ' Older single key. The same value goes to TRF1_str_im and TRF1_str_iv for that
                ' layer index. A later "TRF1_str_im" or "TRF1_str_iv" replaces it.
                Case "TRF1_str_i"
                    TRF1_str_im(XD.Indice(0)) = XD.ValoreDouble
                    TRF1_str_iv(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_str_im"
                    TRF1_str_im(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_str_iv"
                    TRF1_str_iv(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_str_punter"
                    ' TRF1_str_punter holds an integer for each index, read with ValoreInteger.
                    TRF1_str_punter(XD.Indice(0)) = XD.ValoreInteger

                Case "TRF1_zona1_si"
                    ' Each of the two zones has a flag and an integer pointer, all scalars read
                    ' independently.
                    TRF1_zona1_si = XD.ValoreBoolean
                Case "TRF1_zona2_si"
                    TRF1_zona2_si = XD.ValoreBoolean
                Case "TRF1_zona1_punter"
                    TRF1_zona1_punter = XD.ValoreInteger
                Case "TRF1_zona2_punter"
                    TRF1_zona2_punter = XD.ValoreInteger

                Case "TRF1_ter_num"
                    ' This count also sets how many layers the flag pass after the loop visits.
                    ' Layers at indices at or above it never get a flag from that pass.
                    TRF1_ter_num = XD.ValoreInteger
                Case "TRF1_ter_col"
                    ' The value is stored as a 32-bit ARGB integer. Color.FromArgb(Integer) takes
                    ' alpha from the top byte, so a value with a zero top byte gives a fully
                    ' transparent color.
                    TRF1_ter_col(XD.Indice(0)) = Color.FromArgb(XD.ValoreInteger)
                Case "TRF1_ter_desc"
                    TRF1_ter_desc(XD.Indice(0)) = XD.Valore
                Case "TRF1_ter_tipo"
                    ' TRF1_ter_tipo is read with ValoreInteger. After the loop, it is the value
                    ' compared with the Tipo_Ter members for any layer left with no strength flag.
                    TRF1_ter_tipo(XD.Indice(0)) = XD.ValoreInteger
                Case "TRF1_ter_coe"
                    ' coe, su and qu are stored whatever the matching _si flags say. Values and
                    ' flags come from separate keys, and the flag pass never changes a value.
                    TRF1_ter_coe(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_ter_phi"
                    TRF1_ter_phi(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_ter_su"
                    TRF1_ter_su(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_ter_g_d"
                    TRF1_ter_g_d(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_ter_g_s"
                    TRF1_ter_g_s(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_ter_K"
                    TRF1_ter_K(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_ter_qu"
                    TRF1_ter_qu(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_ter_G"
                    TRF1_ter_G(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_ter_p"
                    TRF1_ter_p(XD.Indice(0)) = XD.ValoreDouble
                Case "TRF1_ter_k0"
                    TRF1_ter_k0(XD.Indice(0)) = XD.ValoreDouble

                ' When these flags are present in the file, they decide the layer's strength
                ' parameters. The pass after the loop only acts on layers where all three are
                ' False.
                Case "TRF1_ter_coe_si"
                    TRF1_ter_coe_si(XD.Indice(0)) = XD.ValoreBoolean
                Case "TRF1_ter_su_si"
                    TRF1_ter_su_si(XD.Indice(0)) = XD.ValoreBoolean
                Case "TRF1_ter_qu_si"
                    TRF1_ter_qu_si(XD.Indice(0)) = XD.ValoreBoolean

                Case "TRF1_fld_si"
                    ' The fld group is a set of scalars. si and grd are flags, hi_tipo is an
                    ' integer, and the h, i and g_w values are Doubles; only i_V and i_M have
                    ' defaults before the loop.
                    TRF1_fld_si = XD.ValoreBoolean
                Case "TRF1_fld_g_w"
                    TRF1_fld_g_w = XD.ValoreDouble
                Case "TRF1_fld_h_V"
                    TRF1_fld_h_V = XD.ValoreDouble
                Case "TRF1_fld_h_M"
                    TRF1_fld_h_M = XD.ValoreDouble
                Case "TRF1_fld_i_V"
                    TRF1_fld_i_V = XD.ValoreDouble
                Case "TRF1_fld_i_M"
                    TRF1_fld_i_M = XD.ValoreDouble
                Case "TRF1_fld_h_I"
                    TRF1_fld_h_I = XD.ValoreDouble
                Case "TRF1_fld_grd"
                    TRF1_fld_grd = XD.ValoreBoolean
                Case "TRF1_fld_hi_tipo"
                    TRF1_fld_hi_tipo = XD.ValoreInteger
                ' Replaces the NTC default set before the loop.
                Case "NOR_nor"
                    NOR_nor = XD.ValoreInteger
                Case "MAT1_NTC_cls_tipoCls"
                    ' The NTC concrete keys fill single variables. tipoCls is an integer, descr is
                    ' raw text and all the others are Doubles.
                    MAT1_NTC_cls_tipoCls = XD.ValoreInteger
                Case "MAT1_NTC_cls_fck"
                    MAT1_NTC_cls_fck = XD.ValoreDouble
                Case "MAT1_NTC_cls_descr"
                    MAT1_NTC_cls_descr = XD.Valore
                Case "MAT1_NTC_cls_gamma"
                    MAT1_NTC_cls_gamma = XD.ValoreDouble
                Case "MAT1_NTC_cls_gammac"
                    MAT1_NTC_cls_gammac = XD.ValoreDouble
                Case "MAT1_NTC_cls_fcd"
                    MAT1_NTC_cls_fcd = XD.ValoreDouble
                Case "MAT1_NTC_cls_E"
                    MAT1_NTC_cls_E = XD.ValoreDouble
                Case "MAT1_NTC_cls_alfacc"
                    MAT1_NTC_cls_alfacc = XD.ValoreDouble
                Case "MAT1_NTC_cls_taurd"
                    MAT1_NTC_cls_taurd = XD.ValoreDouble
                Case "MAT1_NTC_cls_epsilonC2"
                    MAT1_NTC_cls_epsilonC2 = XD.ValoreDouble
                Case "MAT1_NTC_cls_epsilonCu2"
                    MAT1_NTC_cls_epsilonCu2 = XD.ValoreDouble

                Case "MAT1_NTC_cls_usa_fnd"
                    ' The _fnd keys mirror the base concrete keys one for one, plus the flag
                    ' MAT1_NTC_cls_usa_fnd. The two sets are stored separately, and neither is
                    ' filled from the other here.
                    MAT1_NTC_cls_usa_fnd = XD.ValoreBoolean
                Case "MAT1_NTC_cls_tipoCls_fnd"
                    MAT1_NTC_cls_tipoCls_fnd = XD.ValoreInteger
                Case "MAT1_NTC_cls_fck_fnd"
                    MAT1_NTC_cls_fck_fnd = XD.ValoreDouble
                Case "MAT1_NTC_cls_descr_fnd"
                    MAT1_NTC_cls_descr_fnd = XD.Valore
                Case "MAT1_NTC_cls_gamma_fnd"
                    MAT1_NTC_cls_gamma_fnd = XD.ValoreDouble
                Case "MAT1_NTC_cls_gammac_fnd"
                    MAT1_NTC_cls_gammac_fnd = XD.ValoreDouble
                Case "MAT1_NTC_cls_fcd_fnd"
                    MAT1_NTC_cls_fcd_fnd = XD.ValoreDouble
                Case "MAT1_NTC_cls_E_fnd"
                    MAT1_NTC_cls_E_fnd = XD.ValoreDouble
                Case "MAT1_NTC_cls_alfacc_fnd"
                    MAT1_NTC_cls_alfacc_fnd = XD.ValoreDouble
                Case "MAT1_NTC_cls_taurd_fnd"
                    MAT1_NTC_cls_taurd_fnd = XD.ValoreDouble
                Case "MAT1_NTC_cls_epsilonC2_fnd"
                    MAT1_NTC_cls_epsilonC2_fnd = XD.ValoreDouble
                Case "MAT1_NTC_cls_epsilonCu2_fnd"
                    MAT1_NTC_cls_epsilonCu2_fnd = XD.ValoreDouble

                Case "MAT1_NTC_cls_usa_pal"
                    ' The _pal keys follow the same pattern as the _fnd ones, with their own flag
                    ' MAT1_NTC_cls_usa_pal. Unlike cls_gamma_fnd, their unit weight is not touched
                    ' by the older "FEM_temp_Ps" key.
                    MAT1_NTC_cls_usa_pal = XD.ValoreBoolean
                Case "MAT1_NTC_cls_tipoCls_pal"
                    MAT1_NTC_cls_tipoCls_pal = XD.ValoreInteger
                Case "MAT1_NTC_cls_fck_pal"
                    MAT1_NTC_cls_fck_pal = XD.ValoreDouble
                Case "MAT1_NTC_cls_descr_pal"
                    MAT1_NTC_cls_descr_pal = XD.Valore
                Case "MAT1_NTC_cls_gamma_pal"
                    MAT1_NTC_cls_gamma_pal = XD.ValoreDouble
                Case "MAT1_NTC_cls_gammac_pal"
                    MAT1_NTC_cls_gammac_pal = XD.ValoreDouble
                Case "MAT1_NTC_cls_fcd_pal"
                    MAT1_NTC_cls_fcd_pal = XD.ValoreDouble
                Case "MAT1_NTC_cls_E_pal"
                    MAT1_NTC_cls_E_pal = XD.ValoreDouble
                Case "MAT1_NTC_cls_alfacc_pal"
                    MAT1_NTC_cls_alfacc_pal = XD.ValoreDouble
                Case "MAT1_NTC_cls_taurd_pal"
                    MAT1_NTC_cls_taurd_pal = XD.ValoreDouble
                Case "MAT1_NTC_cls_epsilonC2_pal"
                    MAT1_NTC_cls_epsilonC2_pal = XD.ValoreDouble
                Case "MAT1_NTC_cls_epsilonCu2_pal"
                    MAT1_NTC_cls_epsilonCu2_pal = XD.ValoreDouble

                Case "MAT1_NTC_acc_tipoAcc"
                    ' The NTC acc group has one integer code, one raw text and eight Doubles, each
                    ' a single value.
                    MAT1_NTC_acc_tipoAcc = XD.ValoreInteger
                Case "MAT1_NTC_acc_descr"
                    MAT1_NTC_acc_descr = XD.Valore
                Case "MAT1_NTC_acc_E"
                    MAT1_NTC_acc_E = XD.ValoreDouble
                Case "MAT1_NTC_acc_fyk"
                    MAT1_NTC_acc_fyk = XD.ValoreDouble
                Case "MAT1_NTC_acc_ftk"
                    MAT1_NTC_acc_ftk = XD.ValoreDouble
                Case "MAT1_NTC_acc_gammaS"
                    MAT1_NTC_acc_gammaS = XD.ValoreDouble
                Case "MAT1_NTC_acc_epsilonYD"
                    MAT1_NTC_acc_epsilonYD = XD.ValoreDouble
                Case "MAT1_NTC_acc_epsilonUD"
                    MAT1_NTC_acc_epsilonUD = XD.ValoreDouble
                Case "MAT1_NTC_acc_fyd"
                    MAT1_NTC_acc_fyd = XD.ValoreDouble
                Case "MAT1_NTC_acc_fud"
                    MAT1_NTC_acc_fud = XD.ValoreDouble

                Case "MAT1_NTC_tirt_Tmax"
                    ' MAT1_NTC_tirt_Tmax and the three Tmax_usato keys below are read
                    ' independently. None of them is derived from another in this routine.
                    MAT1_NTC_tirt_Tmax = XD.ValoreDouble

                Case "MAT1_NTC_tirt_Tmax_usato"
                    MAT1_NTC_tirt_Tmax_usato = XD.ValoreDouble 'v. 4.0f.0
                Case "MAT1_NTC_tirt_Tmax_usato_ind"
                    MAT1_NTC_tirt_Tmax_usato_ind = XD.ValoreInteger 'v. 4.0f.0
                Case "MAT1_NTC_tirt_Tmax_usato_molt"
                    MAT1_NTC_tirt_Tmax_usato_molt = XD.ValoreDouble 'v. 4.0f.0

                Case "MAT1_NTC_tirt_E"
                    MAT1_NTC_tirt_E = XD.ValoreDouble

                Case "MAT1_NTC_acp_tipoAcc"
                    ' In the acp group, tipoAcc is an integer and descr is raw text. The remaining
                    ' ten values are separate Doubles, five names each with a 40 and an 80
                    ' variant, plus gammaM0 and E.
                    MAT1_NTC_acp_tipoAcc = XD.ValoreInteger
                Case "MAT1_NTC_acp_descr"
                    MAT1_NTC_acp_descr = XD.Valore
                Case "MAT1_NTC_acp_E"
                    MAT1_NTC_acp_E = XD.ValoreDouble
                Case "MAT1_NTC_acp_fy40"
                    MAT1_NTC_acp_fy40 = XD.ValoreDouble
                Case "MAT1_NTC_acp_ft40"
                    MAT1_NTC_acp_ft40 = XD.ValoreDouble
                Case "MAT1_NTC_acp_fy80"
                    MAT1_NTC_acp_fy80 = XD.ValoreDouble
                Case "MAT1_NTC_acp_ft80"
                    MAT1_NTC_acp_ft80 = XD.ValoreDouble
                Case "MAT1_NTC_acp_gammaM0"
                    MAT1_NTC_acp_gammaM0 = XD.ValoreDouble
                Case "MAT1_NTC_acp_fyd40"
                    MAT1_NTC_acp_fyd40 = XD.ValoreDouble
                Case "MAT1_NTC_acp_ftd40"
                    MAT1_NTC_acp_ftd40 = XD.ValoreDouble
                Case "MAT1_NTC_acp_fyd80"
                    MAT1_NTC_acp_fyd80 = XD.ValoreDouble
                Case "MAT1_NTC_acp_ftd80"
                    MAT1_NTC_acp_ftd80 = XD.ValoreDouble

                Case "MAT1_NTC_pie_descr"
                    ' MAT1_NTC_pie_descr and MAT1_NTC_pie_fk are plain single values. The combined
                    ' keys after them fill pairs of variables.
                    MAT1_NTC_pie_descr = XD.Valore
                Case "MAT1_NTC_pie_fk"
                    MAT1_NTC_pie_fk = XD.ValoreDouble
                ' Older single key. The value fills both MAT1_NTC_pie_fvk0i and
                ' MAT1_NTC_pie_fvk0e.
                Case "MAT1_NTC_pie_fvk0"
                    MAT1_NTC_pie_fvk0i = XD.ValoreDouble
                    MAT1_NTC_pie_fvk0e = XD.ValoreDouble
                ' Older single key. The value fills both MAT1_NTC_pie_mui and MAT1_NTC_pie_mue.
                Case "MAT1_NTC_pie_mu"
                    MAT1_NTC_pie_mui = XD.ValoreDouble
                    MAT1_NTC_pie_mue = XD.ValoreDouble
                ' Replaces the default of 0 set before the loop.
                Case "MAT1_NTC_pie_sfrt"
                    MAT1_NTC_pie_sfrt = XD.ValoreInteger
                Case "MAT1_NTC_pie_fvk0i"
                    ' The i and e forms replace what the older fvk0 or mu key wrote, but only when
                    ' they come later in the file.
                    MAT1_NTC_pie_fvk0i = XD.ValoreDouble
                Case "MAT1_NTC_pie_tau0i"
                    ' tau0i has no older combined key and no e counterpart in this list.
                    MAT1_NTC_pie_tau0i = XD.ValoreDouble
                Case "MAT1_NTC_pie_mui"
                    MAT1_NTC_pie_mui = XD.ValoreDouble

                ' Replaces the default of 1 set before the loop.
                Case "MAT1_NTC_pie_usae"
                    MAT1_NTC_pie_usae = XD.ValoreInteger
                Case "MAT1_NTC_pie_fvk0e"
                    MAT1_NTC_pie_fvk0e = XD.ValoreDouble
                Case "MAT1_NTC_pie_mue"
                    MAT1_NTC_pie_mue = XD.ValoreDouble

                Case "MAT1_NTC_pie_E"
                    ' E, gamma, gammaM and gammaMs are single Doubles. gamma can also be written
                    ' by the older "FEM_temp_Ps" key further down, and whichever of the two is
                    ' read last wins.
                    MAT1_NTC_pie_E = XD.ValoreDouble
                Case "MAT1_NTC_pie_gamma"
                    MAT1_NTC_pie_gamma = XD.ValoreDouble
                Case "MAT1_NTC_pie_gammaM"
                    MAT1_NTC_pie_gammaM = XD.ValoreDouble
                Case "MAT1_NTC_pie_gammaMs"
                    MAT1_NTC_pie_gammaMs = XD.ValoreDouble

                Case "MAT1_NTC_pie_usa_fnd"
                    ' On the _fnd side, fvk0 and mu remain single values with no i and e split.
                    ' The older combined keys above do not write them.
                    MAT1_NTC_pie_usa_fnd = XD.ValoreBoolean
                Case "MAT1_NTC_pie_descr_fnd"
                    MAT1_NTC_pie_descr_fnd = XD.Valore
                Case "MAT1_NTC_pie_fk_fnd"
                    MAT1_NTC_pie_fk_fnd = XD.ValoreDouble
                Case "MAT1_NTC_pie_fvk0_fnd"
                    MAT1_NTC_pie_fvk0_fnd = XD.ValoreDouble
                Case "MAT1_NTC_pie_mu_fnd"
                    MAT1_NTC_pie_mu_fnd = XD.ValoreDouble
                Case "MAT1_NTC_pie_E_fnd"
                    MAT1_NTC_pie_E_fnd = XD.ValoreDouble
                Case "MAT1_NTC_pie_gamma_fnd"
                    MAT1_NTC_pie_gamma_fnd = XD.ValoreDouble
                Case "MAT1_NTC_pie_gammaM_fnd"
                    MAT1_NTC_pie_gammaM_fnd = XD.ValoreDouble
                Case "MAT1_NTC_pie_gammaMs_fnd"
                    MAT1_NTC_pie_gammaMs_fnd = XD.ValoreDouble
                ' Older single key. One value fills fm, fv and fo. There is no such combined key
                ' on the EC side.
                Case "MAT1_NTC_gen_CondAmb"
                    MAT1_NTC_gen_CondAmb_fm = XD.ValoreInteger
                    MAT1_NTC_gen_CondAmb_fv = XD.ValoreInteger
                    MAT1_NTC_gen_CondAmb_fo = XD.ValoreInteger
                Case "MAT1_NTC_gen_CondAmb_fm"
                    ' Each of these three keys writes only its own variable, so a later one can
                    ' override just one of the values the combined key set.
                    MAT1_NTC_gen_CondAmb_fm = XD.ValoreInteger
                Case "MAT1_NTC_gen_CondAmb_fv"
                    MAT1_NTC_gen_CondAmb_fv = XD.ValoreInteger
                Case "MAT1_NTC_gen_CondAmb_fo"
                    MAT1_NTC_gen_CondAmb_fo = XD.ValoreInteger

                Case "NOR_NTC_equ_g1f"
                    ' The NTC factor sets equ, A1 and A2 each have four keys with an f suffix here
                    ' and four with an s suffix below. All are single Doubles and none gets a
                    ' default before the loop.
                    NOR_NTC_equ_g1f = XD.ValoreDouble
                Case "NOR_NTC_equ_g2f"
                    NOR_NTC_equ_g2f = XD.ValoreDouble
                Case "NOR_NTC_equ_qf"
                    NOR_NTC_equ_qf = XD.ValoreDouble
                Case "NOR_NTC_equ_qtf"
                    NOR_NTC_equ_qtf = XD.ValoreDouble
                Case "NOR_NTC_A1_g1f"
                    NOR_NTC_A1_g1f = XD.ValoreDouble
                Case "NOR_NTC_A1_g2f"
                    NOR_NTC_A1_g2f = XD.ValoreDouble
                Case "NOR_NTC_A1_qf"
                    NOR_NTC_A1_qf = XD.ValoreDouble
                Case "NOR_NTC_A1_qtf"
                    NOR_NTC_A1_qtf = XD.ValoreDouble
                Case "NOR_NTC_A2_g1f"
                    NOR_NTC_A2_g1f = XD.ValoreDouble
                Case "NOR_NTC_A2_g2f"
                    NOR_NTC_A2_g2f = XD.ValoreDouble
                Case "NOR_NTC_A2_qf"
                    NOR_NTC_A2_qf = XD.ValoreDouble
                Case "NOR_NTC_A2_qtf"
                    NOR_NTC_A2_qtf = XD.ValoreDouble
                    '---------------------------------------------------------------------
                Case "NOR_NTC_equ_g1s"
                    NOR_NTC_equ_g1s = XD.ValoreDouble
                Case "NOR_NTC_equ_g2s"
                    NOR_NTC_equ_g2s = XD.ValoreDouble
                Case "NOR_NTC_equ_qs"
                    NOR_NTC_equ_qs = XD.ValoreDouble
                Case "NOR_NTC_equ_qts"
                    NOR_NTC_equ_qts = XD.ValoreDouble
                Case "NOR_NTC_A1_g1s"
                    NOR_NTC_A1_g1s = XD.ValoreDouble
                Case "NOR_NTC_A1_g2s"
                    NOR_NTC_A1_g2s = XD.ValoreDouble
                Case "NOR_NTC_A1_qs"
                    NOR_NTC_A1_qs = XD.ValoreDouble
                Case "NOR_NTC_A1_qts"
                    NOR_NTC_A1_qts = XD.ValoreDouble
                Case "NOR_NTC_A2_g1s"
                    NOR_NTC_A2_g1s = XD.ValoreDouble
                Case "NOR_NTC_A2_g2s"
                    NOR_NTC_A2_g2s = XD.ValoreDouble
                Case "NOR_NTC_A2_qs"
                    NOR_NTC_A2_qs = XD.ValoreDouble
                Case "NOR_NTC_A2_qts"
                    NOR_NTC_A2_qts = XD.ValoreDouble
                    '--------------------------------------------------------------------
                Case "NOR_NTC_M1_c"
                    ' M1 and M2 each have c, phi, su and k0. Only the two k0 values are defaulted
                    ' before the loop.
                    NOR_NTC_M1_c = XD.ValoreDouble
                Case "NOR_NTC_M1_phi"
                    NOR_NTC_M1_phi = XD.ValoreDouble
                Case "NOR_NTC_M1_su"
                    NOR_NTC_M1_su = XD.ValoreDouble
                Case "NOR_NTC_M1_k0"
                    NOR_NTC_M1_k0 = XD.ValoreDouble
                Case "NOR_NTC_M2_c"
                    NOR_NTC_M2_c = XD.ValoreDouble
                Case "NOR_NTC_M2_phi"
                    NOR_NTC_M2_phi = XD.ValoreDouble
                Case "NOR_NTC_M2_su"
                    NOR_NTC_M2_su = XD.ValoreDouble
                Case "NOR_NTC_M2_k0"
                    NOR_NTC_M2_k0 = XD.ValoreDouble
                Case "NOR_NTC_R3_cap"
                    NOR_NTC_R3_cap = XD.ValoreDouble
                Case "NOR_NTC_R3_sco"
                    NOR_NTC_R3_sco = XD.ValoreDouble
                Case "NOR_NTC_R3_rta"
                    NOR_NTC_R3_rta = XD.ValoreDouble
                Case "NOR_NTC_R3_rib"
                    NOR_NTC_R3_rib = XD.ValoreDouble
                ' Replaces the default set before the loop. The same applies to the three R3s keys
                ' below.
                Case "NOR_NTC_R3s_cap"
                    NOR_NTC_R3s_cap = XD.ValoreDouble
                Case "NOR_NTC_R3s_sco"
                    NOR_NTC_R3s_sco = XD.ValoreDouble
                Case "NOR_NTC_R3s_rta"
                    NOR_NTC_R3s_rta = XD.ValoreDouble
                Case "NOR_NTC_R3s_rib"
                    NOR_NTC_R3s_rib = XD.ValoreDouble
                Case "NOR_NTC_R3_apr"
                    ' apr and ape, and the two sg values below, are single Doubles with no
                    ' defaults before the loop.
                    NOR_NTC_R3_apr = XD.ValoreDouble
                Case "NOR_NTC_R3_ape"
                    NOR_NTC_R3_ape = XD.ValoreDouble
                Case "NOR_NTC_R2_sg"
                    NOR_NTC_R2_sg = XD.ValoreDouble
                Case "NOR_NTC_R2s_sg"
                    NOR_NTC_R2s_sg = XD.ValoreDouble
                Case "NOR_NTC_R3_pain_b"
                    ' The pain, patr and paec keys come in b, sc and st triples, each a separate
                    ' Double. pa_tr stands alone.
                    NOR_NTC_R3_pain_b = XD.ValoreDouble
                Case "NOR_NTC_R3_pain_sc"
                    NOR_NTC_R3_pain_sc = XD.ValoreDouble
                Case "NOR_NTC_R3_pain_st"
                    NOR_NTC_R3_pain_st = XD.ValoreDouble
                Case "NOR_NTC_R3_patr_b"
                    NOR_NTC_R3_patr_b = XD.ValoreDouble
                Case "NOR_NTC_R3_patr_sc"
                    NOR_NTC_R3_patr_sc = XD.ValoreDouble
                Case "NOR_NTC_R3_patr_st"
                    NOR_NTC_R3_patr_st = XD.ValoreDouble
                Case "NOR_NTC_R3_paec_b"
                    NOR_NTC_R3_paec_b = XD.ValoreDouble
                Case "NOR_NTC_R3_paec_sc"
                    NOR_NTC_R3_paec_sc = XD.ValoreDouble
                Case "NOR_NTC_R3_paec_st"
                    NOR_NTC_R3_paec_st = XD.ValoreDouble
                Case "NOR_NTC_R3_pa_tr"
                    NOR_NTC_R3_pa_tr = XD.ValoreDouble
                ' Older single key. One value fills both NOR_NTC_csi3_pa and NOR_NTC_csi4_pa, and
                ' the separate keys below replace either one if they are read later.
                Case "NOR_NTC_csi_pa"
                    NOR_NTC_csi3_pa = XD.ValoreDouble
                    NOR_NTC_csi4_pa = XD.ValoreDouble
                Case "NOR_NTC_csi3_pa"
                    NOR_NTC_csi3_pa = XD.ValoreDouble
                Case "NOR_NTC_csi4_pa"
                    NOR_NTC_csi4_pa = XD.ValoreDouble
                Case "NOR_NTC_csi3_a1"
                    ' The csi3 and csi4 keys for a1 to a5 have no combined older form, so each is
                    ' read only from its own name.
                    NOR_NTC_csi3_a1 = XD.ValoreDouble
                Case "NOR_NTC_csi4_a1"
                    NOR_NTC_csi4_a1 = XD.ValoreDouble
                Case "NOR_NTC_csi3_a2"
                    NOR_NTC_csi3_a2 = XD.ValoreDouble
                Case "NOR_NTC_csi4_a2"
                    NOR_NTC_csi4_a2 = XD.ValoreDouble
                Case "NOR_NTC_csi3_a3"
                    NOR_NTC_csi3_a3 = XD.ValoreDouble
                Case "NOR_NTC_csi4_a3"
                    NOR_NTC_csi4_a3 = XD.ValoreDouble
                Case "NOR_NTC_csi3_a4"
                    NOR_NTC_csi3_a4 = XD.ValoreDouble
                Case "NOR_NTC_csi4_a4"
                    NOR_NTC_csi4_a4 = XD.ValoreDouble
                Case "NOR_NTC_csi3_a5"
                    NOR_NTC_csi3_a5 = XD.ValoreDouble
                Case "NOR_NTC_csi4_a5"
                    NOR_NTC_csi4_a5 = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Categoria_A"
                    ' The Psi0 keys, and the Psi1 and Psi2 groups after them, are single Doubles.
                    ' Their names repeat the same list of categories and actions.
                    NOR_NTC_Psi0_Categoria_A = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Categoria_B"
                    NOR_NTC_Psi0_Categoria_B = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Categoria_C"
                    NOR_NTC_Psi0_Categoria_C = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Categoria_D"
                    NOR_NTC_Psi0_Categoria_D = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Categoria_E"
                    NOR_NTC_Psi0_Categoria_E = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Categoria_F"
                    NOR_NTC_Psi0_Categoria_F = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Categoria_G"
                    NOR_NTC_Psi0_Categoria_G = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Categoria_H"
                    NOR_NTC_Psi0_Categoria_H = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Vento"
                    NOR_NTC_Psi0_Vento = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Neve_min_1000m"
                    NOR_NTC_Psi0_Neve_min_1000m = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Neve_mag_1000m"
                    NOR_NTC_Psi0_Neve_mag_1000m = XD.ValoreDouble
                Case "NOR_NTC_Psi0_Variazioni_Termiche"
                    NOR_NTC_Psi0_Variazioni_Termiche = XD.ValoreDouble
                Case "NOR_NTC_Psi0_variabili_da_traffico_tandem"
                    NOR_NTC_Psi0_variabili_da_traffico_tandem = XD.ValoreDouble
                Case "NOR_NTC_Psi0_variabili_da_traffico_distribuiti"
                    NOR_NTC_Psi0_variabili_da_traffico_distribuiti = XD.ValoreDouble
                Case "NOR_NTC_Psi0_variabili_da_traffico_folla"
                    NOR_NTC_Psi0_variabili_da_traffico_folla = XD.ValoreDouble

                Case "NOR_NTC_Psi1_Categoria_A"
                    NOR_NTC_Psi1_Categoria_A = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Categoria_B"
                    NOR_NTC_Psi1_Categoria_B = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Categoria_C"
                    NOR_NTC_Psi1_Categoria_C = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Categoria_D"
                    NOR_NTC_Psi1_Categoria_D = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Categoria_E"
                    NOR_NTC_Psi1_Categoria_E = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Categoria_F"
                    NOR_NTC_Psi1_Categoria_F = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Categoria_G"
                    NOR_NTC_Psi1_Categoria_G = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Categoria_H"
                    NOR_NTC_Psi1_Categoria_H = XD.ValoreDouble

                Case "NOR_NTC_Psi1_Vento"
                    NOR_NTC_Psi1_Vento = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Neve_min_1000m"
                    NOR_NTC_Psi1_Neve_min_1000m = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Neve_mag_1000m"
                    NOR_NTC_Psi1_Neve_mag_1000m = XD.ValoreDouble
                Case "NOR_NTC_Psi1_Variazioni_Termiche"
                    NOR_NTC_Psi1_Variazioni_Termiche = XD.ValoreDouble
                Case "NOR_NTC_Psi1_variabili_da_traffico_tandem"
                    NOR_NTC_Psi1_variabili_da_traffico_tandem = XD.ValoreDouble
                Case "NOR_NTC_Psi1_variabili_da_traffico_distribuiti"
                    NOR_NTC_Psi1_variabili_da_traffico_distribuiti = XD.ValoreDouble
                Case "NOR_NTC_Psi1_variabili_da_traffico_folla"
                    NOR_NTC_Psi1_variabili_da_traffico_folla = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Categoria_A"
                    NOR_NTC_Psi2_Categoria_A = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Categoria_B"
                    NOR_NTC_Psi2_Categoria_B = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Categoria_C"
                    NOR_NTC_Psi2_Categoria_C = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Categoria_D"
                    NOR_NTC_Psi2_Categoria_D = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Categoria_E"
                    NOR_NTC_Psi2_Categoria_E = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Categoria_F"
                    NOR_NTC_Psi2_Categoria_F = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Categoria_G"
                    NOR_NTC_Psi2_Categoria_G = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Categoria_H"
                    NOR_NTC_Psi2_Categoria_H = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Vento"
                    NOR_NTC_Psi2_Vento = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Neve_min_1000m"
                    NOR_NTC_Psi2_Neve_min_1000m = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Neve_mag_1000m"
                    NOR_NTC_Psi2_Neve_mag_1000m = XD.ValoreDouble
                Case "NOR_NTC_Psi2_Variazioni_Termiche"
                    NOR_NTC_Psi2_Variazioni_Termiche = XD.ValoreDouble
                Case "NOR_NTC_Psi2_variabili_da_traffico_tandem"
                    NOR_NTC_Psi2_variabili_da_traffico_tandem = XD.ValoreDouble
                Case "NOR_NTC_Psi2_variabili_da_traffico_distribuiti"
                    NOR_NTC_Psi2_variabili_da_traffico_distribuiti = XD.ValoreDouble
                Case "NOR_NTC_Psi2_variabili_da_traffico_folla"
                    NOR_NTC_Psi2_variabili_da_traffico_folla = XD.ValoreDouble

                Case "NOR_NTC_ltenc_k1"
                    ' The three ltenc values and the six fessl values are independent Doubles with
                    ' no defaults before the loop.
                    NOR_NTC_ltenc_k1 = XD.ValoreDouble
                Case "NOR_NTC_ltenc_k2"
                    NOR_NTC_ltenc_k2 = XD.ValoreDouble
                Case "NOR_NTC_ltenc_k3"
                    NOR_NTC_ltenc_k3 = XD.ValoreDouble
                Case "NOR_NTC_fessl_ordi_freq"
                    NOR_NTC_fessl_ordi_freq = XD.ValoreDouble
                Case "NOR_NTC_fessl_ordi_qper"
                    NOR_NTC_fessl_ordi_qper = XD.ValoreDouble
                Case "NOR_NTC_fessl_aggr_freq"
                    NOR_NTC_fessl_aggr_freq = XD.ValoreDouble
                Case "NOR_NTC_fessl_aggr_qper"
                    NOR_NTC_fessl_aggr_qper = XD.ValoreDouble
                Case "NOR_NTC_fessl_moag_freq"
                    NOR_NTC_fessl_moag_freq = XD.ValoreDouble
                Case "NOR_NTC_fessl_moag_qper"
                    NOR_NTC_fessl_moag_qper = XD.ValoreDouble
                Case "MAT1_EC_cls_tipoCls"
                    ' The EC material keys repeat the NTC layout under MAT1_EC_ names and fill
                    ' separate variables. Nothing here copies between the two sets, so a file
                    ' holding only NTC values leaves the EC ones as the reset set them.
                    MAT1_EC_cls_tipoCls = XD.ValoreInteger
                Case "MAT1_EC_cls_fck"
                    MAT1_EC_cls_fck = XD.ValoreDouble
                Case "MAT1_EC_cls_descr"
                    MAT1_EC_cls_descr = XD.Valore
                Case "MAT1_EC_cls_gamma"
                    MAT1_EC_cls_gamma = XD.ValoreDouble
                Case "MAT1_EC_cls_gammac"
                    MAT1_EC_cls_gammac = XD.ValoreDouble
                Case "MAT1_EC_cls_fcd"
                    MAT1_EC_cls_fcd = XD.ValoreDouble
                Case "MAT1_EC_cls_E"
                    MAT1_EC_cls_E = XD.ValoreDouble
                Case "MAT1_EC_cls_alfacc"
                    MAT1_EC_cls_alfacc = XD.ValoreDouble
                Case "MAT1_EC_cls_taurd"
                    MAT1_EC_cls_taurd = XD.ValoreDouble
                Case "MAT1_EC_cls_epsilonC2"
                    MAT1_EC_cls_epsilonC2 = XD.ValoreDouble
                Case "MAT1_EC_cls_epsilonCu2"
                    MAT1_EC_cls_epsilonCu2 = XD.ValoreDouble

                Case "MAT1_EC_cls_usa_fnd"
                    ' The EC _fnd keys mirror the EC base concrete keys and have their own flag.
                    ' The older "FEM_temp_Ps" key does not reach any EC unit weight.
                    MAT1_EC_cls_usa_fnd = XD.ValoreBoolean
                Case "MAT1_EC_cls_tipoCls_fnd"
                    MAT1_EC_cls_tipoCls_fnd = XD.ValoreInteger
                Case "MAT1_EC_cls_fck_fnd"
                    MAT1_EC_cls_fck_fnd = XD.ValoreDouble
                Case "MAT1_EC_cls_descr_fnd"
                    MAT1_EC_cls_descr_fnd = XD.Valore
                Case "MAT1_EC_cls_gamma_fnd"
                    MAT1_EC_cls_gamma_fnd = XD.ValoreDouble
                Case "MAT1_EC_cls_gammac_fnd"
                    MAT1_EC_cls_gammac_fnd = XD.ValoreDouble
                Case "MAT1_EC_cls_fcd_fnd"
                    MAT1_EC_cls_fcd_fnd = XD.ValoreDouble
                Case "MAT1_EC_cls_E_fnd"
                    MAT1_EC_cls_E_fnd = XD.ValoreDouble
                Case "MAT1_EC_cls_alfacc_fnd"
                    MAT1_EC_cls_alfacc_fnd = XD.ValoreDouble
                Case "MAT1_EC_cls_taurd_fnd"
                    MAT1_EC_cls_taurd_fnd = XD.ValoreDouble
                Case "MAT1_EC_cls_epsilonC2_fnd"
                    MAT1_EC_cls_epsilonC2_fnd = XD.ValoreDouble
                Case "MAT1_EC_cls_epsilonCu2_fnd"
                    MAT1_EC_cls_epsilonCu2_fnd = XD.ValoreDouble

                Case "MAT1_EC_cls_usa_pal"
                    ' The EC _pal set follows the same pattern, with MAT1_EC_cls_usa_pal as its
                    ' flag.
                    MAT1_EC_cls_usa_pal = XD.ValoreBoolean
                Case "MAT1_EC_cls_tipoCls_pal"
                    MAT1_EC_cls_tipoCls_pal = XD.ValoreInteger
                Case "MAT1_EC_cls_fck_pal"
                    MAT1_EC_cls_fck_pal = XD.ValoreDouble
                Case "MAT1_EC_cls_descr_pal"
                    MAT1_EC_cls_descr_pal = XD.Valore
                Case "MAT1_EC_cls_gamma_pal"
                    MAT1_EC_cls_gamma_pal = XD.ValoreDouble
                Case "MAT1_EC_cls_gammac_pal"
                    MAT1_EC_cls_gammac_pal = XD.ValoreDouble
                Case "MAT1_EC_cls_fcd_pal"
                    MAT1_EC_cls_fcd_pal = XD.ValoreDouble
                Case "MAT1_EC_cls_E_pal"
                    MAT1_EC_cls_E_pal = XD.ValoreDouble
                Case "MAT1_EC_cls_alfacc_pal"
                    MAT1_EC_cls_alfacc_pal = XD.ValoreDouble
                Case "MAT1_EC_cls_taurd_pal"
                    MAT1_EC_cls_taurd_pal = XD.ValoreDouble
                Case "MAT1_EC_cls_epsilonC2_pal"
                    MAT1_EC_cls_epsilonC2_pal = XD.ValoreDouble
                Case "MAT1_EC_cls_epsilonCu2_pal"
                    MAT1_EC_cls_epsilonCu2_pal = XD.ValoreDouble

                Case "MAT1_EC_acc_tipoAcc"
                    ' The EC acc and tirt keys match their NTC counterparts in name and kind, and
                    ' are read into their own variables.
                    MAT1_EC_acc_tipoAcc = XD.ValoreInteger
                Case "MAT1_EC_acc_descr"
                    MAT1_EC_acc_descr = XD.Valore
                Case "MAT1_EC_acc_E"
                    MAT1_EC_acc_E = XD.ValoreDouble
                Case "MAT1_EC_acc_fyk"
                    MAT1_EC_acc_fyk = XD.ValoreDouble
                Case "MAT1_EC_acc_ftk"
                    MAT1_EC_acc_ftk = XD.ValoreDouble
                Case "MAT1_EC_acc_gammaS"
                    MAT1_EC_acc_gammaS = XD.ValoreDouble
                Case "MAT1_EC_acc_epsilonYD"
                    MAT1_EC_acc_epsilonYD = XD.ValoreDouble
                Case "MAT1_EC_acc_epsilonUD"
                    MAT1_EC_acc_epsilonUD = XD.ValoreDouble
                Case "MAT1_EC_acc_fyd"
                    MAT1_EC_acc_fyd = XD.ValoreDouble
                Case "MAT1_EC_acc_fud"
                    MAT1_EC_acc_fud = XD.ValoreDouble
                Case "MAT1_EC_tirt_Tmax"
                    MAT1_EC_tirt_Tmax = XD.ValoreDouble
                Case "MAT1_EC_tirt_Tmax_usato"
                    MAT1_EC_tirt_Tmax_usato = XD.ValoreDouble 'v. 4.0f.0
                Case "MAT1_EC_tirt_Tmax_usato_ind"
                    MAT1_EC_tirt_Tmax_usato_ind = XD.ValoreInteger 'v. 4.0f.0
                Case "MAT1_EC_tirt_Tmax_usato_molt"
                    MAT1_EC_tirt_Tmax_usato_molt = XD.ValoreDouble 'v. 4.0f.0
                Case "MAT1_EC_tirt_E"
                    MAT1_EC_tirt_E = XD.ValoreDouble
                Case "MAT1_EC_acp_tipoAcc"
                    ' The EC acp group has the same integer, text and Double layout as the NTC acp
                    ' group.
                    MAT1_EC_acp_tipoAcc = XD.ValoreInteger
                Case "MAT1_EC_acp_descr"
                    MAT1_EC_acp_descr = XD.Valore
                Case "MAT1_EC_acp_E"
                    MAT1_EC_acp_E = XD.ValoreDouble
                Case "MAT1_EC_acp_fy40"
                    MAT1_EC_acp_fy40 = XD.ValoreDouble
                Case "MAT1_EC_acp_ft40"
                    MAT1_EC_acp_ft40 = XD.ValoreDouble
                Case "MAT1_EC_acp_fy80"
                    MAT1_EC_acp_fy80 = XD.ValoreDouble
                Case "MAT1_EC_acp_ft80"
                    MAT1_EC_acp_ft80 = XD.ValoreDouble
                Case "MAT1_EC_acp_gammaM0"
                    MAT1_EC_acp_gammaM0 = XD.ValoreDouble
                Case "MAT1_EC_acp_fyd40"
                    MAT1_EC_acp_fyd40 = XD.ValoreDouble
                Case "MAT1_EC_acp_ftd40"
                    MAT1_EC_acp_ftd40 = XD.ValoreDouble
                Case "MAT1_EC_acp_fyd80"
                    MAT1_EC_acp_fyd80 = XD.ValoreDouble
                Case "MAT1_EC_acp_ftd80"
                    MAT1_EC_acp_ftd80 = XD.ValoreDouble
                Case "MAT1_EC_pie_descr"
                    ' MAT1_EC_pie_descr takes raw text and MAT1_EC_pie_fk a Double. The two
                    ' combined EC keys after them each fill an i and e pair.
                    MAT1_EC_pie_descr = XD.Valore
                Case "MAT1_EC_pie_fk"
                    MAT1_EC_pie_fk = XD.ValoreDouble
                ' Older single key. The value fills both MAT1_EC_pie_fvk0i and MAT1_EC_pie_fvk0e.
                Case "MAT1_EC_pie_fvk0"
                    MAT1_EC_pie_fvk0i = XD.ValoreDouble
                    MAT1_EC_pie_fvk0e = XD.ValoreDouble
                ' Older single key. The value fills both MAT1_EC_pie_mui and MAT1_EC_pie_mue.
                Case "MAT1_EC_pie_mu"
                    MAT1_EC_pie_mui = XD.ValoreDouble
                    MAT1_EC_pie_mue = XD.ValoreDouble
                ' Replaces the default of 0 set before the loop.
                Case "MAT1_EC_pie_sfrt"
                    MAT1_EC_pie_sfrt = XD.ValoreInteger
                Case "MAT1_EC_pie_fvk0i"
                    MAT1_EC_pie_fvk0i = XD.ValoreDouble
                Case "MAT1_EC_pie_mui"
                    MAT1_EC_pie_mui = XD.ValoreDouble
                Case "MAT1_EC_pie_tau0i"
                    MAT1_EC_pie_tau0i = XD.ValoreDouble
                Case "MAT1_EC_pie_usae"
                    ' Replaces the default of 1 set before the loop.
                    MAT1_EC_pie_usae = XD.ValoreInteger
                Case "MAT1_EC_pie_fvk0e"
                    MAT1_EC_pie_fvk0e = XD.ValoreDouble
                Case "MAT1_EC_pie_mue"
                    MAT1_EC_pie_mue = XD.ValoreDouble
                Case "MAT1_EC_pie_E"
                    MAT1_EC_pie_E = XD.ValoreDouble
                Case "MAT1_EC_pie_gamma"
                    MAT1_EC_pie_gamma = XD.ValoreDouble
                Case "MAT1_EC_pie_gammaM"
                    MAT1_EC_pie_gammaM = XD.ValoreDouble
                Case "MAT1_EC_pie_gammaMs"
                    MAT1_EC_pie_gammaMs = XD.ValoreDouble

                Case "MAT1_EC_pie_usa_fnd"
                    ' As on the NTC side, the EC _fnd pie values keep single fvk0 and mu values
                    ' with no i and e split.
                    MAT1_EC_pie_usa_fnd = XD.ValoreBoolean
                Case "MAT1_EC_pie_descr_fnd"
                    MAT1_EC_pie_descr_fnd = XD.Valore
                Case "MAT1_EC_pie_fk_fnd"
                    MAT1_EC_pie_fk_fnd = XD.ValoreDouble
                Case "MAT1_EC_pie_fvk0_fnd"
                    MAT1_EC_pie_fvk0_fnd = XD.ValoreDouble
                Case "MAT1_EC_pie_mu_fnd"
                    MAT1_EC_pie_mu_fnd = XD.ValoreDouble
                Case "MAT1_EC_pie_E_fnd"
                    MAT1_EC_pie_E_fnd = XD.ValoreDouble
                Case "MAT1_EC_pie_gamma_fnd"
                    MAT1_EC_pie_gamma_fnd = XD.ValoreDouble
                Case "MAT1_EC_pie_gammaM_fnd"
                    MAT1_EC_pie_gammaM_fnd = XD.ValoreDouble
                Case "MAT1_EC_pie_gammaMs_fnd"
                    MAT1_EC_pie_gammaMs_fnd = XD.ValoreDouble
                Case "MAT1_EC_gen_CondAmb_fm"
                    ' Each EC CondAmb key writes only its own variable.
                    MAT1_EC_gen_CondAmb_fm = XD.ValoreInteger
                Case "MAT1_EC_gen_CondAmb_fv"
                    MAT1_EC_gen_CondAmb_fv = XD.ValoreInteger
                Case "MAT1_EC_gen_CondAmb_fo"
                    MAT1_EC_gen_CondAmb_fo = XD.ValoreInteger
                Case "NOR_EC_appro"
                    ' NOR_EC_appro and NOR_EC_combi are integer codes read on their own. Loading
                    ' them does not change NOR_nor, which only the "NOR_nor" key sets.
                    NOR_EC_appro = XD.ValoreInteger

                Case "NOR_EC_combi"
                    NOR_EC_combi = XD.ValoreInteger
                Case "NOR_EC_equ_g1f"
                    ' The EC factor sets equ, A1 and A2 use the same f and s suffixes as the NTC
                    ' ones, and each is a single Double.
                    NOR_EC_equ_g1f = XD.ValoreDouble
                Case "NOR_EC_equ_g2f"
                    NOR_EC_equ_g2f = XD.ValoreDouble
                Case "NOR_EC_equ_qf"
                    NOR_EC_equ_qf = XD.ValoreDouble
                Case "NOR_EC_equ_qtf"
                    NOR_EC_equ_qtf = XD.ValoreDouble
                Case "NOR_EC_A1_g1f"
                    NOR_EC_A1_g1f = XD.ValoreDouble
                Case "NOR_EC_A1_g2f"
                    NOR_EC_A1_g2f = XD.ValoreDouble
                Case "NOR_EC_A1_qf"
                    NOR_EC_A1_qf = XD.ValoreDouble
                Case "NOR_EC_A1_qtf"
                    NOR_EC_A1_qtf = XD.ValoreDouble
                Case "NOR_EC_A2_g1f"
                    NOR_EC_A2_g1f = XD.ValoreDouble
                Case "NOR_EC_A2_g2f"
                    NOR_EC_A2_g2f = XD.ValoreDouble
                Case "NOR_EC_A2_qf"
                    NOR_EC_A2_qf = XD.ValoreDouble
                Case "NOR_EC_A2_qtf"
                    NOR_EC_A2_qtf = XD.ValoreDouble

                Case "NOR_EC_equ_g1s"
                    NOR_EC_equ_g1s = XD.ValoreDouble
                Case "NOR_EC_equ_g2s"
                    NOR_EC_equ_g2s = XD.ValoreDouble
                Case "NOR_EC_equ_qs"
                    NOR_EC_equ_qs = XD.ValoreDouble
                Case "NOR_EC_equ_qts"
                    NOR_EC_equ_qts = XD.ValoreDouble
                Case "NOR_EC_A1_g1s"
                    NOR_EC_A1_g1s = XD.ValoreDouble
                Case "NOR_EC_A1_g2s"
                    NOR_EC_A1_g2s = XD.ValoreDouble
                Case "NOR_EC_A1_qs"
                    NOR_EC_A1_qs = XD.ValoreDouble
                Case "NOR_EC_A1_qts"
                    NOR_EC_A1_qts = XD.ValoreDouble
                Case "NOR_EC_A2_g1s"
                    NOR_EC_A2_g1s = XD.ValoreDouble
                Case "NOR_EC_A2_g2s"
                    NOR_EC_A2_g2s = XD.ValoreDouble
                Case "NOR_EC_A2_qs"
                    NOR_EC_A2_qs = XD.ValoreDouble
                Case "NOR_EC_A2_qts"
                    NOR_EC_A2_qts = XD.ValoreDouble

                Case "NOR_EC_equ_c"
                    ' The EC side has an equ set of c, phi, su and k0 next to M1 and M2, while the
                    ' NTC keys above have only M1 and M2. No EC k0 gets a default before the loop.
                    NOR_EC_equ_c = XD.ValoreDouble
                Case "NOR_EC_equ_phi"
                    NOR_EC_equ_phi = XD.ValoreDouble
                Case "NOR_EC_equ_su"
                    NOR_EC_equ_su = XD.ValoreDouble
                Case "NOR_EC_equ_k0"
                    NOR_EC_equ_k0 = XD.ValoreDouble
                Case "NOR_EC_M1_c"
                    NOR_EC_M1_c = XD.ValoreDouble
                Case "NOR_EC_M1_phi"
                    NOR_EC_M1_phi = XD.ValoreDouble
                Case "NOR_EC_M1_su"
                    NOR_EC_M1_su = XD.ValoreDouble
                Case "NOR_EC_M1_k0"
                    NOR_EC_M1_k0 = XD.ValoreDouble
                Case "NOR_EC_M2_c"
                    NOR_EC_M2_c = XD.ValoreDouble
                Case "NOR_EC_M2_phi"
                    NOR_EC_M2_phi = XD.ValoreDouble
                Case "NOR_EC_M2_su"
                    NOR_EC_M2_su = XD.ValoreDouble
                Case "NOR_EC_M2_k0"
                    NOR_EC_M2_k0 = XD.ValoreDouble
                Case "NOR_EC_R1_cap"
                    ' cap, sco and rta come for R1 to R3, while apr and ape come for R1 to R4.
                    ' Each combination is its own key and variable.
                    NOR_EC_R1_cap = XD.ValoreDouble
                Case "NOR_EC_R2_cap"
                    NOR_EC_R2_cap = XD.ValoreDouble
                Case "NOR_EC_R3_cap"
                    NOR_EC_R3_cap = XD.ValoreDouble
                Case "NOR_EC_R1_sco"
                    NOR_EC_R1_sco = XD.ValoreDouble
                Case "NOR_EC_R2_sco"
                    NOR_EC_R2_sco = XD.ValoreDouble
                Case "NOR_EC_R3_sco"
                    NOR_EC_R3_sco = XD.ValoreDouble
                Case "NOR_EC_R1_rta"
                    NOR_EC_R1_rta = XD.ValoreDouble
                Case "NOR_EC_R2_rta"
                    NOR_EC_R2_rta = XD.ValoreDouble
                Case "NOR_EC_R3_rta"
                    NOR_EC_R3_rta = XD.ValoreDouble
                Case "NOR_EC_R1_apr"
                    NOR_EC_R1_apr = XD.ValoreDouble
                Case "NOR_EC_R2_apr"
                    NOR_EC_R2_apr = XD.ValoreDouble
                Case "NOR_EC_R3_apr"
                    NOR_EC_R3_apr = XD.ValoreDouble
                Case "NOR_EC_R4_apr"
                    NOR_EC_R4_apr = XD.ValoreDouble
                Case "NOR_EC_R1_ape"
                    NOR_EC_R1_ape = XD.ValoreDouble
                Case "NOR_EC_R2_ape"
                    NOR_EC_R2_ape = XD.ValoreDouble
                Case "NOR_EC_R3_ape"
                    NOR_EC_R3_ape = XD.ValoreDouble
                Case "NOR_EC_R4_ape"
                    NOR_EC_R4_ape = XD.ValoreDouble

                Case "NOR_EC_R1_sg"
                    ' The EC sg values exist for R1 to R3, each read as a single Double.
                    NOR_EC_R1_sg = XD.ValoreDouble
                Case "NOR_EC_R2_sg"
                    NOR_EC_R2_sg = XD.ValoreDouble
                Case "NOR_EC_R3_sg"
                    NOR_EC_R3_sg = XD.ValoreDouble
                Case "NOR_EC_R1_pain_b"
                    ' The pain, patr and paec b, sc and st triples and the pa_tr values come for
                    ' each of R1 to R4, all single Doubles.
                    NOR_EC_R1_pain_b = XD.ValoreDouble
                Case "NOR_EC_R1_pain_sc"
                    NOR_EC_R1_pain_sc = XD.ValoreDouble
                Case "NOR_EC_R1_pain_st"
                    NOR_EC_R1_pain_st = XD.ValoreDouble
                Case "NOR_EC_R2_pain_b"
                    NOR_EC_R2_pain_b = XD.ValoreDouble
                Case "NOR_EC_R2_pain_sc"
                    NOR_EC_R2_pain_sc = XD.ValoreDouble
                Case "NOR_EC_R2_pain_st"
                    NOR_EC_R2_pain_st = XD.ValoreDouble
                Case "NOR_EC_R3_pain_b"
                    NOR_EC_R3_pain_b = XD.ValoreDouble
                Case "NOR_EC_R3_pain_sc"
                    NOR_EC_R3_pain_sc = XD.ValoreDouble
                Case "NOR_EC_R3_pain_st"
                    NOR_EC_R3_pain_st = XD.ValoreDouble
                Case "NOR_EC_R4_pain_b"
                    NOR_EC_R4_pain_b = XD.ValoreDouble
                Case "NOR_EC_R4_pain_sc"
                    NOR_EC_R4_pain_sc = XD.ValoreDouble
                Case "NOR_EC_R4_pain_st"
                    NOR_EC_R4_pain_st = XD.ValoreDouble
                Case "NOR_EC_R1_patr_b"
                    NOR_EC_R1_patr_b = XD.ValoreDouble
                Case "NOR_EC_R1_patr_sc"
                    NOR_EC_R1_patr_sc = XD.ValoreDouble
                Case "NOR_EC_R1_patr_st"
                    NOR_EC_R1_patr_st = XD.ValoreDouble
                Case "NOR_EC_R2_patr_b"
                    NOR_EC_R2_patr_b = XD.ValoreDouble
                Case "NOR_EC_R2_patr_sc"
                    NOR_EC_R2_patr_sc = XD.ValoreDouble
                Case "NOR_EC_R2_patr_st"
                    NOR_EC_R2_patr_st = XD.ValoreDouble
                Case "NOR_EC_R3_patr_b"
                    NOR_EC_R3_patr_b = XD.ValoreDouble
                Case "NOR_EC_R3_patr_sc"
                    NOR_EC_R3_patr_sc = XD.ValoreDouble
                Case "NOR_EC_R3_patr_st"
                    NOR_EC_R3_patr_st = XD.ValoreDouble
                Case "NOR_EC_R4_patr_b"
                    NOR_EC_R4_patr_b = XD.ValoreDouble
                Case "NOR_EC_R4_patr_sc"
                    NOR_EC_R4_patr_sc = XD.ValoreDouble
                Case "NOR_EC_R4_patr_st"
                    NOR_EC_R4_patr_st = XD.ValoreDouble
                Case "NOR_EC_R1_paec_b"
                    NOR_EC_R1_paec_b = XD.ValoreDouble
                Case "NOR_EC_R1_paec_sc"
                    NOR_EC_R1_paec_sc = XD.ValoreDouble
                Case "NOR_EC_R1_paec_st"
                    NOR_EC_R1_paec_st = XD.ValoreDouble
                Case "NOR_EC_R2_paec_b"
                    NOR_EC_R2_paec_b = XD.ValoreDouble
                Case "NOR_EC_R2_paec_sc"
                    NOR_EC_R2_paec_sc = XD.ValoreDouble
                Case "NOR_EC_R2_paec_st"
                    NOR_EC_R2_paec_st = XD.ValoreDouble
                Case "NOR_EC_R3_paec_b"
                    NOR_EC_R3_paec_b = XD.ValoreDouble
                Case "NOR_EC_R3_paec_sc"
                    NOR_EC_R3_paec_sc = XD.ValoreDouble
                Case "NOR_EC_R3_paec_st"
                    NOR_EC_R3_paec_st = XD.ValoreDouble
                Case "NOR_EC_R4_paec_b"
                    NOR_EC_R4_paec_b = XD.ValoreDouble
                Case "NOR_EC_R4_paec_sc"
                    NOR_EC_R4_paec_sc = XD.ValoreDouble
                Case "NOR_EC_R4_paec_st"
                    NOR_EC_R4_paec_st = XD.ValoreDouble
                Case "NOR_EC_R1_pa_tr"
                    NOR_EC_R1_pa_tr = XD.ValoreDouble
                Case "NOR_EC_R2_pa_tr"
                    NOR_EC_R2_pa_tr = XD.ValoreDouble
                Case "NOR_EC_R3_pa_tr"
                    NOR_EC_R3_pa_tr = XD.ValoreDouble
                Case "NOR_EC_R4_pa_tr"
                    NOR_EC_R4_pa_tr = XD.ValoreDouble
                Case "NOR_EC_csi3_pa"
                    ' Unlike the NTC side, the EC side has no combined csi_pa key, so csi3_pa and
                    ' csi4_pa are only read from their own names.
                    NOR_EC_csi3_pa = XD.ValoreDouble
                Case "NOR_EC_csi4_pa"
                    NOR_EC_csi4_pa = XD.ValoreDouble
                Case "NOR_EC_csi3_a1"
                    NOR_EC_csi3_a1 = XD.ValoreDouble
                Case "NOR_EC_csi4_a1"
                    NOR_EC_csi4_a1 = XD.ValoreDouble
                Case "NOR_EC_csi3_a2"
                    NOR_EC_csi3_a2 = XD.ValoreDouble
                Case "NOR_EC_csi4_a2"
                    NOR_EC_csi4_a2 = XD.ValoreDouble
                Case "NOR_EC_csi3_a3"
                    NOR_EC_csi3_a3 = XD.ValoreDouble
                Case "NOR_EC_csi4_a3"
                    NOR_EC_csi4_a3 = XD.ValoreDouble
                Case "NOR_EC_csi3_a4"
                    NOR_EC_csi3_a4 = XD.ValoreDouble
                Case "NOR_EC_csi4_a4"
                    NOR_EC_csi4_a4 = XD.ValoreDouble
                Case "NOR_EC_csi3_a5"
                    NOR_EC_csi3_a5 = XD.ValoreDouble
                Case "NOR_EC_csi4_a5"
                    NOR_EC_csi4_a5 = XD.ValoreDouble
                Case "NOR_EC_Psi0_Categoria_A"
                    ' The EC Psi0, Psi1 and Psi2 keys use the same names after the prefix as the
                    ' NTC ones and fill separate variables.
                    NOR_EC_Psi0_Categoria_A = XD.ValoreDouble
                Case "NOR_EC_Psi0_Categoria_B"
                    NOR_EC_Psi0_Categoria_B = XD.ValoreDouble
                Case "NOR_EC_Psi0_Categoria_C"
                    NOR_EC_Psi0_Categoria_C = XD.ValoreDouble
                Case "NOR_EC_Psi0_Categoria_D"
                    NOR_EC_Psi0_Categoria_D = XD.ValoreDouble
                Case "NOR_EC_Psi0_Categoria_E"
                    NOR_EC_Psi0_Categoria_E = XD.ValoreDouble
                Case "NOR_EC_Psi0_Categoria_F"
                    NOR_EC_Psi0_Categoria_F = XD.ValoreDouble
                Case "NOR_EC_Psi0_Categoria_G"
                    NOR_EC_Psi0_Categoria_G = XD.ValoreDouble
                Case "NOR_EC_Psi0_Categoria_H"
                    NOR_EC_Psi0_Categoria_H = XD.ValoreDouble
                Case "NOR_EC_Psi0_Vento"
                    NOR_EC_Psi0_Vento = XD.ValoreDouble
                Case "NOR_EC_Psi0_Neve_min_1000m"
                    NOR_EC_Psi0_Neve_min_1000m = XD.ValoreDouble
                Case "NOR_EC_Psi0_Neve_mag_1000m"
                    NOR_EC_Psi0_Neve_mag_1000m = XD.ValoreDouble
                Case "NOR_EC_Psi0_Variazioni_Termiche"
                    NOR_EC_Psi0_Variazioni_Termiche = XD.ValoreDouble
                Case "NOR_EC_Psi0_variabili_da_traffico_tandem"
                    NOR_EC_Psi0_variabili_da_traffico_tandem = XD.ValoreDouble
                Case "NOR_EC_Psi0_variabili_da_traffico_distribuiti"
                    NOR_EC_Psi0_variabili_da_traffico_distribuiti = XD.ValoreDouble
                Case "NOR_EC_Psi0_variabili_da_traffico_folla"
                    NOR_EC_Psi0_variabili_da_traffico_folla = XD.ValoreDouble
                Case "NOR_EC_Psi1_Categoria_A"
                    NOR_EC_Psi1_Categoria_A = XD.ValoreDouble
                Case "NOR_EC_Psi1_Categoria_B"
                    NOR_EC_Psi1_Categoria_B = XD.ValoreDouble
                Case "NOR_EC_Psi1_Categoria_C"
                    NOR_EC_Psi1_Categoria_C = XD.ValoreDouble
                Case "NOR_EC_Psi1_Categoria_D"
                    NOR_EC_Psi1_Categoria_D = XD.ValoreDouble
                Case "NOR_EC_Psi1_Categoria_E"
                    NOR_EC_Psi1_Categoria_E = XD.ValoreDouble
                Case "NOR_EC_Psi1_Categoria_F"
                    NOR_EC_Psi1_Categoria_F = XD.ValoreDouble
                Case "NOR_EC_Psi1_Categoria_G"
                    NOR_EC_Psi1_Categoria_G = XD.ValoreDouble
                Case "NOR_EC_Psi1_Categoria_H"
                    NOR_EC_Psi1_Categoria_H = XD.ValoreDouble

                Case "NOR_EC_Psi1_Vento"
                    NOR_EC_Psi1_Vento = XD.ValoreDouble
                Case "NOR_EC_Psi1_Neve_min_1000m"
                    NOR_EC_Psi1_Neve_min_1000m = XD.ValoreDouble
                Case "NOR_EC_Psi1_Neve_mag_1000m"
                    NOR_EC_Psi1_Neve_mag_1000m = XD.ValoreDouble
                Case "NOR_EC_Psi1_Variazioni_Termiche"
                    NOR_EC_Psi1_Variazioni_Termiche = XD.ValoreDouble
                Case "NOR_EC_Psi1_variabili_da_traffico_tandem"
                    NOR_EC_Psi1_variabili_da_traffico_tandem = XD.ValoreDouble
                Case "NOR_EC_Psi1_variabili_da_traffico_distribuiti"
                    NOR_EC_Psi1_variabili_da_traffico_distribuiti = XD.ValoreDouble
                Case "NOR_EC_Psi1_variabili_da_traffico_folla"
                    NOR_EC_Psi1_variabili_da_traffico_folla = XD.ValoreDouble

                Case "NOR_EC_Psi2_Categoria_A"
                    NOR_EC_Psi2_Categoria_A = XD.ValoreDouble
                Case "NOR_EC_Psi2_Categoria_B"
                    NOR_EC_Psi2_Categoria_B = XD.ValoreDouble
                Case "NOR_EC_Psi2_Categoria_C"
                    NOR_EC_Psi2_Categoria_C = XD.ValoreDouble
                Case "NOR_EC_Psi2_Categoria_D"
                    NOR_EC_Psi2_Categoria_D = XD.ValoreDouble
                Case "NOR_EC_Psi2_Categoria_E"
                    NOR_EC_Psi2_Categoria_E = XD.ValoreDouble
                Case "NOR_EC_Psi2_Categoria_F"
                    NOR_EC_Psi2_Categoria_F = XD.ValoreDouble
                Case "NOR_EC_Psi2_Categoria_G"
                    NOR_EC_Psi2_Categoria_G = XD.ValoreDouble
                Case "NOR_EC_Psi2_Categoria_H"
                    NOR_EC_Psi2_Categoria_H = XD.ValoreDouble
                Case "NOR_EC_Psi2_Vento"
                    NOR_EC_Psi2_Vento = XD.ValoreDouble
                Case "NOR_EC_Psi2_Neve_min_1000m"
                    NOR_EC_Psi2_Neve_min_1000m = XD.ValoreDouble
                Case "NOR_EC_Psi2_Neve_mag_1000m"
                    NOR_EC_Psi2_Neve_mag_1000m = XD.ValoreDouble
                Case "NOR_EC_Psi2_Variazioni_Termiche"
                    NOR_EC_Psi2_Variazioni_Termiche = XD.ValoreDouble
                Case "NOR_EC_Psi2_variabili_da_traffico_tandem"
                    NOR_EC_Psi2_variabili_da_traffico_tandem = XD.ValoreDouble
                Case "NOR_EC_Psi2_variabili_da_traffico_distribuiti"
                    NOR_EC_Psi2_variabili_da_traffico_distribuiti = XD.ValoreDouble
                Case "NOR_EC_Psi2_variabili_da_traffico_folla"
                    NOR_EC_Psi2_variabili_da_traffico_folla = XD.ValoreDouble
                Case "NOR_EC_ltenc_k1"
                    ' The EC ltenc and fessl values are independent Doubles, read the same way as
                    ' the NTC ones.
                    NOR_EC_ltenc_k1 = XD.ValoreDouble
                Case "NOR_EC_ltenc_k2"
                    NOR_EC_ltenc_k2 = XD.ValoreDouble
                Case "NOR_EC_ltenc_k3"
                    NOR_EC_ltenc_k3 = XD.ValoreDouble
                Case "NOR_EC_fessl_ordi_freq"
                    NOR_EC_fessl_ordi_freq = XD.ValoreDouble
                Case "NOR_EC_fessl_ordi_qper"
                    NOR_EC_fessl_ordi_qper = XD.ValoreDouble
                Case "NOR_EC_fessl_aggr_freq"
                    NOR_EC_fessl_aggr_freq = XD.ValoreDouble
                Case "NOR_EC_fessl_aggr_qper"
                    NOR_EC_fessl_aggr_qper = XD.ValoreDouble
                Case "NOR_EC_fessl_moag_freq"
                    NOR_EC_fessl_moag_freq = XD.ValoreDouble
                Case "NOR_EC_fessl_moag_qper"
                    NOR_EC_fessl_moag_qper = XD.ValoreDouble
                Case "STB1_Ctr_num"
                    ' The STB1_Ctr_ scalars are integer counts or codes (num, rg_num, met_fel,
                    ' met_bis) and Doubles (rg_ini, rg_pas, sd_lm).
                    STB1_Ctr_num = XD.ValoreInteger
                Case "STB1_Ctr_rg_num"
                    STB1_Ctr_rg_num = XD.ValoreInteger
                Case "STB1_Ctr_rg_ini"
                    STB1_Ctr_rg_ini = XD.ValoreDouble
                Case "STB1_Ctr_rg_pas"
                    STB1_Ctr_rg_pas = XD.ValoreDouble
                Case "STB1_Ctr_sd_lm"
                    STB1_Ctr_sd_lm = XD.ValoreDouble
                Case "STB1_Ctr_met_fel"
                    STB1_Ctr_met_fel = XD.ValoreInteger
                Case "STB1_Ctr_met_bis"
                    STB1_Ctr_met_bis = XD.ValoreInteger
                Case "STB1_Ctr_x"
                    ' STB1_Ctr_x and STB1_Ctr_z take one index from the file and are not checked
                    ' against STB1_Ctr_num.
                    STB1_Ctr_x(XD.Indice(0)) = XD.ValoreDouble
                Case "STB1_Ctr_z"
                    STB1_Ctr_z(XD.Indice(0)) = XD.ValoreDouble
                Case "FEM_temp_Winkler"
                    ' FEM_temp_Winkler is a single Double with no default before the loop.
                    FEM_temp_Winkler = XD.ValoreDouble
                ' Replaces the default of 0 set before the loop.
                Case "FEM_TEMP_scorfon"
                    FEM_TEMP_scorfon = XD.ValoreInteger
                Case "FEM_TEMP_scorfon_rig"
                    FEM_TEMP_scorfon_rig = XD.ValoreDouble
                Case "FEM_temp_AttrMT"
                    ' FEM_temp_AttrMT has no default before the loop. For a file of version 13 or
                    ' lower that lacks this key, FEM_temp_AttrTT ends with whatever AttrMT held
                    ' when reading started.
                    FEM_temp_AttrMT = XD.ValoreDouble
                ' For files of version 13 or lower, this value is replaced after the loop by
                ' FEM_temp_AttrMT.
                Case "FEM_temp_AttrTT"
                    FEM_temp_AttrTT = XD.ValoreDouble
                Case "FEM_temp_AttrFT"
                    ' AttrFT, AttrSG and coefFilt are single Doubles with no defaults and no
                    ' adjustment after the loop.
                    FEM_temp_AttrFT = XD.ValoreDouble
                Case "FEM_temp_AttrSG"
                    FEM_temp_AttrSG = XD.ValoreDouble
                Case "FEM_temp_coefFilt"
                    FEM_temp_coefFilt = XD.ValoreDouble
                Case "FEM_temp_AdeMT"
                    ' FEM_temp_AdeMT also has no default before the loop, so for a file of version
                    ' 13 or lower without it, FEM_temp_AdeTT gets whatever AdeMT already held.
                    FEM_temp_AdeMT = XD.ValoreDouble
                ' For files of version 13 or lower, this value is replaced after the loop by
                ' FEM_temp_AdeMT.
                Case "FEM_temp_AdeTT"
                    FEM_temp_AdeTT = XD.ValoreDouble
                Case "FEM_temp_ka"
                    ' FEM_temp_ka is a flag, while FEM_temp_ka_sis is read with ValoreInteger.
                    FEM_temp_ka = XD.ValoreBoolean
                Case "FEM_temp_ka_sis"
                    FEM_temp_ka_sis = XD.ValoreInteger
                Case "FEM_temp_k0_puro"
                    ' The flags from k0_puro to ruosis are single Booleans, each read from its own
                    ' key.
                    FEM_temp_k0_puro = XD.ValoreBoolean
                Case "FEM_temp_fndbloc"
                    FEM_temp_fndbloc = XD.ValoreBoolean
                Case "FEM_temp_scivPegg"
                    FEM_temp_scivPegg = XD.ValoreBoolean
                Case "FEM_temp_linTag"
                    FEM_temp_linTag = XD.ValoreBoolean
                Case "FEM_temp_ruosis"
                    FEM_temp_ruosis = XD.ValoreBoolean

                Case "FEM_temp_lunganc_nd"
                    ' The two lunganc values are single Doubles.
                    FEM_temp_lunganc_nd = XD.ValoreDouble
                Case "FEM_temp_lunganc_lm"
                    FEM_temp_lunganc_lm = XD.ValoreDouble

                Case "FEM_temp_vermom_nfu"
                    ' The five vermom flags and the four vertag flags below are independent
                    ' Booleans with no defaults before the loop.
                    FEM_temp_vermom_nfu = XD.ValoreBoolean
                Case "FEM_temp_vermom_nfo"
                    FEM_temp_vermom_nfo = XD.ValoreBoolean
                Case "FEM_temp_vermom_0cm"
                    FEM_temp_vermom_0cm = XD.ValoreBoolean
                Case "FEM_temp_vermom_0cv"
                    FEM_temp_vermom_0cv = XD.ValoreBoolean
                Case "FEM_temp_vermom_0fs"
                    FEM_temp_vermom_0fs = XD.ValoreBoolean
                Case "FEM_temp_vertag_ivfu"
                    FEM_temp_vertag_ivfu = XD.ValoreBoolean
                Case "FEM_temp_vertag_ivfo"
                    FEM_temp_vertag_ivfo = XD.ValoreBoolean
                Case "FEM_temp_vertag_ivpa"
                    FEM_temp_vertag_ivpa = XD.ValoreBoolean
                Case "FEM_temp_vertag_tamu"
                    FEM_temp_vertag_tamu = XD.ValoreBoolean
                Case "FEM_temp_verfes_fu"
                    ' In the verfes group, fu, fo and ap are flags, the fk values are Doubles and
                    ' dfe is an integer.
                    FEM_temp_verfes_fu = XD.ValoreBoolean
                Case "FEM_temp_verfes_fo"
                    FEM_temp_verfes_fo = XD.ValoreBoolean
                Case "FEM_temp_verfes_ap"
                    FEM_temp_verfes_ap = XD.ValoreBoolean
                Case "FEM_temp_verfes_fkt"
                    FEM_temp_verfes_fkt = XD.ValoreDouble
                Case "FEM_temp_verfes_fk1"
                    FEM_temp_verfes_fk1 = XD.ValoreDouble
                Case "FEM_temp_verfes_fk2"
                    FEM_temp_verfes_fk2 = XD.ValoreDouble
                Case "FEM_temp_verfes_fk3"
                    FEM_temp_verfes_fk3 = XD.ValoreDouble
                Case "FEM_temp_verfes_fk4"
                    FEM_temp_verfes_fk4 = XD.ValoreDouble
                Case "FEM_temp_verfes_dfe"
                    FEM_temp_verfes_dfe = XD.ValoreInteger

                Case "FEM_temp_verstg_iam"
                    ' iam, crt and crp are flags, while cmp and the verrib_cti value below are
                    ' integers.
                    FEM_temp_verstg_iam = XD.ValoreBoolean
                Case "FEM_temp_verstg_crt"
                    FEM_temp_verstg_crt = XD.ValoreBoolean
                Case "FEM_temp_verstg_crp"
                    FEM_temp_verstg_crp = XD.ValoreBoolean
                Case "FEM_temp_verstg_cmp"
                    FEM_temp_verstg_cmp = XD.ValoreInteger

                Case "FEM_temp_verrib_cti"
                    FEM_temp_verrib_cti = XD.ValoreInteger

                Case "FEM_temp_pali_qst"
                    ' The three FEM_temp_pali values are integers, read independently of
                    ' ESG1_pali_num.
                    FEM_temp_pali_qst = XD.ValoreInteger
                Case "FEM_temp_pali_rtr"
                    FEM_temp_pali_rtr = XD.ValoreInteger
                Case "FEM_temp_pali_mod"
                    FEM_temp_pali_mod = XD.ValoreInteger

                Case "FEM_temp_sism_sml"
                    ' The four sism flags are single Booleans with no defaults before the loop.
                    FEM_temp_sism_sml = XD.ValoreBoolean
                Case "FEM_temp_sism_smb"
                    FEM_temp_sism_smb = XD.ValoreBoolean
                Case "FEM_temp_sism_aic"
                    FEM_temp_sism_aic = XD.ValoreBoolean
                Case "FEM_temp_sism_aim"
                    FEM_temp_sism_aim = XD.ValoreBoolean
                ' Older single key for unit weight. The one value goes to MAT1_NTC_pie_gamma,
                ' MAT1_NTC_cls_gamma and MAT1_NTC_cls_gamma_fnd. The _pal and EC unit weights are
                ' not set from it. A specific key for any of the three read later replaces this
                ' value.
                Case "FEM_temp_Ps"
                    MAT1_NTC_pie_gamma = XD.ValoreDouble
                    MAT1_NTC_cls_gamma = XD.ValoreDouble
                    MAT1_NTC_cls_gamma_fnd = XD.ValoreDouble

            End Select
        End While
        ' This runs only after the whole file is read, because the section arrays (se2_ncon,
        ' se2_nver, se2_zver and the rest) can arrive in any order. It is called once per section
        ' from 0 to se2_nro - 1. With se2_nro = 0 it is not called at all.
        For i = 0 To se2_nro - 1
            ' It runs before TerminaLettura and before the version, cp1_Cprf and layer-flag
            ' adjustments below. It therefore works on values exactly as read, for example
            ' cp1_Cprf is still 0 for a file without that key.
            se3_sezione_limiti(i, "", "", 0)
        Next
        ' Reading ends here. The steps below only adjust values that are already loaded.
        MideVan.AppApriFile.TerminaLettura()

        'Attenzione, metto le seguenti istruzioni per la compatibilita dei file 
        'generati nella versione 7, in questi file non c'era il fem_temp_attrAdeMT e TT
        Dim versione_num As Double = 0.0
        ' versione_num is used only when TryParse succeeds. If the version string does not parse
        ' as a number, the adjustment is skipped, and the TT values stay as read or at their
        ' defaults of 0.67 and 0.0.
        If Double.TryParse(XA.Versione, versione_num) Then
            ' For files of version 13 or lower, the TT values are replaced by the MT values. This
            ' discards both the defaults set before the loop and any TT keys such a file may hold.
            ' Example: version "12" with FEM_temp_AttrMT = 0.5 ends with FEM_temp_AttrTT = 0.5,
            ' not 0.67. Files above 13 keep the TT values as read, or 0.67 and 0.0 when the keys
            ' are absent.
            If versione_num <= 13 Then
                FEM_temp_AttrTT = FEM_temp_AttrMT
                FEM_temp_AdeTT = FEM_temp_AdeMT
            End If
        End If


        ' A zero value, whether absent from the file or stored as 0, becomes 5.0. Any other value,
        ' negative included, is kept.
        If cp1_Cprf = 0 Then cp1_Cprf = 5.0#

        ' This pass gives a strength flag to any layer that has none, which covers files that
        ' never stored the flags. Tipo_Ter.coesivo sets TRF1_ter_su_si, Tipo_Ter.non_coesivo sets
        ' TRF1_ter_coe_si, and Tipo_Ter.roccia sets TRF1_ter_qu_si. A type matching none of these
        ' leaves all three False. A layer with at least one flag set in the file is left exactly
        ' as read. The pass depends on the flags having been cleared before the loop.
        For i = 0 To TRF1_ter_num - 1
            ' The loop visits indices from 0 to TRF1_ter_num - 1, and with a count of 0 it does
            ' nothing. The condition uses And, so all three flags are evaluated for every layer.
            If Not TRF1_ter_coe_si(i) And Not TRF1_ter_su_si(i) And Not TRF1_ter_qu_si(i) Then
                ' With lets the chain compare the layer's type against each Tipo_Ter value in
                ' turn. The first match sets exactly one flag, and the branches after it are not
                ' tried.
                With TRF1_ter_tipo(i)
                    If .Equals(Tipo_Ter.coesivo) Then
                        TRF1_ter_su_si(i) = True
                    ElseIf .Equals(Tipo_Ter.non_coesivo) Then
                        TRF1_ter_coe_si(i) = True
                    ElseIf .Equals(Tipo_Ter.roccia) Then
                        TRF1_ter_qu_si(i) = True
                    End If
                End With
            End If
        Next


    End Sub

End Module
