' Holds the program's survey, terrain and analysis-setup state as public fields of a partial class
' with no methods here, so other parts of the class and code in the same assembly read and write
' these values directly. Each group of data (point cloud, contour levels, terrain types, sources,
' zones, barriers, protected lines, wells, straight elements, views, selection lines and areas) is
' stored as parallel fixed-size arrays that share one element index. Most groups start with an
' Integer field of their own. Option Compare Text makes string comparisons written in this file
' case-insensitive and does not reach the other files of the class.
Option Compare Text

Partial Friend Class DBGeoMassi

    '----------------------------------------------
    '     VARIABILI GEOLOGICHE E DI ACQUISIZIONE
    '----------------------------------------------

    ''Descrizione generale del rilevamento
    Public gr2_desc As String
    Public gr2_orda As OrigineDati
    Public gr2_asc_xlco As Double
    Public gr2_asc_ylco As Double
    Public gr2_xyz_xmin As Double
    Public gr2_xyz_ymin As Double
    Public gr2_file_rsb As String

    ''Generica nuvola di punti 
    Public ve2_nro As Integer
    ''' <summary>
    ''' Visual Basic bounds are inclusive, so each coordinate array has 200001 slots (0 to 200000),
    ''' and x, y and z at the same index form one point. At 8 bytes per Double the three arrays take
    ''' about 4.8 MB, allocated when an instance is created. An index above 200000 throws
    ''' IndexOutOfRangeException rather than growing the array.
    ''' </summary>
    Public ve2_x(200000) As Double
    Public ve2_y(200000) As Double
    Public ve2_z(200000) As Double

    Public ve2_nind As Integer
    ''' <summary>
    ''' ve2_ind has 1200001 Integer slots, six times the coordinate bound, which comes to about 4.8
    ''' MB at 4 bytes each.
    ''' </summary>
    Public ve2_ind(1200000) As Integer

    ''' <summary>
    ''' These eight Integer arrays share the bound 400000, twice that of the coordinate arrays, so
    ''' one index can address all of them at once; together they take about 12.8 MB.
    ''' </summary>
    Public ve2_iter(400000) As Integer
    Public ve2_ifor(400000) As Integer
    Public ve2_adi As Integer
    Public ve2_adi0t(400000) As Integer
    Public ve2_adi0l(400000) As Integer
    Public ve2_adi1t(400000) As Integer
    Public ve2_adi1l(400000) As Integer
    Public ve2_adi2t(400000) As Integer
    Public ve2_adi2l(400000) As Integer

    ''Estensione (iscoi, linee di profondità costante, punti di riferimento)	
    Public ii2_isoip As Integer
    Public ii2_nro As Integer
    ''' <summary>
    ''' Levels are indexed 0 to 20. ii2_lz and ii2_nc hold one value per level, and the arrays below
    ''' use the same first index.
    ''' </summary>
    Public ii2_lz(20) As Double
    Public ii2_nc(20) As Integer

    ''' <summary>
    ''' ii2_npt has the same first two dimensions as ii2_px, ii2_py and ii2_pz, so entry (i, j) here
    ''' lines up with the point run (i, j, 0..1000) there, and no run can hold more than 1001
    ''' points.
    ''' </summary>
    Public ii2_npt(20, 10) As Integer
    ''' <summary>
    ''' Each of the three point arrays holds 21 × 11 × 1001 = 231231 Doubles, about 1.85 MB, so the
    ''' three together cost about 5.5 MB per instance.
    ''' </summary>
    Public ii2_px(20, 10, 1000) As Double
    Public ii2_py(20, 10, 1000) As Double
    Public ii2_pz(20, 10, 1000) As Double

    ''Tipi geologici
    Public te2_nro As Integer
    ''' <summary>
    ''' All terrain-type arrays share the index 0 to 200. An unassigned te2_desc entry reads as
    ''' Nothing, and te2_colr starts as Color.Empty, the default of the Color structure.
    ''' </summary>
    Public te2_desc(200) As String
    Public te2_colr(200) As Color
    ''' <summary>
    ''' Each value array sits next to a _sdev array at the same index, giving a value together with
    ''' its spread; te2_sr has no such partner.
    ''' </summary>
    Public te2_rt(200) As Double
    Public te2_rt_sdev(200) As Double
    Public te2_rn(200) As Double
    Public te2_rn_sdev(200) As Double
    Public te2_de(200) As Double
    Public te2_de_sdev(200) As Double
    Public te2_mu(200) As Double
    Public te2_mu_sdev(200) As Double
    Public te2_sr(200) As Double

    ''Fonti del dato geologico (cominciare da 1)
    Public fo2_nro As Integer
    ''' <summary>
    ''' A bound of 50 gives 51 slots, so filling from 1 leaves slot 0 unused and fits at most 50
    ''' sources. The hz, mx, my and mz arrays follow the same value/_sdev pairing as the terrain
    ''' types.
    ''' </summary>
    Public fo2_desc(50) As String
    Public fo2_colr(50) As Color
    Public fo2_hz(50) As Double
    Public fo2_hz_sdev(50) As Double
    Public fo2_mx(50) As Double
    Public fo2_mx_sdev(50) As Double
    Public fo2_my(50) As Double
    Public fo2_my_sdev(50) As Double
    Public fo2_mz(50) As Double
    Public fo2_mz_sdev(50) As Double
    Public fo2_dtg(50) As Integer

    ''Zone di distacco
    Public zd2_nro As Integer
    ''' <summary>
    ''' Zone arrays share the index 0 to 150. zd2_att holds one Boolean per zone, which defaults to
    ''' False.
    ''' </summary>
    Public zd2_att(150) As Boolean
    Public zd2_tipo(150) As TipoDistacco
    Public zd2_desc(150) As String
    Public zd2_cod(150) As String
    ''' <summary>
    ''' Each zone carries two points, (x0, y0, z0) and (x1, y1, z1), and two colors, col0 and col1,
    ''' all stored at the zone's index.
    ''' </summary>
    Public zd2_x0(150) As Double
    Public zd2_y0(150) As Double
    Public zd2_z0(150) As Double
    Public zd2_x1(150) As Double
    Public zd2_y1(150) As Double
    Public zd2_z1(150) As Double
    Public zd2_r(150) As Double
    Public zd2_t(150) As Double
    Public zd2_col0(150) As Color
    Public zd2_col1(150) As Color
    'Dati per il bersaglio di rilievi
    Public zd2_di_pv(150) As Double
    Public zd2_di_d(150) As Double
    Public zd2_di_d_sdev(150) As Double
    Public zd2_di_nro(150) As Integer
    Public zd2_di_velx(150) As Double
    Public zd2_di_velx_sdev(150) As Double
    Public zd2_di_vely(150) As Double
    Public zd2_di_vely_sdev(150) As Double
    Public zd2_di_velz(150) As Double
    Public zd2_di_velz_sdev(150) As Double

    ''ZONE LS COI PUNTI CONTROLLO 
    Public zd_zls_pc0 As Double
    Public zd_zls_pc1 As Double
    Public zd_zls_pc2 As Double
    Public zd_zls_pc3 As Double
    Public zd_zls_pc4 As Double

    ''Localizzazione areale di barriere statiche
    Public ba2_nro As Integer
    ''' <summary>
    ''' The vertex arrays are 81 × 31: the first index picks the barrier and the second a vertex, so
    ''' one barrier holds at most 31 vertices. ba2_npt and the other arrays below are indexed by
    ''' barrier only.
    ''' </summary>
    Public ba2_xi(80, 30) As Double
    Public ba2_yi(80, 30) As Double
    Public ba2_hi(80, 30) As Double
    Public ba2_npt(80) As Integer
    Public ba2_att(80) As Boolean
    Public ba2_desc(80) As String
    Public ba2_cod(80) As String
    Public ba2_colr(80) As Color
    Public ba2_colm(80) As Color
    Public ba2_colrs(80) As Color
    Public ba2_colms(80) As Color
    Public ba2_ib(80) As Double
    Public ba2_lm(80) As Double
    Public ba2_Sel(80) As Double
    Public ba2_Mel(80) As Double
    Public ba2_pzs(80) As Double
    Public ba2_cs0(80) As Double
    Public ba2_cs1(80) As Double
    Public ba2_cem(80) As Double
    Public ba2_veri(80) As VerificaBarriera
    Public ba2_ifs(80) As Integer
    ''' <summary>
    ''' From here down the barrier fields are single values, so one ba2_tipo and one set of rn, rt
    ''' and de values with their _sdv spreads apply to every barrier at once.
    ''' </summary>
    Public ba2_tipo As TipoBarriera
    Public ba2_rn As Double
    Public ba2_rn_sdv As Double
    Public ba2_rt As Double
    Public ba2_rt_sdv As Double
    Public ba2_de As Double
    Public ba2_de_sdv As Double

    ''Descrizione fasi di costruzione barriera a Rete Spiegata
    Public ba2_fsb_nro As Integer
    ''' <summary>
    ''' Construction phases occupy indices 0 to 10, and every phase array shares that index.
    ''' </summary>
    Public ba2_fsb_desc(10) As String
    Public ba2_fsb_dp(10) As Double
    Public ba2_fsb_rb(10) As Double
    Public ba2_fsb_vo(10) As Double
    Public ba2_fsb_ga(10) As Double
    Public ba2_fsb_tr(10) As Double
    Public ba2_fsb_r(10) As Double
    Public ba2_fsb_h(10) As Double
    Public ba2_fsb_e(10) As Double

    ''Parte Relativa al Presidio
    Public rp2_nro As Integer
    ''' <summary>
    ''' The rp2 vertex arrays reuse the 81 × 31 shape of the barrier arrays, and the per-element
    ''' scalars below are indexed 0 to 80.
    ''' </summary>
    Public rp2_xi(80, 30) As Double
    Public rp2_yi(80, 30) As Double
    Public rp2_zi(80, 30) As Double
    Public rp2_npt(80) As Integer
    Public rp2_desc(80) As String
    Public rp2_rtts(80) As Integer
    Public rp2_rtt0(80) As Integer
    Public rp2_rtt1(80) As Integer
    Public rp2_rda(80) As Double
    Public rp2_rht(80) As Double
    Public rp2_rls(80) As Double
    Public rp2_ri0(80) As Double
    Public rp2_ri1(80) As Double
    Public rp2_fttb(80) As Integer
    Public rp2_ftt0(80) As Integer
    Public rp2_ftt1(80) As Integer
    Public rp2_fda(80) As Double
    Public rp2_fht(80) As Double
    Public rp2_flb(80) As Double
    Public rp2_fi0(80) As Double
    Public rp2_fi1(80) As Double
    ''' <summary>
    ''' The rp2_fs_ values are single Doubles for the whole instance, not per element.
    ''' </summary>
    Public rp2_fs_grt As Double
    Public rp2_fs_gdb As Double
    Public rp2_fs_gvb As Double
    Public rp2_fs_gpb As Double
    Public rp2_fs_gmo As Double
    Public rp2_fs_gvi As Double
    ''dati per il CAS flessione applicata alla tubazione 
    Public rp2_dkt_mcat As Boolean
    Public rp2_dkt_n As Double
    Public rp2_dkt_y As Double
    Public rp2_dkt_e As Double
    Public rp2_dkt_es As Double
    ''dati per il CAS di compressione applicata alla tubazione
    Public rp2_dkc_mcat As Boolean
    Public rp2_dkc_n As Double
    Public rp2_dkc_y As Double
    Public rp2_dkc_e As Double
    Public rp2_dkc_es As Double
    ''dati per il CAS di buckling applicata le tubazioni
    Public rp2_dbt_mcat As Boolean
    Public rp2_dbt_csi As Double
    Public rp2_dbt_gam As Double

    Public rp2_dyt_mcat As Boolean
    Public rp2_dyt_ks As Double
    Public rp2_dyr_mcat As Boolean
    Public rp2_dyr_qc As Double
    Public rp2_dyr_kq As Double
    Public rp2_dyc_mcat As Boolean
    Public rp2_dyc_carm As Boolean
    Public rp2_dyc_fc As Double
    Public rp2_dyc_b As Double
    Public rp2_dyc_tc As Double
    Public rp2_dyc_kd As Double

    ''Descrizione, ubicazione e attributi di pozzi e serbatoi
    Public bo2_nro As Integer
    ''' <summary>
    ''' Up to 31 entries are stored, at indices 0 to 30, and bo2_ti further down uses the same
    ''' bound.
    ''' </summary>
    Public bo2_xi(30) As Double
    Public bo2_yi(30) As Double
    Public bo2_hi(30) As Double
    Public bo2_desc(30) As String
    Public bo2_at(30) As Integer
    Public bo2_rz(30) As Double

    ''Descrizione, tracciato e attributi di elementi su retta(strade e v.corsi)
    Public sc2_nro As Integer
    Public sc2_desc(100) As String
    ''' <summary>
    ''' Each straight element is one segment from (x0, y0) to (x1, y1), stored at a shared index
    ''' from 0 to 100.
    ''' </summary>
    Public sc2_x0(100) As Double
    Public sc2_y0(100) As Double
    Public sc2_x1(100) As Double
    Public sc2_y1(100) As Double

    '"Istruzioni e geometria particolare per le analisi" 
    Public oc2_ana_pdi As Boolean
    Public oc2_ana_bar As Boolean
    Public oc2_ana_sez As Boolean
    Public oc2_ana_are As Boolean
    Public oc2_cas_fis As Boolean
    Public oc2_cas_sem As Integer
    Public oc2_cas_usmin As Boolean
    Public oc2_cas_nsmin As Double
    Public oc2_cas_usmax As Boolean
    Public oc2_cas_nsmax As Double

    Public oc2_scarto As TipoAnalisiStatistica
    Public oc2_scivse_tem As Double
    Public oc2_scivse_dis As Double
    Public oc2_scivse_vel As Double
    Public oc2_risstop As TipoArrestoMasso
    Public oc2_risstop_vel As Double
    Public oc2_risstop_en As Double
    Public oc2_modri As ModelloRimbalzo
    Public oc2_scrn_v As Boolean
    Public oc2_scrn_kv As Double
    Public oc2_scrn_m As Boolean
    Public oc2_scrn_km As Double

    Public oc2_crsp_cfF As Double
    Public oc2_crsp_cSF As Double
    Public oc2_crsp_cVn As Double
    Public oc2_modrs As ModelloRotoScivolamento
    Public oc2_modrs0_sr As Boolean

    Public od2_vis_nro As Integer
    ''' <summary>
    ''' All od2 view arrays are indexed 0 to 10. The light values are Integers, while the positions
    ''' and the two u, v, w triples are Doubles.
    ''' </summary>
    Public od2_luc_amb(10) As Integer
    Public od2_luc_fro(10) As Integer
    Public od2_luc_lat(10) As Integer
    Public od2_luc_ver(10) As Integer
    Public od2_luc_neb(10) As Boolean
    Public od2_pos_x(10) As Double
    Public od2_pos_y(10) As Double
    Public od2_pos_z(10) As Double
    Public od2_asg_u(10) As Double
    Public od2_asg_v(10) As Double
    Public od2_asg_w(10) As Double
    Public od2_asu_u(10) As Double
    Public od2_asu_v(10) As Double
    Public od2_asu_w(10) As Double

    '******************************************************************
    'Aggiunte varie dicembre 2021
    '******************************************************************

    'SELEZIONE AREA
    Public se2_p2d_x0 As Double
    Public se2_p2d_y0 As Double
    Public se2_p2d_x1 As Double
    Public se2_p2d_y1 As Double


    Public se2_l2d_nro As Integer
    Public se2_l2d_desc(100) As String
    Public se2_l2d_col(100) As Color
    Public se2_l2d_nve(100) As Integer
    ''' <summary>
    ''' Lines use 101 × 501 arrays, so each line holds at most 501 vertices, and the two coordinate
    ''' arrays cost about 0.8 MB. se2_l2d_nve is indexed by line only.
    ''' </summary>
    Public se2_l2d_xver(100, 500) As Double
    Public se2_l2d_yver(100, 500) As Double

    Public se2_a2d_nro As Integer
    Public se2_a2d_desc(100) As String
    Public se2_a2d_col(100) As Color
    Public se2_a2d_nve(100) As Integer
    ''' <summary>
    ''' Areas allow 1001 vertices each, twice the line limit, so this pair of arrays costs about 1.6
    ''' MB.
    ''' </summary>
    Public se2_a2d_xver(100, 1000) As Double
    Public se2_a2d_yver(100, 1000) As Double

    '**************************************************
    'ESPORTAZIONI e IMPORTAZIONI SHAPE-FILES      
    '**************************************************

    'ESPORTAZIONI SHAPE-FILES      
    Public es2_shp_d_getrp As Boolean
    ''' <summary>
    ''' Export settings come in Boolean/String pairs that share a suffix, such as es2_shp_gezod with
    ''' es2_shp_pfzod; the String fields start as Nothing.
    ''' </summary>
    Public es2_shp_d_pftrp As String
    Public es2_shp_d_gel2d As Boolean
    Public es2_shp_d_pfl2d As String
    Public es2_shp_d_gea2d As Boolean
    Public es2_shp_d_pfa2d As String

    ''' <summary>
    ''' These ten String fields have no Boolean partner.
    ''' </summary>
    Public es2_shp_ncene As String
    Public es2_shp_ncvel As String
    Public es2_shp_ncasp As String
    Public es2_shp_ncdia As String
    Public es2_shp_nclun As String
    Public es2_shp_ncmas As String
    Public es2_shp_nctem As String
    Public es2_shp_ncnmt As String
    Public es2_shp_ncnmf As String
    Public es2_shp_ncpmf As String

    Public es2_shp_gezod As Boolean
    Public es2_shp_pfzod As String
    Public es2_shp_gebar As Boolean
    Public es2_shp_pfbar As String
    Public es2_shp_geril As Boolean
    Public es2_shp_pfril As String
    Public es2_shp_getra As Boolean
    Public es2_shp_pftra As String
    Public es2_shp_gepar As Boolean
    Public es2_shp_pfpar As String
    Public es2_shp_getrp As Boolean
    Public es2_shp_pftrp As String
    Public es2_shp_getrc As Boolean
    Public es2_shp_pftrc As String

    Public es2_shp_geien As Boolean
    Public es2_shp_pfien As String
    Public es2_shp_geive As Boolean
    Public es2_shp_pfive As String
    Public es2_shp_geiap As Boolean
    Public es2_shp_pfiap As String
    Public es2_shp_geint As Boolean
    Public es2_shp_pfint As String
    Public es2_shp_geinf As Boolean
    Public es2_shp_pfinf As String
    Public es2_shp_geizr As Boolean
    Public es2_shp_pfizr As String
    Public es2_shp_geizd As Boolean
    Public es2_shp_pfizd As String
    Public es2_shp_chiso As Boolean

    'IMPORTAZIONI SHAPE-FILES      
    Public im2_shp_csc As Double

    ''' <summary>
    ''' The area-import Strings follow the order rt, rn, de, mu, sr of the te2_ arrays, each
    ''' followed by a d-prefixed counterpart except sr.
    ''' </summary>
    Public im2_shp_a2d_desc As String
    Public im2_shp_a2d_svusel As Boolean
    Public im2_shp_a2d_impter As Boolean
    Public im2_shp_a2d_svuter As Boolean
    Public im2_shp_a2d_rt As String
    Public im2_shp_a2d_drt As String
    Public im2_shp_a2d_rn As String
    Public im2_shp_a2d_drn As String
    Public im2_shp_a2d_de As String
    Public im2_shp_a2d_dde As String
    Public im2_shp_a2d_mu As String
    Public im2_shp_a2d_dmu As String
    Public im2_shp_a2d_sr As String

    ''' <summary>
    ''' Only some import Strings have a matching _c Double, for example im2_shp_zd_r with
    ''' im2_shp_zd_r_c; others, such as im2_shp_zd_att, stand alone.
    ''' </summary>
    Public im2_shp_zd_desc As String
    Public im2_shp_zd_proz As Boolean
    Public im2_shp_zd_prozdz As Double
    Public im2_shp_zd_cod As String
    Public im2_shp_zd_impdat As Boolean
    Public im2_shp_zd_svudat As Boolean
    Public im2_shp_zd_att As String
    Public im2_shp_zd_tip As String
    Public im2_shp_zd_r As String
    Public im2_shp_zd_r_c As Double
    Public im2_shp_zd_t As String
    Public im2_shp_zd_t_c As Double
    Public im2_shp_zd_di_nro As String
    Public im2_shp_zd_di_d As String
    Public im2_shp_zd_di_d_c As Double
    Public im2_shp_zd_di_dd As String
    Public im2_shp_zd_di_dd_c As Double
    Public im2_shp_zd_di_pv As String
    Public im2_shp_zd_di_pv_c As Double
    Public im2_shp_zd_di_vx0 As String
    Public im2_shp_zd_di_vx0_c As Double
    Public im2_shp_zd_di_dvx0 As String
    Public im2_shp_zd_di_dvx0_c As Double
    Public im2_shp_zd_di_vy0 As String
    Public im2_shp_zd_di_vy0_c As Double
    Public im2_shp_zd_di_dvy0 As String
    Public im2_shp_zd_di_dvy0_c As Double


    Public im2_shp_ba_desc As String
    Public im2_shp_ba_cod As String
    Public im2_shp_ba_impdat As Boolean
    Public im2_shp_ba_svudat As Boolean
    Public im2_shp_ba_att As String
    Public im2_shp_ba_hi As String
    Public im2_shp_ba_hi_c As Double
    Public im2_shp_ba_ib As String
    Public im2_shp_ba_sel As String
    Public im2_shp_ba_mel As String

    Public im2_shp_rp_desc As String
    Public im2_shp_rp_proz As Boolean
    Public im2_shp_rp_impdat As Boolean
    Public im2_shp_rp_svudat As Boolean
    Public im2_shp_rp_inv As String
    Public im2_shp_rp_rht As String
    Public im2_shp_rp_rht_c As Double
    Public im2_shp_rp_rls As String
    Public im2_shp_rp_rls_c As Double
    Public im2_shp_rp_ri0 As String
    Public im2_shp_rp_ri1 As String
    Public im2_shp_rp_rda As String
    Public im2_shp_rp_rda_c As Double
    Public im2_shp_rp_fht As String
    Public im2_shp_rp_fht_c As Double
    Public im2_shp_rp_flb As String
    Public im2_shp_rp_flb_c As Double
    Public im2_shp_rp_fi0 As String
    Public im2_shp_rp_fi1 As String
    Public im2_shp_rp_fda As String
    Public im2_shp_rp_fda_c As Double

    Public im2_shp_rp_rnt As String
    Public im2_shp_rp_fnt As String
    Public im2_shp_rp_appter As Boolean

    ''' <summary>
    ''' im2_shp_rp_nroims is an Integer next to a Boolean switch, and nothing in this file limits
    ''' its range.
    ''' </summary>
    Public im2_shp_rp_usaims As Boolean
    Public im2_shp_rp_nroims As Integer

    'Aggiunta per Campi tematici(15 Dicembre 2021)
    Public ba2_ti(80, 30) As Integer
    'aggiunta per Campi tematici scarpate(29 Dicembre 2021)
    Public sc2_ti(100) As Integer

    'Campi Tematici Edifici
    Public bo2_ti(30) As Integer
    'Campi Tematici Segnalazioni L2D e A2D
    Public se2_lti(100) As Integer
    ''' <summary>
    ''' se2_ati lines up with the se2_a2d first index from 0 to 100, as se2_lti does with se2_l2d.
    ''' Unlike the vertex arrays, these hold one value per line or area.
    ''' </summary>
    Public se2_ati(100) As Integer

End Class
