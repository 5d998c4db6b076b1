Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.c_status = New System.Windows.Forms.StatusStrip()
        Me.c_status_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_cmdtitolo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_cmdtesto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_xy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_lab1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_lin = New System.Windows.Forms.ToolStripSplitButton()
        Me.c_status_lin_it = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_status_lin_en = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_splcon0 = New System.Windows.Forms.SplitContainer()
        Me.c_dirx_3d = New MideVan.CtrMiniXna()
        Me.c_cmcad = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.c_cmcad_ott = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_rid = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_cmcad_espjpg = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_appjpg = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_tablat = New System.Windows.Forms.TabControl()
        Me.c_tablat_dat = New System.Windows.Forms.TabPage()
        Me.c_pancol_dat = New MideVan.CtrPanColonna()
        Me.c_ten0_dat = New MideVan.CtrPanTendina()
        Me.c_pan0_dat = New System.Windows.Forms.Panel()
        Me.c_tter_asspq = New System.Windows.Forms.Button()
        Me.c_tter_svu = New System.Windows.Forms.Button()
        Me.c_tter_agg = New System.Windows.Forms.Button()
        Me.c_tter_eli = New System.Windows.Forms.Button()
        Me.c_tter = New MideVan.CtrGriStringhe()
        Me.c_ten1_dat = New MideVan.CtrPanTendina()
        Me.c_pan1_dat = New System.Windows.Forms.Panel()
        Me.c_vver_impasc = New System.Windows.Forms.Button()
        Me.c_vver_impstlasc = New System.Windows.Forms.Button()
        Me.c_vver_svu = New System.Windows.Forms.Button()
        Me.c_vver_agg = New System.Windows.Forms.Button()
        Me.c_vver_eli = New System.Windows.Forms.Button()
        Me.c_vver = New MideVan.CtrGriStringhe()
        Me.c_ten2_dat = New MideVan.CtrPanTendina()
        Me.c_pan2_dat = New System.Windows.Forms.Panel()
        Me.c_ma_att = New System.Windows.Forms.CheckBox()
        Me.c_ma_col1 = New System.Windows.Forms.Panel()
        Me.c_ma_col0 = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.c_ma_desc = New System.Windows.Forms.TextBox()
        Me.c_ma_svu = New System.Windows.Forms.Button()
        Me.c_ma_agg = New System.Windows.Forms.Button()
        Me.c_ma_eli = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.c_maz = New System.Windows.Forms.ComboBox()
        Me.c_ma_Di_sdv = New MideVan.CtrNumero()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_ma_Di = New MideVan.CtrNumero()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c_ma_num = New MideVan.CtrNumero()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_ma_Pv = New MideVan.CtrNumero()
        Me.c_ma_Vz_sdv = New MideVan.CtrNumero()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.c_ma_Vz = New MideVan.CtrNumero()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.c_ma_Vy_sdv = New MideVan.CtrNumero()
        Me.c_ma_Vx_sdv = New MideVan.CtrNumero()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_ma_Vy = New MideVan.CtrNumero()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_ma_Vx = New MideVan.CtrNumero()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.c_ma_p1 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.c_ma_z1 = New MideVan.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_ma_x1 = New MideVan.CtrNumero()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c_ma_y1 = New MideVan.CtrNumero()
        Me.c_ma_p0 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.c_ma_z0 = New MideVan.CtrNumero()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.c_ma_x0 = New MideVan.CtrNumero()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.c_ma_y0 = New MideVan.CtrNumero()
        Me.c_ma_dispun = New System.Windows.Forms.CheckBox()
        Me.c_tablat_sez = New System.Windows.Forms.TabPage()
        Me.c_pancol_sez = New MideVan.CtrPanColonna()
        Me.c_ten0_sez = New MideVan.CtrPanTendina()
        Me.c_pan5_ana = New System.Windows.Forms.Panel()
        Me.c_seca_aggmu = New System.Windows.Forms.Button()
        Me.c_seca_pti0 = New System.Windows.Forms.Button()
        Me.c_seca_pti1 = New System.Windows.Forms.Button()
        Me.c_seca_svu = New System.Windows.Forms.Button()
        Me.c_seca_agg = New System.Windows.Forms.Button()
        Me.c_seca_eli = New System.Windows.Forms.Button()
        Me.c_seca = New MideVan.CtrGriStringhe()
        Me.c_tablat_bar = New System.Windows.Forms.TabPage()
        Me.c_pancol_bar = New MideVan.CtrPanColonna()
        Me.c_ten0_bar = New MideVan.CtrPanTendina()
        Me.c_pan0_bar = New System.Windows.Forms.Panel()
        Me.c_bar_att = New System.Windows.Forms.CheckBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.c_bar_colms = New System.Windows.Forms.Panel()
        Me.c_bar_colrs = New System.Windows.Forms.Panel()
        Me.c_bar_colm = New System.Windows.Forms.Panel()
        Me.c_bar_colr = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.c_bar_ib = New MideVan.CtrNumero()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.c_bar_veri = New System.Windows.Forms.ComboBox()
        Me.c_bar_cs1 = New MideVan.CtrNumero()
        Me.c_bar_pzs = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.c_bar_cs0 = New MideVan.CtrNumero()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.c_bar_cem = New MideVan.CtrNumero()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.c_bar_lm = New MideVan.CtrNumero()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.c_bar_mel = New MideVan.CtrNumero()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.c_bar_sel = New MideVan.CtrNumero()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.c_bar_desc = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.c_bar = New System.Windows.Forms.ComboBox()
        Me.c_bar_svu = New System.Windows.Forms.Button()
        Me.c_bar_agg = New System.Windows.Forms.Button()
        Me.c_bar_eli = New System.Windows.Forms.Button()
        Me.c_ten1_bar = New MideVan.CtrPanTendina()
        Me.c_pan1_bar = New System.Windows.Forms.Panel()
        Me.c_bar_pt = New MideVan.CtrGriStringhe()
        Me.c_bar_pti = New System.Windows.Forms.Button()
        Me.c_bar_ptm = New System.Windows.Forms.Button()
        Me.c_ten1_mod = New MideVan.CtrPanTendina()
        Me.c_pan1_mod = New System.Windows.Forms.Panel()
        Me.c_bar_moi = New System.Windows.Forms.Button()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.c_bar_moc = New System.Windows.Forms.Button()
        Me.c_bar_dir = New System.Windows.Forms.ComboBox()
        Me.c_bar_mod = New MideVan.CtrGriStringhe()
        Me.c_tablat_ril = New System.Windows.Forms.TabPage()
        Me.c_pancol_ril = New MideVan.CtrPanColonna()
        Me.c_ten0_ril = New MideVan.CtrPanTendina()
        Me.c_pan0_ril = New System.Windows.Forms.Panel()
        Me.c_rpa_tab = New System.Windows.Forms.TabControl()
        Me.c_rpa_tab0 = New System.Windows.Forms.TabPage()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.c_rpa_rda = New MideVan.CtrNumero()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.c_rpa_rspi = New System.Windows.Forms.Button()
        Me.c_rpa_rht = New MideVan.CtrNumero()
        Me.c_rpa_rast = New System.Windows.Forms.Button()
        Me.c_rpa_rver = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.c_rpa_rtt0 = New System.Windows.Forms.ComboBox()
        Me.c_rpa_rtts = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.c_rpa_rtt1 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.c_rpa_ri1 = New MideVan.CtrNumero()
        Me.c_rpa_rls = New MideVan.CtrNumero()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.c_rpa_ri0 = New MideVan.CtrNumero()
        Me.c_rpa_tab1 = New System.Windows.Forms.TabPage()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.c_rpa_fda = New MideVan.CtrNumero()
        Me.c_rpa_fspi = New System.Windows.Forms.Button()
        Me.c_rpa_fast = New System.Windows.Forms.Button()
        Me.c_rpa_fver = New System.Windows.Forms.Button()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.c_rpa_fht = New MideVan.CtrNumero()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.c_rpa_ftt0 = New System.Windows.Forms.ComboBox()
        Me.c_rpa_fttb = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.c_rpa_ftt1 = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.c_rpa_fi1 = New MideVan.CtrNumero()
        Me.c_rpa_flb = New MideVan.CtrNumero()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.c_rpa_fi0 = New MideVan.CtrNumero()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.c_rpa_desc = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.c_rpa = New System.Windows.Forms.ComboBox()
        Me.c_rpa_svu = New System.Windows.Forms.Button()
        Me.c_rpa_agg = New System.Windows.Forms.Button()
        Me.c_rpa_eli = New System.Windows.Forms.Button()
        Me.c_ten1_ril = New MideVan.CtrPanTendina()
        Me.c_pan1_ril = New System.Windows.Forms.Panel()
        Me.c_rpa_pt = New MideVan.CtrGriStringhe()
        Me.c_rpa_pti = New System.Windows.Forms.Button()
        Me.c_rpa_ptm = New System.Windows.Forms.Button()
        Me.c_tablat_ana = New System.Windows.Forms.TabPage()
        Me.c_pancol_ana = New MideVan.CtrPanColonna()
        Me.c_ten0_ana = New MideVan.CtrPanTendina()
        Me.c_pan0_ana = New System.Windows.Forms.Panel()
        Me.c_an_calc_are = New System.Windows.Forms.CheckBox()
        Me.c_an_calc_sez = New System.Windows.Forms.CheckBox()
        Me.c_an_calc_bar = New System.Windows.Forms.CheckBox()
        Me.c_an_st_play = New System.Windows.Forms.Button()
        Me.c_an_st_pause = New System.Windows.Forms.Button()
        Me.c_an_st_turtle = New System.Windows.Forms.Button()
        Me.c_an_st_ffo = New System.Windows.Forms.Button()
        Me.c_an_st_snail = New System.Windows.Forms.Button()
        Me.c_an_st_rew = New System.Windows.Forms.Button()
        Me.c_an_cam_stop = New System.Windows.Forms.Button()
        Me.c_an_cam_play = New System.Windows.Forms.Button()
        Me.c_an_st = New MideVan.CtrNumero()
        Me.c_an_mas_stop = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.c_an_mas_play = New System.Windows.Forms.Button()
        Me.c_an_calc = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.c_ten1_ana = New MideVan.CtrPanTendina()
        Me.c_pan1_ana = New System.Windows.Forms.Panel()
        Me.c_oc2_cas_sem = New System.Windows.Forms.NumericUpDown()
        Me.c_oc2_cas_fis = New System.Windows.Forms.CheckBox()
        Me.c_oc_scartoNul = New System.Windows.Forms.RadioButton()
        Me.c_oc_scartoFis = New System.Windows.Forms.RadioButton()
        Me.c_oc_scartoAle = New System.Windows.Forms.RadioButton()
        Me.c_ten2_ana = New MideVan.CtrPanTendina()
        Me.c_pan2_ana = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.c_oc_scivXvel = New MideVan.CtrNumero()
        Me.c_oc_scivXdis = New MideVan.CtrNumero()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.c_oc_scivXtem = New MideVan.CtrNumero()
        Me.c_ten5_par = New MideVan.CtrPanTendina()
        Me.c_pan5_par = New System.Windows.Forms.Panel()
        Me.c_oc_rnm = New System.Windows.Forms.CheckBox()
        Me.c_oc_rnv = New System.Windows.Forms.CheckBox()
        Me.c_oc_rnm_k = New MideVan.CtrNumero()
        Me.c_oc_rnv_k = New MideVan.CtrNumero()
        Me.c_ten3_ana = New MideVan.CtrPanTendina()
        Me.c_pan3_ana = New System.Windows.Forms.Panel()
        Me.c_oc_stopXentrambi = New System.Windows.Forms.RadioButton()
        Me.c_oc_stopXvel = New System.Windows.Forms.RadioButton()
        Me.c_oc_stopXvel_val = New MideVan.CtrNumero()
        Me.c_oc_stopXen_val = New MideVan.CtrNumero()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.c_oc_stopXen = New System.Windows.Forms.RadioButton()
        Me.c_ten4_ana = New MideVan.CtrPanTendina()
        Me.c_pan4_ana = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.c_bar_De_sdv = New MideVan.CtrNumero()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.c_bar_De = New MideVan.CtrNumero()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.c_bar_Rt_sdv = New MideVan.CtrNumero()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.c_bar_Rn_sdv = New MideVan.CtrNumero()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.c_bar_Rt = New MideVan.CtrNumero()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.c_bar_Rn = New MideVan.CtrNumero()
        Me.c_bar_tipo_2 = New System.Windows.Forms.RadioButton()
        Me.c_bar_tipo_1 = New System.Windows.Forms.RadioButton()
        Me.c_bar_tipo_0 = New System.Windows.Forms.RadioButton()
        Me.c_tablat_dis = New System.Windows.Forms.TabPage()
        Me.c_pancol_dis = New MideVan.CtrPanColonna()
        Me.c_ten0_dis = New MideVan.CtrPanTendina()
        Me.c_pan0_dis = New System.Windows.Forms.Panel()
        Me.c_odis_pos_sal = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.c_odis_pos_car = New System.Windows.Forms.Button()
        Me.c_odis_pos_dw = New MideVan.CtrNumero()
        Me.c_odis_pos_dv = New MideVan.CtrNumero()
        Me.c_odis_pos_du = New MideVan.CtrNumero()
        Me.c_odis_pos_ow = New MideVan.CtrNumero()
        Me.c_odis_pos_ov = New MideVan.CtrNumero()
        Me.c_odis_pos_ou = New MideVan.CtrNumero()
        Me.c_odis_pos_pz = New MideVan.CtrNumero()
        Me.c_odis_pos_py = New MideVan.CtrNumero()
        Me.c_odis_pos_px = New MideVan.CtrNumero()
        Me.c_odis_neb_att = New System.Windows.Forms.CheckBox()
        Me.c_odis_luc_uni = New System.Windows.Forms.Button()
        Me.c_odis_luc_res = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.c_odis_luc_amb = New System.Windows.Forms.TrackBar()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.c_odis_luc_ver = New System.Windows.Forms.TrackBar()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.c_odis_luc_lat = New System.Windows.Forms.TrackBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c_odis_luc_fro = New System.Windows.Forms.TrackBar()
        Me.c_ten1_dis = New MideVan.CtrPanTendina()
        Me.c_pan1_dis = New System.Windows.Forms.Panel()
        Me.c_odis_disgates = New System.Windows.Forms.CheckBox()
        Me.c_odis_versbor = New System.Windows.Forms.CheckBox()
        Me.c_odis_versfum = New System.Windows.Forms.CheckBox()
        Me.c_odis_riltrasp = New System.Windows.Forms.CheckBox()
        Me.c_odis_rilevati = New System.Windows.Forms.CheckBox()
        Me.c_odis_iiptes = New System.Windows.Forms.CheckBox()
        Me.c_odis_iip = New System.Windows.Forms.CheckBox()
        Me.c_odis_sezgra = New System.Windows.Forms.ComboBox()
        Me.c_odis_bargra = New System.Windows.Forms.ComboBox()
        Me.c_odis_seztes = New System.Windows.Forms.CheckBox()
        Me.c_odis_bartes = New System.Windows.Forms.CheckBox()
        Me.c_odis_seztrasp = New System.Windows.Forms.CheckBox()
        Me.c_odis_sezioni = New System.Windows.Forms.CheckBox()
        Me.c_odis_boe = New System.Windows.Forms.CheckBox()
        Me.c_odis_traiett_tes = New System.Windows.Forms.CheckBox()
        Me.c_odis_bartrasp = New System.Windows.Forms.CheckBox()
        Me.c_odis_barriere = New System.Windows.Forms.CheckBox()
        Me.c_odis_velini = New System.Windows.Forms.CheckBox()
        Me.c_odis_vertrasp = New System.Windows.Forms.CheckBox()
        Me.c_odis_assGlo = New System.Windows.Forms.CheckBox()
        Me.c_odis_estFron = New System.Windows.Forms.CheckBox()
        Me.c_odis_disgaggio = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.c_odis_traiett = New System.Windows.Forms.CheckBox()
        Me.c_odis_vertipo = New System.Windows.Forms.ComboBox()
        Me.c_odis_quoFron = New System.Windows.Forms.CheckBox()
        Me.c_ten2_dis = New MideVan.CtrPanTendina()
        Me.c_pan2_dis = New System.Windows.Forms.Panel()
        Me.c_od_dtra_tmot = New System.Windows.Forms.RadioButton()
        Me.c_od_dtra_maxtot = New System.Windows.Forms.CheckBox()
        Me.c_od_dtra_dori = New System.Windows.Forms.RadioButton()
        Me.c_od_dtra_vel = New System.Windows.Forms.RadioButton()
        Me.c_od_dtra_ene = New System.Windows.Forms.RadioButton()
        Me.c_od_dtra_null = New System.Windows.Forms.RadioButton()
        Me.c_ten3_dis = New MideVan.CtrPanTendina()
        Me.c_pan3_dis = New System.Windows.Forms.Panel()
        Me.c_od_dpro = New System.Windows.Forms.ComboBox()
        Me.c_od_dpro_hpr = New System.Windows.Forms.RadioButton()
        Me.c_od_dpro_conele = New System.Windows.Forms.CheckBox()
        Me.c_od_dpro_nfer = New System.Windows.Forms.RadioButton()
        Me.c_od_dpro_nimp = New System.Windows.Forms.RadioButton()
        Me.c_od_dpro_vel = New System.Windows.Forms.RadioButton()
        Me.c_od_dpro_ene = New System.Windows.Forms.RadioButton()
        Me.c_ten4_dis = New MideVan.CtrPanTendina()
        Me.c_pan4_dis = New System.Windows.Forms.Panel()
        Me.c_boe_pti = New System.Windows.Forms.Button()
        Me.c_boe_svu = New System.Windows.Forms.Button()
        Me.c_boe_agg = New System.Windows.Forms.Button()
        Me.c_boe_eli = New System.Windows.Forms.Button()
        Me.c_boe = New MideVan.CtrGriStringhe()
        Me.c_tablat_sel = New System.Windows.Forms.TabPage()
        Me.c_pancol_sel = New MideVan.CtrPanColonna()
        Me.c_ten0_sel = New MideVan.CtrPanTendina()
        Me.c_pan0_sel = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.c_p2d_esp_dxf = New System.Windows.Forms.Button()
        Me.c_p2d_esp_georocce = New System.Windows.Forms.Button()
        Me.c_p2d_dis = New System.Windows.Forms.CheckBox()
        Me.c_p2d_p1 = New System.Windows.Forms.Button()
        Me.c_p2d_p0 = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.c_p2d_x1 = New MideVan.CtrNumero()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.c_p2d_y1 = New MideVan.CtrNumero()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.c_p2d_x0 = New MideVan.CtrNumero()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.c_p2d_y0 = New MideVan.CtrNumero()
        Me.c_ten1_sel = New MideVan.CtrPanTendina()
        Me.c_pan1_sel = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.c_s2d_esp_dxf = New System.Windows.Forms.Button()
        Me.c_s2d_esp_georocce = New System.Windows.Forms.Button()
        Me.c_s2d_ptm = New System.Windows.Forms.Button()
        Me.c_s2d_pti = New System.Windows.Forms.Button()
        Me.c_s2d_svu = New System.Windows.Forms.Button()
        Me.c_s2d_agg = New System.Windows.Forms.Button()
        Me.c_s2d_eli = New System.Windows.Forms.Button()
        Me.c_s2d = New MideVan.CtrGriStringhe()
        Me.c_s2d_dis = New System.Windows.Forms.CheckBox()
        Me.c_ten2_sel = New MideVan.CtrPanTendina()
        Me.c_pan2_sel = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.c_c2d_assver = New System.Windows.Forms.Button()
        Me.c_c2d_elitri = New System.Windows.Forms.Button()
        Me.c_c2d_traver = New System.Windows.Forms.Button()
        Me.c_c2d_assterps = New System.Windows.Forms.Button()
        Me.c_c2d_ptm = New System.Windows.Forms.Button()
        Me.c_c2d_pti = New System.Windows.Forms.Button()
        Me.c_c2d_svu = New System.Windows.Forms.Button()
        Me.c_c2d_agg = New System.Windows.Forms.Button()
        Me.c_c2d_eli = New System.Windows.Forms.Button()
        Me.c_c2d = New MideVan.CtrGriStringhe()
        Me.c_c2d_dis = New System.Windows.Forms.CheckBox()
        Me.c_iml_tablat = New System.Windows.Forms.ImageList(Me.components)
        Me.c_menu = New System.Windows.Forms.MenuStrip()
        Me.m_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_file_nuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_file_apri = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_file_salva = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_file_salvacn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_file_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_dati = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_dati_impasc = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_dati_impstlasc = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_dati_impstlbin = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_dati_impxyz = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_dati_assterpq = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_dati_assterps = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_dati_modtri = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_dati_eliverzmin = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_dati_scaver = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_dati_fsbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_dati_fsrpa = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calc = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calc_calcola = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_calc_anatra = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calc_anabar = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calc_anasez = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calc_anamap = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calc_anaril = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calc_anapro = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_calc_espshp = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calc_crearel = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru_opz = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru_opzrel = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru_opzcal = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru_opzdirx = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_info = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_info_manu = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_info_tuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_info_ifas = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_info_cont = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_tool = New System.Windows.Forms.ToolStrip()
        Me.c_tool_nuovo = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_apri = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_salva = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_stampa = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_taglia = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_copia = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_incolla = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_vista_3d = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_vista_sopra = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_vista_fronte = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_vista_lato = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_cad_trasla = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_cad_ruotamodello = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_cad_ruotavista = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_calcola = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_info = New System.Windows.Forms.ToolStripButton()
        Me.c_aprifile = New System.Windows.Forms.OpenFileDialog()
        Me.c_salvafile = New System.Windows.Forms.SaveFileDialog()
        Me.c_msg_box = New MideVan.AppMsgMessageBox(Me.components)
        Me.c_tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.c_dlgcol = New MideVan.AppDlgColore(Me.components)
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.c_status.SuspendLayout()
        CType(Me.c_splcon0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_splcon0.Panel1.SuspendLayout()
        Me.c_splcon0.Panel2.SuspendLayout()
        Me.c_splcon0.SuspendLayout()
        Me.c_cmcad.SuspendLayout()
        Me.c_tablat.SuspendLayout()
        Me.c_tablat_dat.SuspendLayout()
        Me.c_pancol_dat.SuspendLayout()
        Me.c_ten0_dat.SuspendLayout()
        Me.c_pan0_dat.SuspendLayout()
        Me.c_ten1_dat.SuspendLayout()
        Me.c_pan1_dat.SuspendLayout()
        Me.c_ten2_dat.SuspendLayout()
        Me.c_pan2_dat.SuspendLayout()
        Me.c_tablat_sez.SuspendLayout()
        Me.c_pancol_sez.SuspendLayout()
        Me.c_ten0_sez.SuspendLayout()
        Me.c_pan5_ana.SuspendLayout()
        Me.c_tablat_bar.SuspendLayout()
        Me.c_pancol_bar.SuspendLayout()
        Me.c_ten0_bar.SuspendLayout()
        Me.c_pan0_bar.SuspendLayout()
        CType(Me.c_bar_pzs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_ten1_bar.SuspendLayout()
        Me.c_pan1_bar.SuspendLayout()
        Me.c_ten1_mod.SuspendLayout()
        Me.c_pan1_mod.SuspendLayout()
        Me.c_tablat_ril.SuspendLayout()
        Me.c_pancol_ril.SuspendLayout()
        Me.c_ten0_ril.SuspendLayout()
        Me.c_pan0_ril.SuspendLayout()
        Me.c_rpa_tab.SuspendLayout()
        Me.c_rpa_tab0.SuspendLayout()
        Me.c_rpa_tab1.SuspendLayout()
        Me.c_ten1_ril.SuspendLayout()
        Me.c_pan1_ril.SuspendLayout()
        Me.c_tablat_ana.SuspendLayout()
        Me.c_pancol_ana.SuspendLayout()
        Me.c_ten0_ana.SuspendLayout()
        Me.c_pan0_ana.SuspendLayout()
        Me.c_ten1_ana.SuspendLayout()
        Me.c_pan1_ana.SuspendLayout()
        CType(Me.c_oc2_cas_sem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_ten2_ana.SuspendLayout()
        Me.c_pan2_ana.SuspendLayout()
        Me.c_ten5_par.SuspendLayout()
        Me.c_pan5_par.SuspendLayout()
        Me.c_ten3_ana.SuspendLayout()
        Me.c_pan3_ana.SuspendLayout()
        Me.c_ten4_ana.SuspendLayout()
        Me.c_pan4_ana.SuspendLayout()
        Me.c_tablat_dis.SuspendLayout()
        Me.c_pancol_dis.SuspendLayout()
        Me.c_ten0_dis.SuspendLayout()
        Me.c_pan0_dis.SuspendLayout()
        CType(Me.c_odis_luc_amb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_odis_luc_ver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_odis_luc_lat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_odis_luc_fro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_ten1_dis.SuspendLayout()
        Me.c_pan1_dis.SuspendLayout()
        Me.c_ten2_dis.SuspendLayout()
        Me.c_pan2_dis.SuspendLayout()
        Me.c_ten3_dis.SuspendLayout()
        Me.c_pan3_dis.SuspendLayout()
        Me.c_ten4_dis.SuspendLayout()
        Me.c_pan4_dis.SuspendLayout()
        Me.c_tablat_sel.SuspendLayout()
        Me.c_pancol_sel.SuspendLayout()
        Me.c_ten0_sel.SuspendLayout()
        Me.c_pan0_sel.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.c_ten1_sel.SuspendLayout()
        Me.c_pan1_sel.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.c_ten2_sel.SuspendLayout()
        Me.c_pan2_sel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.c_menu.SuspendLayout()
        Me.c_tool.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.c_status)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.c_splcon0)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1142, 1090)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1142, 1161)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.c_menu)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.c_tool)
        '
        'c_status
        '
        Me.c_status.Dock = System.Windows.Forms.DockStyle.None
        Me.c_status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_status_txt, Me.c_status_cmdtitolo, Me.c_status_cmdtesto, Me.c_status_xy, Me.c_status_lab1, Me.c_status_lin})
        Me.c_status.Location = New System.Drawing.Point(0, 0)
        Me.c_status.Name = "c_status"
        Me.c_status.Size = New System.Drawing.Size(1142, 22)
        Me.c_status.TabIndex = 1
        '
        'c_status_txt
        '
        Me.c_status_txt.Name = "c_status_txt"
        Me.c_status_txt.Size = New System.Drawing.Size(0, 17)
        '
        'c_status_cmdtitolo
        '
        Me.c_status_cmdtitolo.Name = "c_status_cmdtitolo"
        Me.c_status_cmdtitolo.Size = New System.Drawing.Size(0, 17)
        '
        'c_status_cmdtesto
        '
        Me.c_status_cmdtesto.Name = "c_status_cmdtesto"
        Me.c_status_cmdtesto.Size = New System.Drawing.Size(0, 17)
        '
        'c_status_xy
        '
        Me.c_status_xy.Name = "c_status_xy"
        Me.c_status_xy.Size = New System.Drawing.Size(0, 17)
        '
        'c_status_lab1
        '
        Me.c_status_lab1.Name = "c_status_lab1"
        Me.c_status_lab1.Size = New System.Drawing.Size(1095, 17)
        Me.c_status_lab1.Spring = True
        '
        'c_status_lin
        '
        Me.c_status_lin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_status_lin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_status_lin_it, Me.c_status_lin_en})
        Me.c_status_lin.Image = CType(resources.GetObject("c_status_lin.Image"), System.Drawing.Image)
        Me.c_status_lin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_status_lin.Name = "c_status_lin"
        Me.c_status_lin.Size = New System.Drawing.Size(32, 20)
        Me.c_status_lin.Text = "ToolStripSplitButton1"
        '
        'c_status_lin_it
        '
        Me.c_status_lin_it.Image = CType(resources.GetObject("c_status_lin_it.Image"), System.Drawing.Image)
        Me.c_status_lin_it.Name = "c_status_lin_it"
        Me.c_status_lin_it.Size = New System.Drawing.Size(89, 22)
        Me.c_status_lin_it.Text = "IT"
        '
        'c_status_lin_en
        '
        Me.c_status_lin_en.Image = CType(resources.GetObject("c_status_lin_en.Image"), System.Drawing.Image)
        Me.c_status_lin_en.Name = "c_status_lin_en"
        Me.c_status_lin_en.Size = New System.Drawing.Size(89, 22)
        Me.c_status_lin_en.Text = "EN"
        '
        'c_splcon0
        '
        Me.c_splcon0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_splcon0.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.c_splcon0.Location = New System.Drawing.Point(0, 0)
        Me.c_splcon0.Name = "c_splcon0"
        '
        'c_splcon0.Panel1
        '
        Me.c_splcon0.Panel1.Controls.Add(Me.c_dirx_3d)
        '
        'c_splcon0.Panel2
        '
        Me.c_splcon0.Panel2.Controls.Add(Me.c_tablat)
        Me.c_splcon0.Size = New System.Drawing.Size(1142, 1090)
        Me.c_splcon0.SplitterDistance = 786
        Me.c_splcon0.TabIndex = 0
        '
        'c_dirx_3d
        '
        Me.c_dirx_3d.ContextMenuStrip = Me.c_cmcad
        Me.c_dirx_3d.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_dirx_3d.Location = New System.Drawing.Point(0, 0)
        Me.c_dirx_3d.MinimumSize = New System.Drawing.Size(4, 4)
        Me.c_dirx_3d.Name = "c_dirx_3d"
        Me.c_dirx_3d.Size = New System.Drawing.Size(786, 1090)
        Me.c_dirx_3d.TabIndex = 3
        '
        'c_cmcad
        '
        Me.c_cmcad.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_cmcad_ott, Me.c_cmcad_rid, Me.ToolStripSeparator18, Me.c_cmcad_espjpg, Me.c_cmcad_appjpg})
        Me.c_cmcad.Name = "m_cm"
        Me.c_cmcad.Size = New System.Drawing.Size(128, 98)
        '
        'c_cmcad_ott
        '
        Me.c_cmcad_ott.Image = CType(resources.GetObject("c_cmcad_ott.Image"), System.Drawing.Image)
        Me.c_cmcad_ott.Name = "c_cmcad_ott"
        Me.c_cmcad_ott.Size = New System.Drawing.Size(127, 22)
        Me.c_cmcad_ott.Text = "Ottimizza"
        '
        'c_cmcad_rid
        '
        Me.c_cmcad_rid.Image = CType(resources.GetObject("c_cmcad_rid.Image"), System.Drawing.Image)
        Me.c_cmcad_rid.Name = "c_cmcad_rid"
        Me.c_cmcad_rid.Size = New System.Drawing.Size(127, 22)
        Me.c_cmcad_rid.Text = "Ridisegna"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(124, 6)
        '
        'c_cmcad_espjpg
        '
        Me.c_cmcad_espjpg.Image = CType(resources.GetObject("c_cmcad_espjpg.Image"), System.Drawing.Image)
        Me.c_cmcad_espjpg.Name = "c_cmcad_espjpg"
        Me.c_cmcad_espjpg.Size = New System.Drawing.Size(127, 22)
        Me.c_cmcad_espjpg.Text = "Salva JPG"
        '
        'c_cmcad_appjpg
        '
        Me.c_cmcad_appjpg.Image = CType(resources.GetObject("c_cmcad_appjpg.Image"), System.Drawing.Image)
        Me.c_cmcad_appjpg.Name = "c_cmcad_appjpg"
        Me.c_cmcad_appjpg.Size = New System.Drawing.Size(127, 22)
        Me.c_cmcad_appjpg.Text = "Copia JPG"
        '
        'c_tablat
        '
        Me.c_tablat.Controls.Add(Me.c_tablat_dat)
        Me.c_tablat.Controls.Add(Me.c_tablat_sez)
        Me.c_tablat.Controls.Add(Me.c_tablat_bar)
        Me.c_tablat.Controls.Add(Me.c_tablat_ril)
        Me.c_tablat.Controls.Add(Me.c_tablat_ana)
        Me.c_tablat.Controls.Add(Me.c_tablat_dis)
        Me.c_tablat.Controls.Add(Me.c_tablat_sel)
        Me.c_tablat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tablat.ImageList = Me.c_iml_tablat
        Me.c_tablat.Location = New System.Drawing.Point(0, 0)
        Me.c_tablat.Multiline = True
        Me.c_tablat.Name = "c_tablat"
        Me.c_tablat.SelectedIndex = 0
        Me.c_tablat.Size = New System.Drawing.Size(352, 1090)
        Me.c_tablat.TabIndex = 0
        '
        'c_tablat_dat
        '
        Me.c_tablat_dat.AutoScroll = True
        Me.c_tablat_dat.Controls.Add(Me.c_pancol_dat)
        Me.c_tablat_dat.ImageKey = "ShowRulerHS.png"
        Me.c_tablat_dat.Location = New System.Drawing.Point(4, 42)
        Me.c_tablat_dat.Name = "c_tablat_dat"
        Me.c_tablat_dat.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tablat_dat.Size = New System.Drawing.Size(344, 1044)
        Me.c_tablat_dat.TabIndex = 2
        Me.c_tablat_dat.Text = "Dati"
        Me.c_tablat_dat.UseVisualStyleBackColor = True
        '
        'c_pancol_dat
        '
        Me.c_pancol_dat.AutoSize = True
        Me.c_pancol_dat.Controls.Add(Me.c_ten0_dat)
        Me.c_pancol_dat.Controls.Add(Me.c_ten1_dat)
        Me.c_pancol_dat.Controls.Add(Me.c_ten2_dat)
        Me.c_pancol_dat.Location = New System.Drawing.Point(6, 6)
        Me.c_pancol_dat.Name = "c_pancol_dat"
        Me.c_pancol_dat.Size = New System.Drawing.Size(338, 738)
        Me.c_pancol_dat.TabIndex = 2
        '
        'c_ten0_dat
        '
        Me.c_ten0_dat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ten0_dat.Controls.Add(Me.c_pan0_dat)
        Me.c_ten0_dat.Location = New System.Drawing.Point(3, 3)
        Me.c_ten0_dat.Name = "c_ten0_dat"
        Me.c_ten0_dat.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten0_dat.PanAttivaPassoAltezza = True
        Me.c_ten0_dat.PanColoreSfondoTitolo0 = System.Drawing.Color.PapayaWhip
        Me.c_ten0_dat.PanColoreSfondoTitolo1 = System.Drawing.Color.White
        Me.c_ten0_dat.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten0_dat.PanImmagine = CType(resources.GetObject("c_ten0_dat.PanImmagine"), System.Drawing.Image)
        Me.c_ten0_dat.PanTitolo = "Tipi di terreno"
        Me.c_ten0_dat.Size = New System.Drawing.Size(332, 200)
        Me.c_ten0_dat.TabIndex = 5
        '
        'c_pan0_dat
        '
        Me.c_pan0_dat.Controls.Add(Me.c_tter_asspq)
        Me.c_pan0_dat.Controls.Add(Me.c_tter_svu)
        Me.c_pan0_dat.Controls.Add(Me.c_tter_agg)
        Me.c_pan0_dat.Controls.Add(Me.c_tter_eli)
        Me.c_pan0_dat.Controls.Add(Me.c_tter)
        Me.c_pan0_dat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan0_dat.Location = New System.Drawing.Point(0, 20)
        Me.c_pan0_dat.Name = "c_pan0_dat"
        Me.c_pan0_dat.Size = New System.Drawing.Size(332, 180)
        Me.c_pan0_dat.TabIndex = 0
        '
        'c_tter_asspq
        '
        Me.c_tter_asspq.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tter_asspq.Image = CType(resources.GetObject("c_tter_asspq.Image"), System.Drawing.Image)
        Me.c_tter_asspq.Location = New System.Drawing.Point(304, 153)
        Me.c_tter_asspq.Name = "c_tter_asspq"
        Me.c_tter_asspq.Size = New System.Drawing.Size(25, 25)
        Me.c_tter_asspq.TabIndex = 94
        Me.c_tip.SetToolTip(Me.c_tter_asspq, "Assegna tipo di terreno per quota Z inferiore e superiore")
        Me.c_tter_asspq.UseVisualStyleBackColor = True
        '
        'c_tter_svu
        '
        Me.c_tter_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_tter_svu.Image = CType(resources.GetObject("c_tter_svu.Image"), System.Drawing.Image)
        Me.c_tter_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_tter_svu.Location = New System.Drawing.Point(165, 154)
        Me.c_tter_svu.Name = "c_tter_svu"
        Me.c_tter_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_tter_svu.TabIndex = 90
        Me.c_tter_svu.Text = "    Svuota"
        Me.c_tip.SetToolTip(Me.c_tter_svu, "Elimina tutti i tipi di terreno")
        Me.c_tter_svu.UseVisualStyleBackColor = True
        '
        'c_tter_agg
        '
        Me.c_tter_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_tter_agg.Image = CType(resources.GetObject("c_tter_agg.Image"), System.Drawing.Image)
        Me.c_tter_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_tter_agg.Location = New System.Drawing.Point(3, 154)
        Me.c_tter_agg.Name = "c_tter_agg"
        Me.c_tter_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_tter_agg.TabIndex = 88
        Me.c_tter_agg.Text = "    Aggiungi"
        Me.c_tip.SetToolTip(Me.c_tter_agg, "Aggiunge un nuovo tipo di terreno")
        Me.c_tter_agg.UseVisualStyleBackColor = True
        '
        'c_tter_eli
        '
        Me.c_tter_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_tter_eli.Image = CType(resources.GetObject("c_tter_eli.Image"), System.Drawing.Image)
        Me.c_tter_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_tter_eli.Location = New System.Drawing.Point(84, 154)
        Me.c_tter_eli.Name = "c_tter_eli"
        Me.c_tter_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_tter_eli.TabIndex = 89
        Me.c_tter_eli.Text = "    Elimina"
        Me.c_tip.SetToolTip(Me.c_tter_eli, "Elimina il tipo di terreno selezionato")
        Me.c_tter_eli.UseVisualStyleBackColor = True
        '
        'c_tter
        '
        Me.c_tter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tter.AutoScroll = True
        Me.c_tter.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_tter.BackColor = System.Drawing.SystemColors.Window
        Me.c_tter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_tter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_tter.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Unica
        Me.c_tter.GriTitoloColLar = 20
        Me.c_tter.Location = New System.Drawing.Point(3, 3)
        Me.c_tter.Name = "c_tter"
        Me.c_tter.Size = New System.Drawing.Size(326, 145)
        Me.c_tter.TabIndex = 87
        '
        'c_ten1_dat
        '
        Me.c_ten1_dat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ten1_dat.Controls.Add(Me.c_pan1_dat)
        Me.c_ten1_dat.Location = New System.Drawing.Point(3, 209)
        Me.c_ten1_dat.Name = "c_ten1_dat"
        Me.c_ten1_dat.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten1_dat.PanAttivaPassoAltezza = True
        Me.c_ten1_dat.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten1_dat.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten1_dat.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten1_dat.PanImmagine = CType(resources.GetObject("c_ten1_dat.PanImmagine"), System.Drawing.Image)
        Me.c_ten1_dat.PanTitolo = "Vertici profilo"
        Me.c_ten1_dat.Size = New System.Drawing.Size(332, 200)
        Me.c_ten1_dat.TabIndex = 6
        '
        'c_pan1_dat
        '
        Me.c_pan1_dat.Controls.Add(Me.c_vver_impasc)
        Me.c_pan1_dat.Controls.Add(Me.c_vver_impstlasc)
        Me.c_pan1_dat.Controls.Add(Me.c_vver_svu)
        Me.c_pan1_dat.Controls.Add(Me.c_vver_agg)
        Me.c_pan1_dat.Controls.Add(Me.c_vver_eli)
        Me.c_pan1_dat.Controls.Add(Me.c_vver)
        Me.c_pan1_dat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan1_dat.Location = New System.Drawing.Point(0, 20)
        Me.c_pan1_dat.Name = "c_pan1_dat"
        Me.c_pan1_dat.Size = New System.Drawing.Size(332, 180)
        Me.c_pan1_dat.TabIndex = 0
        '
        'c_vver_impasc
        '
        Me.c_vver_impasc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_vver_impasc.Image = CType(resources.GetObject("c_vver_impasc.Image"), System.Drawing.Image)
        Me.c_vver_impasc.Location = New System.Drawing.Point(273, 152)
        Me.c_vver_impasc.Name = "c_vver_impasc"
        Me.c_vver_impasc.Size = New System.Drawing.Size(25, 25)
        Me.c_vver_impasc.TabIndex = 96
        Me.c_tip.SetToolTip(Me.c_vver_impasc, "Importa le coordinate dei vertici e le altezze" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "da file DEM/DTM in formato ASC")
        Me.c_vver_impasc.UseVisualStyleBackColor = True
        '
        'c_vver_impstlasc
        '
        Me.c_vver_impstlasc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_vver_impstlasc.Image = CType(resources.GetObject("c_vver_impstlasc.Image"), System.Drawing.Image)
        Me.c_vver_impstlasc.Location = New System.Drawing.Point(304, 152)
        Me.c_vver_impstlasc.Name = "c_vver_impstlasc"
        Me.c_vver_impstlasc.Size = New System.Drawing.Size(25, 25)
        Me.c_vver_impstlasc.TabIndex = 95
        Me.c_tip.SetToolTip(Me.c_vver_impstlasc, "Importa i vertici da formato STL (ASCII)")
        Me.c_vver_impstlasc.UseVisualStyleBackColor = True
        '
        'c_vver_svu
        '
        Me.c_vver_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_vver_svu.Enabled = False
        Me.c_vver_svu.Image = CType(resources.GetObject("c_vver_svu.Image"), System.Drawing.Image)
        Me.c_vver_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_vver_svu.Location = New System.Drawing.Point(165, 154)
        Me.c_vver_svu.Name = "c_vver_svu"
        Me.c_vver_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_vver_svu.TabIndex = 94
        Me.c_vver_svu.Text = "    Svuota"
        Me.c_vver_svu.UseVisualStyleBackColor = True
        '
        'c_vver_agg
        '
        Me.c_vver_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_vver_agg.Enabled = False
        Me.c_vver_agg.Image = CType(resources.GetObject("c_vver_agg.Image"), System.Drawing.Image)
        Me.c_vver_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_vver_agg.Location = New System.Drawing.Point(3, 154)
        Me.c_vver_agg.Name = "c_vver_agg"
        Me.c_vver_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_vver_agg.TabIndex = 92
        Me.c_vver_agg.Text = "    Aggiungi"
        Me.c_vver_agg.UseVisualStyleBackColor = True
        '
        'c_vver_eli
        '
        Me.c_vver_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_vver_eli.Enabled = False
        Me.c_vver_eli.Image = CType(resources.GetObject("c_vver_eli.Image"), System.Drawing.Image)
        Me.c_vver_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_vver_eli.Location = New System.Drawing.Point(84, 154)
        Me.c_vver_eli.Name = "c_vver_eli"
        Me.c_vver_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_vver_eli.TabIndex = 93
        Me.c_vver_eli.Text = "    Elimina"
        Me.c_vver_eli.UseVisualStyleBackColor = True
        '
        'c_vver
        '
        Me.c_vver.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_vver.AutoScroll = True
        Me.c_vver.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_vver.BackColor = System.Drawing.SystemColors.Window
        Me.c_vver.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_vver.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_vver.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_vver.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Unica
        Me.c_vver.GriTitoloColLar = 20
        Me.c_vver.Location = New System.Drawing.Point(3, 3)
        Me.c_vver.Name = "c_vver"
        Me.c_vver.Size = New System.Drawing.Size(326, 145)
        Me.c_vver.TabIndex = 91
        '
        'c_ten2_dat
        '
        Me.c_ten2_dat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
