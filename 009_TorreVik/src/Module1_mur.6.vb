' Holds the shared, module-wide state of the wall calculation: fixed-size arrays grouped by the
' prefixes ESG1, fe1, fe, CAR1, CAS1, VINC1, TRF1, STB1, RIS, ris, se2, cp, polfr, strdb, poldb
' and FEM, plus drawing, report and option flags. Every array is allocated once, when the module
' is first touched, from VB upper bounds, so each holds one slot more than the number written. The
' module constructor then creates the geometry objects that later code fills. It runs after all
' field initializers. se3_contornoerede_ reads only se2_padre and reports how two contours of one
' section are related, through at most three parent steps.
Imports System.Math
Imports MideVan
Imports MideVan.Geo
Imports IS_Norme
Imports p_calsez

Partial Module Module1_mur

    '-----------------------------------------------------------------------------------------------------------------------------------------

    'VARIABILI PER IL MURO

    'sezioni di calcolo 
    'ESG1_elev
    Public ESG1_elev_conc_h As Double() = New Double(15) {} 'numero conci sezione
    ''' <summary>
    ''' Like ESG1_elev_conc_h above, these arrays are declared with upper bound 15, so each holds 16
    ''' entries indexed 0 to 15. They share that bound, so one index reads the matching entry across
    ''' all seven arrays.
    ''' </summary>
    Public ESG1_elev_conc_y1 As Double() = New Double(15) {} 'semilarga in testa
    Public ESG1_elev_conc_y2 As Double() = New Double(15) {} 'semilarga in fondo
    ''' <summary>
    ''' These Integer arrays start at 0 in every slot. Since 0 is also a valid index, an entry that
    ''' was never written cannot be told apart from one that deliberately points at element 0.
    ''' </summary>
    Public ESG1_elev_punSez_inf As Integer() = New Integer(15) {} 'piede sezione
    Public ESG1_elev_punSez_sup As Integer() = New Integer(15) {} 'testa sezione
    Public ESG1_elev_verMonte As Integer() = New Integer(15) {} 'verticale di monte 
    Public ESG1_elev_verValle As Integer() = New Integer(15) {} 'verticale di valle 
    ''' <summary>
    ''' The se2 arrays share a first index from 0 to 21, which gives 22 sections. se3_contornoerede_
    ''' receives that same index as punsez when it reads se2_padre.
    ''' </summary>
    Public se2_tipo As Module1_mur.FormaSezione() = New Module1_mur.FormaSezione(21) {}
    Public se2_descr As String() = New String(21) {}
    Public se2_ncon As Integer() = New Integer(21) {}
    ''' <summary>
    ''' The bounds (21, 20) give 22 × 21 = 462 cells. The second index picks one of up to 21
    ''' contours inside a section, and the per-contour arrays further down use the same pair of
    ''' indexes.
    ''' </summary>
    Public se2_tcon As Module1_mur.FormaContorno(,) = New Module1_mur.FormaContorno(21, 20) {}
    Public se2_pmat As Module1_mur.TipoMaterialeContorno(,) = New Module1_mur.TipoMaterialeContorno(21, 20) {}
    Public se2_nver As Integer(,) = New Integer(21, 20) {}
    ''' <summary>
    ''' Adding a third bound of 50 gives 51 slots per contour, so each of these arrays holds 22 × 21
    ''' × 51 = 23562 Doubles. se2_nver has the same first two bounds, so it holds one Integer per
    ''' section and contour pair.
    ''' </summary>
    Public se2_zver As Double(,,) = New Double(21, 20, 50) {}
    Public se2_yver As Double(,,) = New Double(21, 20, 50) {}
    Public se2_rver As Double(,,) = New Double(21, 20, 50) {}
    Public se2_bw As Double() = New Double(21) {}

    'fondazione
    'FE1_elev
    Public fe1_nrofor As Integer = 0
    ''' <summary>
    ''' fe1_nrofor is a single scalar, while these arrays have 21 entries each. fe1_Xfor, fe1_Yfor
    ''' and fe1_Zfor are 21 × 21 = 441 cells, and their first bound matches fe1_nrover.
    ''' </summary>
    Public fe1_nrover As Integer() = New Integer(20) {}
    Public fe1_Xfor As Double(,) = New Double(20, 20) {}
    Public fe1_Yfor As Double(,) = New Double(20, 20) {}
    Public fe1_Zfor As Double(,) = New Double(20, 20) {}
    'FE2_elev
    Public fe1_diamet As Double() = New Double(20) {}
    ''' <summary>
    ''' The arrays under FE2_elev all have upper bound 20, the same as fe1_diamet, so one index
    ''' addresses the same item across the whole group.
    ''' </summary>
    Public fe1_nrofer As Integer() = New Integer(20) {}
    Public fe1_Xfin As Double() = New Double(20) {}
    Public fe1_Yfin As Double() = New Double(20) {}
    Public fe1_Zfin As Double() = New Double(20) {}
    Public fe1_regcaI As Integer() = New Integer(20) {}
    Public fe1_regcaF As Integer() = New Integer(20) {}
    Public fe1_contin As Integer() = New Integer(20) {}
    Public fe1_gruppo As Integer() = New Integer(20) {}
    ''' <summary>
    ''' Entries of a new String array start as Nothing. Code that reads fe1_tipfer or fe1_etiche
    ''' before they are assigned therefore gets Nothing, and string methods called on such an entry
    ''' throw.
    ''' </summary>
    Public fe1_tipfer As String() = New String(20) {}
    Public fe1_etiche As String() = New String(20) {}
    Public fe1_Xesp As Double() = New Double(20) {}
    Public fe1_Zesp As Double() = New Double(20) {}


    'armature elevazione
    Public fe_stf_altTratti As Double() = New Double(5) {}
    ''' <summary>
    ''' Upper bound 5 gives 6 slots for every fe_stf and fe_armT array. Loops over these groups must
    ''' stop at index 5.
    ''' </summary>
    Public fe_stf_numB_T As Double() = New Double(5) {}
    Public fe_stf_pasS_T As Double() = New Double(5) {}
    Public fe_stf_diam_T As Double() = New Double(5) {}
    Public fe_armT_altTratti As Double() = New Double(5) {}
    Public fe_armT_V_passoT As Double() = New Double(5) {}
    Public fe_armT_V_diamT As Double() = New Double(5) {}
    Public fe_armT_M_passoT As Double() = New Double(5) {}
    Public fe_armT_M_diamT As Double() = New Double(5) {}
    ''' <summary>
    ''' The fe_atf arrays have upper bound 1, so each holds just two values, at indexes 0 and 1.
    ''' </summary>
    Public fe_atf_numB As Double() = New Double(1) {}
    Public fe_atf_pasS As Double() = New Double(1) {}
    Public fe_atf_diam As Double() = New Double(1) {}

    'tiranti pali
    'portali
    'ESG1_mensM
    Public ESG1_mensM_NaM As Integer() = New Integer(20) {}
    ''' <summary>
    ''' ESG1_mensM and ESG1_mensV below are laid out identically, with upper bound 20 and 21 entries
    ''' each. If the bound of one group changes, the other must change too for index-for-index use
    ''' to stay aligned.
    ''' </summary>
    Public ESG1_mensM_z_0 As Double() = New Double(20) {}
    Public ESG1_mensM_h_0 As Double() = New Double(20) {}
    Public ESG1_mensM_z_1 As Double() = New Double(20) {}
    Public ESG1_mensM_h_1 As Double() = New Double(20) {}
    Public ESG1_mensM_sps As Double() = New Double(20) {}
    Public ESG1_mensM_lun As Double() = New Double(20) {}
    'ESG1_mensV
    Public ESG1_mensV_NaM As Integer() = New Integer(20) {}
    Public ESG1_mensV_z_0 As Double() = New Double(20) {}
    Public ESG1_mensV_h_0 As Double() = New Double(20) {}
    Public ESG1_mensV_z_1 As Double() = New Double(20) {}
    Public ESG1_mensV_h_1 As Double() = New Double(20) {}
    Public ESG1_mensV_sps As Double() = New Double(20) {}
    Public ESG1_mensV_lun As Double() = New Double(20) {}
    'Pali
    Public ESG1_pali_dst_P As Double() = New Double(20) {}
    Public ESG1_pali_lung As Double() = New Double(20) {}
    Public ESG1_pali_scos As Double() = New Double(20) {}
    Public ESG1_pali_incl As Double() = New Double(20) {}
    Public ESG1_pali_dst_F As Double() = New Double(20) {}
    ''' <summary>
    ''' The Tipo_Palo array starts with every slot at the enum member whose value is 0, because a
    ''' new enum array is zero-filled.
    ''' </summary>
    Public ESG1_pali_tipo As Module1_mur.Tipo_Palo() = New Module1_mur.Tipo_Palo(20) {}
    Public ESG1_pali_cern As Boolean() = New Boolean(20) {}
    Public ESG1_pali_cls_diam As Double() = New Double(20) {}
    Public ESG1_pali_cls_bfi As Double() = New Double(20) {}
    Public ESG1_pali_cls_bnu As Integer() = New Integer(20) {}
    Public ESG1_pali_cls_bcf As Double() = New Double(20) {}
    Public ESG1_pali_cls_sfi As Double() = New Double(20) {}
    Public ESG1_pali_cls_spa As Double() = New Double(20) {}
    Public ESG1_pali_micro_dI As Double() = New Double(20) {}
    Public ESG1_pali_micro_dE As Double() = New Double(20) {}
    Public ESG1_pali_micro_dB As Double() = New Double(20) {}
    ''' <summary>
    ''' Unlike its neighbours, DIM023 - 1 is used as the upper bound here, so these two arrays hold
    ''' exactly DIM023 entries. Loops over them must run 0 To DIM023 - 1 and not 0 To DIM023.
    ''' </summary>
    Public ESG1_spt_quota As Double() = New Double(DIM023 - 1) {}
    Public ESG1_spt_val As Double() = New Double(DIM023 - 1) {}
    Public ESG1_tirt_desc As String() = New String(20) {}
    Public ESG1_tirt_dst_T As Double() = New Double(20) {}
    Public ESG1_tirt_z As Double() = New Double(20) {}
    Public ESG1_tirt_incl As Double() = New Double(20) {}
    Public ESG1_tirt_Llib As Double() = New Double(20) {}
    Public ESG1_tirt_Lsig As Double() = New Double(20) {}
    Public ESG1_tirt_scos As Double() = New Double(20) {}
    Public ESG1_tirt_Area As Double() = New Double(20) {}
    Public ESG1_tirt_PreT As Double() = New Double(20) {}
    Public ESG1_tirt_diam_B_ As Double() = New Double(20) {}
    Public ESG1_tirt_indB As Integer() = New Integer(20) {}
    ''' <summary>
    ''' These four arrays hold MideVan.Geo enum values. Every slot starts at the member with value 0
    ''' until it is assigned.
    ''' </summary>
    Public ESG1_bulb_tsusva As MideVan.Geo.BustDoixTipoSuolo() = New MideVan.Geo.BustDoixTipoSuolo(20) {}
    Public ESG1_bulb_tivsva As MideVan.Geo.BustDoixTipoIniezione() = New MideVan.Geo.BustDoixTipoIniezione(20) {}
    Public ESG1_bulb_tstsva As MideVan.Geo.BustDoixTipoAncoraggio() = New MideVan.Geo.BustDoixTipoAncoraggio(20) {}
    Public ESG1_bulb_dutsva As MideVan.Geo.BustDoixDurata() = New MideVan.Geo.BustDoixDurata(20) {}
    Public ESG1_bulb_dpesva As Double() = New Double(20) {}
    Public ESG1_bulb_alfsva As Double() = New Double(20) {}
    Public ESG1_bulb_trmsva As Integer() = New Integer(20) {}
    ''' <summary>
    ''' The ESG1_bulb Integer arrays have upper bound 20, the same as the ESG1_tirt arrays above, so
    ''' one index can address a row across both groups.
    ''' </summary>
    Public ESG1_bulb_sptTipo As Integer() = New Integer(20) {}
    Public ESG1_bulb_sptsva As Integer() = New Integer(20) {}
    Public ESG1_bulb_sptMin As Integer() = New Integer(20) {}
    Public ESG1_bulb_sptMed As Integer() = New Integer(20) {}
    Public ESG1_bulb_sptNum As Integer() = New Integer(20) {}
    Public ESG1_bulb_plTipo As Integer() = New Integer(20) {}
    Public ESG1_bulb_plsva As Integer() = New Integer(20) {}
    Public ESG1_bulb_plMin As Integer() = New Integer(20) {}
    Public ESG1_bulb_plMed As Integer() = New Integer(20) {}
    Public ESG1_bulb_plNum As Integer() = New Integer(20) {}
    Public ESG1_bulb_lesva As Integer() = New Integer(20) {}
    Public ESG1_bulb_vssva As Integer() = New Integer(20) {}
    'Carichi
    'carichi spinta
    Public CAR1_Tnas_z_tipo As Integer() = New Integer(20) {}
    ''' <summary>
    ''' The CAR1_Tnas arrays have upper bound 20 and 21 entries. The second bound of CAS1_C_ter_nas,
    ''' CAS1_C_str_nas and their seismic copies is also 20, so those tables keep one column per
    ''' CAR1_Tnas slot.
    ''' </summary>
    Public CAR1_Tnas_z As Double() = New Double(20) {}
    Public CAR1_Tnas_prz As Integer() = New Integer(20) {}
    Public CAR1_Tnas_xi As Double() = New Double(20) {}
    Public CAR1_Tnas_xf As Double() = New Double(20) {}
    Public CAR1_Tnas_rett As Boolean() = New Boolean(20) {}
    Public CAR1_Tnas_int0 As Double() = New Double(20) {}
    Public CAR1_Tnas_int1 As Double() = New Double(20) {}
    Public CAR1_Tnas_desc As String() = New String(20) {}
    Public CAR1_Tnas_tipo As Module1_mur.Tipo_CarT() = New Module1_mur.Tipo_CarT(20) {}
    Public CAR1_Tnas_modo As Integer() = New Integer(20) {}
    'carichi puntuali 
    Public CAR1_Tpun_z_tipo As Integer() = New Integer(20) {}
    ''' <summary>
    ''' The CAR1_Tpun arrays hold 21 entries. The module constructor reads CAR1_Tpun_num to decide
    ''' how many polfr_P_fr, polfr_N_fri and polfr_N_frf polygons it creates.
    ''' </summary>
    Public CAR1_Tpun_X As Double() = New Double(20) {}
    Public CAR1_Tpun_Z As Double() = New Double(20) {}
    Public CAR1_Tpun_N As Double() = New Double(20) {}
    Public CAR1_Tpun_desc As String() = New String(20) {}
    Public CAR1_Tpun_tipo As Module1_mur.Tipo_CarT() = New Module1_mur.Tipo_CarT(20) {}
    'sagoma carichi 
    Public CAR1_Spun_pos As Integer() = New Integer(40) {}
    Public CAR1_Spun_x_tipo As Integer() = New Integer(40) {}
    Public CAR1_Spun_X As Double() = New Double(40) {}
    Public CAR1_Spun_N As Double() = New Double(40) {}
    Public CAR1_Spun_T As Double() = New Double(40) {}
    Public CAR1_Spun_M As Double() = New Double(40) {}
    Public CAR1_Spun_desc As String() = New String(40) {}
    Public CAR1_Spun_tipo As Module1_mur.Tipo_CarT() = New Module1_mur.Tipo_CarT(40) {}
    'casi di carico 
    Public CAS1_nome As String() = New String(50) {}
    ''' <summary>
    ''' The CAS1 arrays have upper bound 50, which gives 51 slots. Most RIS tables also use 50 as
    ''' their last bound, so each result column can line up with a CAS1 index.
    ''' </summary>
    Public CAS1_desc As String() = New String(50) {}
    Public CAS1_tipo As Module1_mur.tipo_cas() = New Module1_mur.tipo_cas(50) {}
    Public CAS1_cM_pp As Double() = New Double(50) {}
    Public CAS1_cM_terM As Double() = New Double(50) {}
    Public CAS1_cM_fldM As Double() = New Double(50) {}
    Public CAS1_cM_terC As Double() = New Double(50) {}
    Public CAS1_cM_fldC As Double() = New Double(50) {}
    Public CAS1_Ssm_SI As Boolean() = New Boolean(50) {}
    Public CAS1_Ssm_SI_sg As Integer() = New Integer(50) {}
    Public CAS1_casVer As Boolean() = New Boolean(50) {}
    ''' <summary>
    ''' Each of these tables is 51 × 21 = 1071 cells. The _sism tables further down repeat exactly
    ''' the same shapes, so a static value and its seismic counterpart share the same pair of
    ''' indexes.
    ''' </summary>
    Public CAS1_C_ter_nas As Double(,) = New Double(50, 20) {}
    Public CAS1_C_ter_pun As Double(,) = New Double(50, 20) {}
    Public CAS1_C_str_nas As Double(,) = New Double(50, 20) {}
    Public CAS1_C_str_pun As Double(,) = New Double(50, 40) {}
    ''' <summary>
    ''' These three arrays and their _sism copies hold one Double per CAS1 slot, not one per load
    ''' entry.
    ''' </summary>
    Public CAS1_C_str_T As Double() = New Double(50) {}
    Public CAS1_C_str_2_T As Double() = New Double(50) {}
    Public CAS1_C_str_3_T As Double() = New Double(50) {}
    Public CAS1_C_ter_nas_sism As Double(,) = New Double(50, 20) {}
    Public CAS1_C_ter_pun_sism As Double(,) = New Double(50, 20) {}
    Public CAS1_C_str_nas_sism As Double(,) = New Double(50, 20) {}
    Public CAS1_C_str_pun_sism As Double(,) = New Double(50, 40) {}
    Public CAS1_C_str_T_sism As Double() = New Double(50) {}
    Public CAS1_C_str_2_T_sism As Double() = New Double(50) {}
    Public CAS1_C_str_3_T_sism As Double() = New Double(50) {}
    'vincoli 
    Public VINC1_tp_Rotaz As Integer() = New Integer(10) {}
    Public VINC1_tp_Rotaz_imp As Double() = New Double(10) {}
    Public VINC1_tp_Trasl As Integer() = New Integer(10) {}
    Public VINC1_tp_Trasl_imp As Double() = New Double(10) {}
    Public VINC1_tp_Trasl_rig As Double() = New Double(10) {}
    Public VINC1_quota As Double() = New Double(10) {}
    Public VINC1_desc As String() = New String(10) {}

    'mur_trs

    Public TRF1_prf_M_x As Double() = New Double(20) {}
    Public TRF1_prf_M_z As Double() = New Double(20) {}
    Public TRF1_prf_V_x As Double() = New Double(20) {}
    Public TRF1_prf_V_z As Double() = New Double(20) {}
    ''' <summary>
    ''' The TRF1_str arrays have upper bound 10. TRF1_str_punter is an Integer array that starts at
    ''' 0, which is also a valid index.
    ''' </summary>
    Public TRF1_str_des As String() = New String(10) {}
    Public TRF1_str_h As Double() = New Double(10) {}
    Public TRF1_str_im As Double() = New Double(10) {}
    Public TRF1_str_iv As Double() = New Double(10) {}
    Public TRF1_str_punter As Integer() = New Integer(10) {}
    ''' <summary>
    ''' System.Drawing.Color is a structure, so each of the 16 slots starts as the empty Color value
    ''' until a real colour is stored.
    ''' </summary>
    Public TRF1_ter_col As System.Drawing.Color() = New System.Drawing.Color(15) {}
    Public TRF1_ter_desc As String() = New String(15) {}
    Public TRF1_ter_tipo As Module1_mur.Tipo_Ter() = New Module1_mur.Tipo_Ter(15) {}
    Public TRF1_ter_coe As Double() = New Double(15) {}
    Public TRF1_ter_phi As Double() = New Double(15) {}
    Public TRF1_ter_su As Double() = New Double(15) {}
    Public TRF1_ter_g_d As Double() = New Double(15) {}
    Public TRF1_ter_g_s As Double() = New Double(15) {}
    Public TRF1_ter_K As Double() = New Double(15) {}
    Public TRF1_ter_qu As Double() = New Double(15) {}
    Public TRF1_ter_G As Double() = New Double(15) {}
    Public TRF1_ter_p As Double() = New Double(15) {}
    Public TRF1_ter_k0 As Double() = New Double(15) {}
    ''' <summary>
    ''' New Boolean arrays start at False, so every one of the 16 soil rows reads these three flags
    ''' as off until they are set.
    ''' </summary>
    Public TRF1_ter_coe_si As Boolean() = New Boolean(15) {}
    Public TRF1_ter_su_si As Boolean() = New Boolean(15) {}
    Public TRF1_ter_qu_si As Boolean() = New Boolean(15) {}
    'elevazione 
    Public STB1_Ctr_x As Double() = New Double(150) {}
    Public STB1_Ctr_z As Double() = New Double(150) {}
    'risultati 

    Public RIS_quo_elv As Double() = New Double(200) {}
    Public RIS_sol_elv_PDo As Integer() = New Integer(200) {}
    Public RIS_sol_elv_Nor As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_Mom As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_Tag As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_SMomResPos As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_SMomResNeg As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_S_Mom_fs As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_STagRes As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_STagVrcd As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_STagVrsd As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_S_Tag_fs As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_STagInVrdi As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_S_TagIn_fs As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_TensClsMax As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_TensCls_fs As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_TensAccMax As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_TensAcc_fs As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_Tens_AF_val As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_Tens_AF_fs As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Ma_est As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Ma_int As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Mr_est As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Mr_int As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Mom_FS As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Tag_FS As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Tag_ag As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Tag_res As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_fv_ric As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_fm_ric As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_TensClsMax As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_TensCls_fs As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_TensAccMax As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_TensAcc_fs As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Tens_AF_val As Double(,) = New Double(200, 50) {}
    Public RIS_sol_Ali_Tens_AF_fs As Double(,) = New Double(200, 50) {}
    Public RIS_AreaRic As Double() = New Double(200) {}
    Public RIS_sol_elv_S_Tag_passo_ As Double(,) = New Double(200, 50) {}
    Public RIS_sol_elv_S_Tag_phiR_ As Double(,) = New Double(200, 50) {}
    ''' <summary>
    ''' This String table of 201 × 51 slots starts entirely as Nothing. Only the cells that are
    ''' written hold text.
    ''' </summary>
    Public RIS_sol_elv_mex As String(,) = New String(200, 50) {}
    ''' <summary>
    ''' The fnd tables use upper bound 250, so each holds 251 × 51 = 12801 cells. RIS_quo_fnd has
    ''' the matching 251 entries.
    ''' </summary>
    Public RIS_quo_fnd As Double() = New Double(250) {}
    Public RIS_sol_fnd_PDo As Integer() = New Integer(250) {}
    Public RIS_sol_fnd_Nor As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_Mom As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_Tag As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_Pre As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_SottPre As Double(,) = New Double(250, 50) {}
    ''' <summary>
    ''' The three daSupFnd arrays hold one value per CAS1 slot and have no position index.
    ''' </summary>
    Public RIS_sol_fnd_daSupFnd_dist As Double() = New Double(50) {}
    Public RIS_sol_fnd_daSupFnd_H As Double() = New Double(50) {}
    Public RIS_sol_fnd_daSupFnd_N As Double() = New Double(50) {}
    Public RIS_sol_fnd_SMomResPos As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_SMomResNeg As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_S_Mom_fs As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_STagRes As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_S_Tag_fs As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_mex As String(,) = New String(250, 50) {}
    Public RIS_sol_fnd_TensClsMax As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_TensCls_fs As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_TensAccMax As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_TensAcc_fs As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_Tens_AF_val As Double(,) = New Double(250, 50) {}
    Public RIS_sol_fnd_Tens_AF_fs As Double(,) = New Double(250, 50) {}
    ''' <summary>
    ''' RIS_num_pal keeps one Integer for each of 21 rows. RIS_quo_pal and RIS_sol_pal_PDo pair each
    ''' row with up to 201 positions.
    ''' </summary>
    Public RIS_num_pal As Integer() = New Integer(20) {}
    Public RIS_quo_pal As Double(,) = New Double(20, 200) {}
    Public RIS_sol_pal_PDo As Integer(,) = New Integer(20, 200) {}
    ''' <summary>
    ''' Each of these twelve three-dimensional tables holds 21 × 201 × 51 = 215271 Doubles, or
    ''' 1722168 bytes. Together they take about 20.7 MB, allocated at module start whatever the
    ''' input.
    ''' </summary>
    Public RIS_sol_pal_Nor As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_Mom As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_Tag As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_SMomResPos As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_SMomResNeg As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_S_Mom_fs As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_STagRes As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_STagVrcd As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_STagVrsd As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_S_Tag_fs As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_SSigId As Double(,,) = New Double(20, 200, 50) {}
    Public RIS_sol_pal_S_SigId_fs As Double(,,) = New Double(20, 200, 50) {}
    ''' <summary>
    ''' RIS_def_Ver and RIS_def_Ori have the same 251 × 51 shape as the fnd tables, while
    ''' RIS_def_Max keeps one value per CAS1 slot.
    ''' </summary>
    Public RIS_def_Max As Double() = New Double(50) {}
    Public RIS_def_Ver As Double(,) = New Double(250, 50) {}
    Public RIS_def_Ori As Double(,) = New Double(250, 50) {}
    Public RIS_ReazVert_F As Double() = New Double(50) {}
    Public RIS_ReazOriz_F As Double() = New Double(50) {}
    Public RIS_ReazVert_X As Double() = New Double(50) {}
    Public RIS_ReazOriz_Y As Double() = New Double(50) {}
    ''' <summary>
    ''' Both tables are 11 × 51, with the first index following the VINC1 rows and the second
    ''' following CAS1.
    ''' </summary>
    Public RIS_Vin_reaz_h As Double(,) = New Double(10, 50) {}
    Public RIS_Vin_reaz_m As Double(,) = New Double(10, 50) {}
    ''' <summary>
    ''' The RIS_Tir and RIS_Pal tables are laid out as (row, case), with 21 rows and 51 cases.
    ''' </summary>
    Public RIS_Tir_lef As Double(,) = New Double(20, 50) {}
    Public RIS_Tir_tma As Double(,) = New Double(20, 50) {}
    Public RIS_Tir_nor As Double(,) = New Double(20, 50) {}
    Public RIS_Tir_alfa As Double(,) = New Double(20, 50) {}
    Public RIS_Tir_ds As Double(,) = New Double(20, 50) {}
    Public RIS_Tir_Qs As Double(,) = New Double(20, 50) {}
    Public RIS_Pal_N As Double(,) = New Double(20, 50) {}
    Public RIS_Pal_M As Double(,) = New Double(20, 50) {}
    Public RIS_Pal_T As Double(,) = New Double(20, 50) {}
    ''' <summary>
    ''' The RIS_AFis arrays store one value per CAS1 slot, with no position index.
    ''' </summary>
    Public RIS_AFis_tspt As Double() = New Double(50) {}
    Public RIS_AFis_arm_a_r1 As Double() = New Double(50) {}
    Public RIS_AFis_arm_a_r2 As Double() = New Double(50) {}
    Public RIS_AFis_arm_a_Fstr As Double() = New Double(50) {}
    Public RIS_AFis_ttag As Double() = New Double(50) {}
    Public RIS_AFis_arm_b_rt As Double() = New Double(50) {}
    Public RIS_AFis_arm_b_dft As Double() = New Double(50) {}
    Public RIS_AFis_arm_b_rft As Double() = New Double(50) {}
    Public RIS_AFis_arm_b_Fstr As Double() = New Double(50) {}
    'risultanti distribuite 
    Public ris_Z As Double() = New Double(200) {}
    ''' <summary>
    ''' ris_Z has upper bound 200, which matches the first bound of ris_FT_V, ris_FT_H, ris_P_V and
    ''' ris_P_H.
    ''' </summary>
    Public ris_FT_V As Double(,) = New Double(200, 50) {}
    Public ris_FT_H As Double(,) = New Double(200, 50) {}
    ''' <summary>
    ''' These G2dPunto tables pair with the Double tables next to them: ris_FM_P with ris_FM_V, and
    ''' so on. The ris_FC pair uses first bound 15, matching the TRF1_ter arrays.
    ''' </summary>
    Public ris_FM_P As MideVan.G2dPunto(,) = New G2dPunto(20, 50) {}
    Public ris_FM_V As Double(,) = New Double(20, 50) {}
    Public ris_FMr_P As MideVan.G2dPunto(,) = New G2dPunto(20, 50) {}
    Public ris_FMr_V As Double(,) = New Double(20, 50) {}
    Public ris_FC_P As MideVan.G2dPunto(,) = New G2dPunto(15, 50) {}
    Public ris_FC_V As Double(,) = New Double(15, 50) {}
    Public ris_FCr_P As MideVan.G2dPunto(,) = New G2dPunto(15, 50) {}
    Public ris_FCr_V As Double(,) = New Double(15, 50) {}
    ''' <summary>
    ''' The ris_FF and ris_FFr groups keep one point, one value and two abscissas per CAS1 slot.
    ''' </summary>
    Public ris_FF_P As MideVan.G2dPunto() = New G2dPunto(50) {}
    Public ris_FF_V As Double() = New Double(50) {}
    Public ris_FF_X0 As Double() = New Double(50) {}
    Public ris_FF_X1 As Double() = New Double(50) {}
    Public ris_FFr_P As MideVan.G2dPunto() = New G2dPunto(50) {}
    Public ris_FFr_V As Double() = New Double(50) {}
    Public ris_FFr_X0 As Double() = New Double(50) {}
    Public ris_FFr_X1 As Double() = New Double(50) {}
    Public RIS_FT_att_H As Double() = New Double(50) {}
    Public RIS_FT_att_V As Double() = New Double(50) {}
    Public RIS_FT_ppb_H As Double() = New Double(50) {}
    Public RIS_FT_ppb_V As Double() = New Double(50) {}
    Public RIS_FTr_ppb_H As Double() = New Double(50) {}
    Public RIS_FTr_ppb_V As Double() = New Double(50) {}
    Public ris_P_V As Double(,) = New Double(200, 50) {}
    Public ris_P_H As Double(,) = New Double(200, 50) {}
    ''' <summary>
    ''' The RIS_D arrays store a single value per CAS1 slot. RIS_D_FS sits beside the six force and
    ''' moment components.
    ''' </summary>
    Public RIS_D_Ma As Double() = New Double(50) {}
    Public RIS_D_Na As Double() = New Double(50) {}
    Public RIS_D_Ta As Double() = New Double(50) {}
    Public RIS_D_Mr As Double() = New Double(50) {}
    Public RIS_D_Nr As Double() = New Double(50) {}
    Public RIS_D_Tr As Double() = New Double(50) {}
    Public RIS_D_FS As Double() = New Double(50) {}
    ''' <summary>
    ''' The RIS_Cp_pal tables are laid out as (case, row), 51 × 21. This is the reverse of RIS_Tir
    ''' and RIS_Pal, so indexes must be swapped when moving between the two groups.
    ''' </summary>
    Public RIS_Cp_QappD As Double() = New Double(50) {}
    Public RIS_Cp_QappND As Double() = New Double(50) {}
    Public RIS_Cp_QlimD As Double() = New Double(50) {}
    Public RIS_Cp_QlimND As Double() = New Double(50) {}
    Public RIS_Cp_BridD As Double() = New Double(50) {}
    Public RIS_Cp_BridND As Double() = New Double(50) {}
    Public RIS_Cp_NlimD As Double() = New Double(50) {}
    Public RIS_Cp_NlimND As Double() = New Double(50) {}
    Public RIS_Cp_Fs_d As Double() = New Double(50) {}
    Public RIS_Cp_Fs_nd As Double() = New Double(50) {}
    Public RIS_Cp_pal_Fsc As Double(,) = New Double(50, 20) {}
    Public RIS_Cp_pal_Fst As Double(,) = New Double(50, 20) {}
    Public RIS_Cp_pal_N As Double(,) = New Double(50, 20) {}
    Public RIS_Cp_pal_NTot As Double() = New Double(50) {}
    Public RIS_Cp_pal_Qc As Double(,) = New Double(50, 20) {}
    Public RIS_Cp_pal_Qt As Double(,) = New Double(50, 20) {}
    Public RIS_Cp_pal_QcTot As Double() = New Double(50) {}
    Public RIS_Cp_pal_QtTot As Double() = New Double(50) {}
    Public RIS_Cp_pal_Fstr As Double(,) = New Double(50, 20) {}
    Public RIS_Cp_pal_T As Double(,) = New Double(50, 20) {}
    Public RIS_Cp_pal_Tr As Double(,) = New Double(50, 20) {}
    Public RIS_Cp_fpp_NTot As Double() = New Double(50) {}
    Public RIS_Cp_fpp_NlimD As Double() = New Double(50) {}
    Public RIS_Cp_fpp_NlimND As Double() = New Double(50) {}
    Public RIS_Cp_fpp_Fs_d As Double() = New Double(50) {}
    Public RIS_Cp_fpp_Fs_nd As Double() = New Double(50) {}

    ''' <summary>
    ''' The RIS_Sc arrays store one value per CAS1 slot.
    ''' </summary>
    Public RIS_Sc_VappD As Double() = New Double(50) {}
    Public RIS_Sc_VappND As Double() = New Double(50) {}
    Public RIS_Sc_VlimND As Double() = New Double(50) {}
    Public RIS_Sc_VlimD As Double() = New Double(50) {}
    Public RIS_Sc_Fs_d As Double() = New Double(50) {}
    Public RIS_Sc_Fs_nd As Double() = New Double(50) {}

    ''' <summary>
    ''' The RIS_ER arrays are likewise indexed only by the CAS1 slot.
    ''' </summary>
    Public RIS_ER_fs As Double() = New Double(50) {}
    Public RIS_ER_Mmom_pp_s As Double() = New Double(50) {}
    Public RIS_ER_Mmom_pt_s As Double() = New Double(50) {}
    Public RIS_ER_Mmom_am_s As Double() = New Double(50) {}
    Public RIS_ER_Mmom_am_r As Double() = New Double(50) {}
    Public RIS_ER_Mmom_an_s As Double() = New Double(50) {}
    Public RIS_ER_Mmom_st_s As Double() = New Double(50) {}
    Public RIS_ER_Mmom_st_r As Double() = New Double(50) {}
    Public RIS_ER_Mmom_s As Double() = New Double(50) {}
    Public RIS_ER_Mmom_r As Double() = New Double(50) {}

    ''' <summary>
    ''' RIS_Sp_FsCen is 51 × 151, and its second bound matches STB1_Ctr. RIS_Sp_spcx and RIS_Sp_spcz
    ''' are 51 × 501 = 25551 cells each, and RIS_Sp_spnpt keeps one Integer per case beside them.
    ''' </summary>
    Public RIS_Sp_FsCen As Double(,) = New Double(50, 150) {}
    Public RIS_Sp_Ic As Integer() = New Integer(50) {}
    ''' <summary>
    ''' This array holds one MCalPendioEquLimite reference per CAS1 slot. Nothing in the constructor
    ''' fills it.
    ''' </summary>
    Public RIS_Sp_Mc As MideVan.Geo.MCalPendioEquLimite() = New MideVan.Geo.MCalPendioEquLimite(50) {}
    Public RIS_Sp_spnpt As Integer() = New Integer(50) {}
    Public RIS_Sp_spcx As Double(,) = New Double(50, 500) {}
    Public RIS_Sp_spcz As Double(,) = New Double(50, 500) {}

    ''' <summary>
    ''' dxfl is created once when the module initializes, and the same instance is shared by every
    ''' caller.
    ''' </summary>
    Public dxfl As MideVan.DXFLettoreGeometria = New DXFLettoreGeometria()

    '-----------------------------------------------------------------------------------------------------------------------------------------
    Public se2_zmin As Double(,) = New Double(21, 20) {}
    ''' <summary>
    ''' Like se2_zmin, these arrays hold one value per (section, contour) pair, with the same 22 ×
    ''' 21 shape as se2_tcon.
    ''' </summary>
    Public se2_ymin As Double(,) = New Double(21, 20) {}
    Public se2_zmax As Double(,) = New Double(21, 20) {}
    Public se2_ymax As Double(,) = New Double(21, 20) {}
    Public se2_Acls As Double(,) = New Double(21, 20) {}
    Public se2_pcls As Double(,) = New Double(21, 20) {}
    Public se2_jzgcls As Double(,) = New Double(21, 20) {}
    Public se2_jygcls As Double(,) = New Double(21, 20) {}
    Public se2_zbar As Double(,) = New Double(21, 20) {}
    Public se2_ybar As Double(,) = New Double(21, 20) {}
    ''' <summary>
    ''' se2_padre stores a parent contour index for each (section, contour) pair. se3_contornoerede_
    ''' treats only -1 as "no parent". The array starts all zero, so -1 must be written for contours
    ''' without a parent before that function is called.
    ''' </summary>
    Public se2_padre As Integer(,) = New Integer(21, 20) {}
    'nitido
    Public se2_zmiG As Double() = New Double(21) {}
    ''' <summary>
    ''' These G-suffixed arrays hold one value per section, 22 in all, alongside the per-contour
    ''' arrays above that carry the same stems.
    ''' </summary>
    Public se2_ymiG As Double() = New Double(21) {}
    Public se2_zmaG As Double() = New Double(21) {}
    Public se2_ymaG As Double() = New Double(21) {}
    Public se2_AclG As Double() = New Double(21) {}
    Public se2_pclG As Double() = New Double(21) {}
    Public se2_jzgclG As Double() = New Double(21) {}
    Public se2_jygclG As Double() = New Double(21) {}
    Public se2_zbaG As Double() = New Double(21) {}
    Public se2_ybaG As Double() = New Double(21) {}

    '-----------------------------------------------------------------------------------------------------------------------------------------

    Public cad_gri_oX As Double = 0
    ''' <summary>
    ''' The cad_gri values start with the origin at 0, 0 and a step of 50 along both axes.
    ''' </summary>
    Public cad_gri_oY As Double = 0
    Public cad_gri_dX As Double = 50
    Public cad_gri_dY As Double = 50
    ''' <summary>
    ''' tmp_dis_assi starts True and tmp_dis_grad starts False.
    ''' </summary>
    Public tmp_dis_assi As Boolean = True
    Public tmp_dis_grad As Boolean = False

    '-----------------------------------------------------------------------------------------------------------------------------------------
    Public opz_h_txt_str As Single = 0.6
    ''' <summary>
    ''' The opz_h_txt values are Single, while the other opz values below are Double. Code that
    ''' mixes them converts between the two types.
    ''' </summary>
    Public opz_h_txt_prf_vert As Single = 0.6
    Public opz_h_txt_quote As Single = 0.5
    Public opz_h_txt_sp_etich As Single = 0.3
    Public opz_h_txt_sp_vett As Single = 0.3
    Public opz_larg_grafici As Double = 100
    Public opz_dist_grafici As Double = 50
    ''' <summary>
    ''' opz_trappola starts at 2, and both displacement steps start at 5.
    ''' </summary>
    Public opz_trappola As Double = 2
    Public opz_dx_spost As Double = 5
    Public opz_dz_spost As Double = 5

    ''' <summary>
    ''' These eight opz_dis_fem flags are plain Booleans with fixed start values and carry no links
    ''' between one another.
    ''' </summary>
    Public opz_dis_fem_teses As Boolean = False
    Public opz_dis_fem_tesind As Boolean = True
    Public opz_dis_fem_infosez As Boolean = False
    Public opz_dis_fem_visas As Boolean = True
    Public opz_dis_fem_indas As Boolean = True
    Public opz_dis_fem_defo As Boolean = True
    Public opz_dis_fem_tesfe As Boolean = False
    Public opz_dis_fem_spo As Boolean = True

    Public opz_dis_autott As Boolean = False
    ''' <summary>
    ''' AnalisiGiaFatta starts False when the module loads. It changes only where other code assigns
    ''' it.
    ''' </summary>
    Public AnalisiGiaFatta As Boolean = False
    Public att_info_quote_ As Boolean = False

    ''' <summary>
    ''' Of these five tempVer flags, only tempVer_vis_sp_Etichette starts False.
    ''' </summary>
    Public tempVer_vis_sp_Etichette As Boolean = False
    Public tempVer_vis_sp_Vettori As Boolean = True
    Public tempVer_vis_sp_resCoe As Boolean = True
    Public tempVer_vis_sp_resAtr As Boolean = True
    Public tempVer_vis_sp_ris As Boolean = True

    ''' <summary>
    ''' timer_defo_val starts equal to timer_defo_da (10), the low end of the range that ends at
    ''' timer_defo_a (100).
    ''' </summary>
    Public timer_defo_val As Double = 10
    Public timer_defo_da As Double = 10
    Public timer_defo_a As Double = 100
    Public timer_defo_tempo As Double = 5

    ''' <summary>
    ''' These 31 rel_cb flags, from rel_cb_1 to rel_cb_25 including the _1, _2 and _d variants, all
    ''' start True.
    ''' </summary>
    Public rel_cb_1 As Boolean = True
    Public rel_cb_2 As Boolean = True
    Public rel_cb_3 As Boolean = True
    Public rel_cb_3_1 As Boolean = True
    Public rel_cb_3_2 As Boolean = True
    Public rel_cb_4 As Boolean = True
    Public rel_cb_5 As Boolean = True
    Public rel_cb_6 As Boolean = True
    Public rel_cb_7 As Boolean = True
    Public rel_cb_8 As Boolean = True
    Public rel_cb_9 As Boolean = True
    Public rel_cb_10 As Boolean = True
    Public rel_cb_11 As Boolean = True
    Public rel_cb_12 As Boolean = True
    Public rel_cb_13 As Boolean = True
    Public rel_cb_14 As Boolean = True
    Public rel_cb_15 As Boolean = True
    Public rel_cb_16 As Boolean = True
    Public rel_cb_17 As Boolean = True
    Public rel_cb_17_1 As Boolean = True
    Public rel_cb_18 As Boolean = True
    Public rel_cb_19 As Boolean = True
    Public rel_cb_20 As Boolean = True
    Public rel_cb_21 As Boolean = True
    Public rel_cb_22 As Boolean = True
    Public rel_cb_22_1 As Boolean = True
    Public rel_cb_22_2 As Boolean = True
    Public rel_cb_22_d As Boolean = True
    Public rel_cb_23 As Boolean = True
    Public rel_cb_24 As Boolean = True
    Public rel_cb_25 As Boolean = True

    '-----------------------------------------------------------------------------------------------------------------------------------------

    Public cp1_Cprf As Double = 0
    ''' <summary>
    ''' cp1_nv is 17 × 21, and its bounds match the first and third bounds of the cp1
    ''' four-dimensional tables.
    ''' </summary>
    Public cp1_nv As Integer(,) = New Integer(16, 20) {}
    ''' <summary>
    ''' Each cp1 table is 17 × 2 × 21 × 51 = 36414 Doubles. The six of them together hold 218484
    ''' values.
    ''' </summary>
    Public cp1_cx As Double(,,,) = New Double(16, 1, 20, 50) {}
    Public cp1_cy As Double(,,,) = New Double(16, 1, 20, 50) {}
    Public cp1_cz As Double(,,,) = New Double(16, 1, 20, 50) {}
    Public cp1_fx As Double(,,,) = New Double(16, 1, 20, 50) {}
    Public cp1_fy As Double(,,,) = New Double(16, 1, 20, 50) {}
    Public cp1_fz As Double(,,,) = New Double(16, 1, 20, 50) {}

    ''' <summary>
    ''' The cp2 tables hold 21 rows of two columns, indexes 0 and 1.
    ''' </summary>
    Public cp2_cx As Double(,) = New Double(20, 1) {}
    Public cp2_cy As Double(,) = New Double(20, 1) {}
    Public cp2_cz As Double(,) = New Double(20, 1) {}

    Public cp2_fx As Double(,) = New Double(20, 1) {}
    Public cp2_fy As Double(,) = New Double(20, 1) {}
    Public cp2_fz As Double(,) = New Double(20, 1) {}

    ''' <summary>
    ''' The cp2_mgr arrays hold 7 coordinates each.
    ''' </summary>
    Public cp2_mgr_cx As Double() = New Double(6) {}
    Public cp2_mgr_cz As Double() = New Double(6) {}

    ''' <summary>
    ''' The cpD arrays hold 4 components each.
    ''' </summary>
    Public cpD_fx As Double() = New Double(3) {}
    Public cpD_fy As Double() = New Double(3) {}
    Public cpD_fz As Double() = New Double(3) {}

    '-----------------------------------------------------------------------------------------------------------------------------------------
    Public fe_selezionato As Integer = -1
    Public fe_vert As Boolean = False
    ''' <summary>
    ''' -1 lies outside every zero-based index range, so code that reads these values must test for
    ''' -1 before using them as indexes.
    ''' </summary>
    Public fe_i_vert As Integer = -1
    Public fe_allineaAuto As Boolean = False
    Public prfM_i_vert As Integer = -1
    Public prfV_i_vert As Integer = -1
    '-----------------------------------------------------------------------------------------------------------------------------------------

    'polilinee e poligoni utilizzati in tutta la procedura 
    Public polfr_P_fr As MideVan.G2dPoligono() = New G2dPoligono(20) {}

    ''' <summary>
    ''' polfr_tst_Ma and polfr_tst_Mo are created here as single instances. polfr_P_fr is filled by
    ''' the constructor only up to CAR1_Tpun_num - 1.
    ''' </summary>
    Public polfr_tst_Ma As MideVan.G2dPoligono = New G2dPoligono()

    Public polfr_tst_Mo As MideVan.G2dPoligono = New G2dPoligono()

    ''' <summary>
    ''' The six polfr_pun arrays have 41 slots each, and the module constructor does not assign any
    ''' of them.
    ''' </summary>
    Public polfr_pun_su As MideVan.G2dPoligono() = New G2dPoligono(40) {}

    Public polfr_pun_giu As MideVan.G2dPoligono() = New G2dPoligono(40) {}

    Public polfr_pun_sx As MideVan.G2dPoligono() = New G2dPoligono(40) {}

    Public polfr_pun_dx As MideVan.G2dPoligono() = New G2dPoligono(40) {}

    Public polfr_pun_Ma As MideVan.G2dPoligono() = New G2dPoligono(40) {}

    Public polfr_pun_Mo As MideVan.G2dPoligono() = New G2dPoligono(40) {}

    ''' <summary>
    ''' polfr_N_numfr holds one Integer per row, and every entry starts at 0.
    ''' </summary>
    Public polfr_N_numfr As Integer() = New Integer(20) {}

    Public polfr_N_fri As MideVan.G2dPoligono() = New G2dPoligono(20) {}

    Public polfr_N_frf As MideVan.G2dPoligono() = New G2dPoligono(20) {}

    ''' <summary>
    ''' polfr_N_fr_i is 21 × 201. The constructor fills only columns 0 to 100, and only for rows
    ''' below CAR1_Tpun_num, so columns 101 to 200 keep whatever the array allocation gave them.
    ''' </summary>
    Public polfr_N_fr_i As MideVan.G2dPoligono(,) = New G2dPoligono(20, 200) {}
    '-----------------------------------------------------------------------------------------------------------------------------------------


    Public strdb_pint As MideVan.SDaTVector(Of InfoPuntoIntersezione)() = New SDaTVector(Of InfoPuntoIntersezione)(10) {}

    ''' <summary>
    ''' The strdb arrays have upper bound 10. The constructor fills all 11 slots of strdb_pint and
    ''' of the four InfoPuntoIntersezione arrays.
    ''' </summary>
    Public strdb_pm As MideVan.G2dPunto() = New G2dPunto(10) {}

    Public strdb_p1mi As InfoPuntoIntersezione() = New InfoPuntoIntersezione(10) {}

    Public strdb_p2me As InfoPuntoIntersezione() = New InfoPuntoIntersezione(10) {}

    Public strdb_p1vi As InfoPuntoIntersezione() = New InfoPuntoIntersezione(10) {}

    Public strdb_p2ve As InfoPuntoIntersezione() = New InfoPuntoIntersezione(10) {}

    ''' <summary>
    ''' poldb_str and poldb_str_pt are 21 × 11 = 231 cells each. poldb_str_n has 11 entries,
    ''' matching their second bound.
    ''' </summary>
    Public poldb_str As MideVan.G2dPoligono(,) = New G2dPoligono(20, 10) {}
    Public poldb_str_n As Integer() = New Integer(10) {}
    Public poldb_str_pt As MideVan.G2dPunto(,) = New G2dPunto(20, 10) {}

    ''' <summary>
    ''' The constructor fills all 21 slots of both poldb_zona arrays and resets their counters to 0
    ''' just before.
    ''' </summary>
    Public poldb_zona1 As MideVan.G2dPoligono() = New G2dPoligono(20) {}

    Public poldb_zona2 As MideVan.G2dPoligono() = New G2dPoligono(20) {}

    '-----------------------------------------------------------------------------------------------------------------------------------------


    '-----------------------------------------------------------------------------------------------------------------------------------------
    'variabili per il fem 
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Public f2d As MideVan2.fem2d = New MideVan2.fem2d(250, 250, Module1_mur.DIM032, 100, Module1_mur.DIM034, 20)
    ''' <summary>
    ''' f2d is built once, when the module initializes, from these fixed arguments. FEM_pSup and
    ''' FEM_pInf share bound 15 with the ESG1_elev arrays.
    ''' </summary>
    Public FEM_pSup As Integer() = New Integer(15) {}
    Public FEM_pInf As Integer() = New Integer(15) {}
    ''' <summary>
    ''' FEM_pTir, FEM_pTi2, FEM_pPal and FEM_pPab have upper bound 20, FEM_pCsc has 40, and FEM_pVin
    ''' has 10. These are the same bounds as the matching input groups above.
    ''' </summary>
    Public FEM_pTir As Integer() = New Integer(20) {}
    Public FEM_pTi2 As Integer() = New Integer(20) {}
    Public FEM_pCsc As Integer() = New Integer(40) {}
    Public FEM_pVin As Integer() = New Integer(10) {}
    Public FEM_pPal As Integer() = New Integer(20) {}
    Public FEM_pPab As Integer() = New Integer(20) {}
    ''' <summary>
    ''' The elevation and pile steps both start at 20, while the foundation step starts at 10.
    ''' </summary>
    Public FEM_G_pc_passo_elv As Double = 20
    Public FEM_G_pc_passo_fnd As Double = 10
    Public FEM_G_pc_passo_pal As Double = 20
    '-----------------------------------------------------------------------------------------------------------------------------------------
    'variabili per il modello dxf 

    Public poldb_prfM As MideVan.G2dPolilinea = New G2dPolilinea()
    ''' <summary>
    ''' These polylines, and the segment below, are created empty at module start. Every caller
    ''' shares the same instances.
    ''' </summary>
    Public poldb_prfV As MideVan.G2dPolilinea = New G2dPolilinea()
    Public poldb_prfM_muro As MideVan.G2dPolilinea = New G2dPolilinea()
    Public poldb_prfV_muro As MideVan.G2dPolilinea = New G2dPolilinea()
    Public poldb_prf_baseF As MideVan.G2dSegmento = New G2dSegmento()
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Public poldb_prfMi_muro As MideVan.G2dPolilinea = New G2dPolilinea()
    ''' <summary>
    ''' poldb_muro and the two inner profiles are created once at module start and shared by every
    ''' caller.
    ''' </summary>
    Public poldb_prfVi_muro As MideVan.G2dPolilinea = New G2dPolilinea()
    Public poldb_muro As MideVan.G2dPoligono = New G2dPoligono()


    ''' <summary>
    ''' As the module's constructor, this runs once, before any member is first used, and after all
    ''' field initializers. The arrays therefore already exist. It reads CAR1_Tpun_num at that
    ''' moment, so raising the count later does not create extra polfr polygons.
    ''' </summary>
    Sub New()
        Dim i As Integer
        Dim j As Integer

        ' The loop runs 0 To 10, which covers every slot of the four InfoPuntoIntersezione arrays,
        ' because their upper bound is 10.
        For i = 0 To 10
            strdb_p2me(i) = New InfoPuntoIntersezione()
            strdb_p1mi(i) = New InfoPuntoIntersezione()
            strdb_p1vi(i) = New InfoPuntoIntersezione()
            strdb_p2ve(i) = New InfoPuntoIntersezione()
        Next

        ' Each poldb_str_n counter is reset to 0 and given a fresh empty strdb_pint vector. This
        ' keeps the vectors and the counters on the same 11 indexes.
        For i = 0 To 10
            poldb_str_n(i) = 0
            strdb_pint(i) = New SDaTVector(Of InfoPuntoIntersezione)()
        Next

        ' The nested loops cover all 21 × 11 cells. Each cell gets its own new polygon and the
        ' zero point.
        For i = 0 To 20
            For j = 0 To 10
                poldb_str(i, j) = New G2dPoligono()
                poldb_str_pt(i, j) = G2dPunto.Zero
            Next
        Next

        ' The counter is reset before the 21 polygons are created, so the zone list starts empty.
        poldb_zona1_n = 0
        For i = 0 To 20
            poldb_zona1(i) = New G2dPoligono()
        Next

        poldb_zona2_n = 0
        For i = 0 To 20
            poldb_zona2(i) = New G2dPoligono()
        Next

        ' poldb_falda receives a single new polygon.
        poldb_falda = New G2dPoligono()

        ' When CAR1_Tpun_num is 0, the end value is -1 and the For loop body runs zero times, so
        ' no polygon is created.
        For i = 0 To CAR1_Tpun_num - 1
            polfr_P_fr(i) = New G2dPoligono()
        Next

        ' For each row below CAR1_Tpun_num, the start and end polygons are created, followed by
        ' polygons for columns 0 to 100 of polfr_N_fr_i.
        For i = 0 To CAR1_Tpun_num - 1
            polfr_N_fri(i) = New G2dPoligono()
            polfr_N_frf(i) = New G2dPoligono()
            For j = 0 To 100
                polfr_N_fr_i(i, j) = New G2dPoligono()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns +1, +2 or +3 when walking up se2_padre from erede reaches oggetto in that many
    ''' steps. It returns -1, -2 or -3 when walking up from oggetto reaches erede. Otherwise it
    ''' returns 0. For example, with padre(2)=1, padre(1)=0 and padre(0)=-1, erede=2 with oggetto=0
    ''' gives 2, and erede=0 with oggetto=2 gives -2.
    ''' </summary>
    Public Function se3_contornoerede_(ByVal punsez As Integer, ByVal erede As Integer, ByVal oggetto As Integer) As Integer
        'funzione che verifica il legame tra un contorno erede e un contorno determinando 
        'se l'erede è di secondo o di terzo livello rispetto all'oggetto

        '0    erede non correlato col 'oggetto' o 'erede' di genitore 'oggetto'
        'da -1 a -3  erede di genitore di livello 1, 2 ,3 a partire da 'oggetto' 
        'da 1 a 3  erede di genitore di livello 1, 2 ,3 a partire da 'erede'

        'in generale per ogni contorno avrò un genitore e al piu 3 eredi 
        'in un contorno ous (esterno) se l'onw e' 1 non avro' eredi 
        'in un contorno ois (interno) se l'onw e' 1 non avro' genitori 
        'se l'interno a contatto con l'esterno allora lo conterrà 
        'la gerarchia padre figlio sarà valida in base all'area 

        Dim rit As Integer = 0

        ' The walk up from erede comes first. A deeper step is taken only while the parent just
        ' read is not -1, so the chain stops at a contour that has no parent.
        If se2_padre(punsez, erede) = oggetto Then
            rit = 1 'figlio di primo livello 
        ElseIf se2_padre(punsez, erede) <> -1 Then
            If se2_padre(punsez, se2_padre(punsez, erede)) = oggetto Then
                rit = 2 'figlio di secondo livello
            ElseIf se2_padre(punsez, se2_padre(punsez, erede)) <> -1 Then
                If se2_padre(punsez, se2_padre(punsez, se2_padre(punsez, erede))) = oggetto Then
                    rit = 3 'figlio di terzo livello 
                End If
            End If
        End If

        ' The reverse walk from oggetto runs only if the first walk found nothing. If both
        ' relations held, the positive result would win.
        If rit = 0 Then
            If se2_padre(punsez, oggetto) = erede Then
                rit = -1 'figlio di primo livello 
            ElseIf se2_padre(punsez, oggetto) <> -1 Then
                If se2_padre(punsez, se2_padre(punsez, oggetto)) = erede Then
                    rit = -2 'figlio di secondo livello
                ElseIf se2_padre(punsez, se2_padre(punsez, oggetto)) <> -1 Then
                    If se2_padre(punsez, se2_padre(punsez, se2_padre(punsez, oggetto))) = erede Then
                        rit = -3 'figlio di terzo livello 
                    End If
                End If
            End If
        End If

        ' The result is returned by assigning it to the function name. Relations deeper than three
        ' steps, or contours that are not related, stay at 0.
        se3_contornoerede_ = rit
    End Function

End Module
