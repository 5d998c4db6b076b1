Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        Me.test_c = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_filNuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_filApri = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_filSalva = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_filSalvConNome = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_filSalvDisegno = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_filRelazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_relExnovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_relEsist = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_filSalvatutto = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_copiaperCad2d = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportaDa3DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InterrompiComandoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_filFine = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OttimizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RidisegnaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrecedenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CarpenterieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sezioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_aggAsta = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_eliminaAsta = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_modificaAsta = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ferri = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_fer_insPerPunti = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_fer_insPerStrati = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_fer_insPolar = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_fer_elimina = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_fer_elimSovrapp = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_fer_modifDia = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_editaFer = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_editaFerriAstaCor = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_editaFerriTutti = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_copiaFer = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ferCopiaSel = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ferCopiaTutte = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ferReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_resetFerAstaCor = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_resetAstTutte = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_staffe = New System.Windows.Forms.ToolStripMenuItem()
        Me.StaffeTipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_aggVuota = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_duplica = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_duplCorrente = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_dupZoneCrit = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_assegna = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_assegnSelezione = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_assegnAstCorr = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_assegnAstTutte = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_elimina = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_elimCorrente = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_elimOrfan = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_elimDoppie = New System.Windows.Forms.ToolStripMenuItem()
        Me.PezziToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InserisciPerpuntiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_insPerPunti = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_insMoietta = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_insRettangolare = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_insVuoto = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sttPezzo_duplica = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sttPezzo_elimina = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sttPezzo_eliSelezione = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sttPezzo_eliCorrente = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sttPezzo_eliVuoti = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stt_pezzo_modifica = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_aggiustaCampi = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_campiStaffe = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stfReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_resetStfAstaCor = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_resetStfTutte = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_schemi = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_inserDefaults = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_inserSelezione = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calcolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calProgetto = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_CalPassoStaffe = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_CalVerifica = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinestreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SollecitazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_macro = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_ResetArmature = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_resetSollecitazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_CampocorrPilastro = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchedeInstabilitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoDisegnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaratteritipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_DisponiFerriEsplosi = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_gestFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_gestFonTesti = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_gestFonQuote = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sfondoN_B = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_info = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_infoSnellezzaLimite = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_infoRapportoInstabilita = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_infoDuttilita = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_puntInterr = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_infoSu = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_legRelCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_chiaveHard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ts_nuovo = New System.Windows.Forms.ToolStripButton()
        Me.ts_filApri = New System.Windows.Forms.ToolStripButton()
        Me.ts_filSalva = New System.Windows.Forms.ToolStripButton()
        Me.tl_salvatutto = New System.Windows.Forms.ToolStripButton()
        Me.ts_creaRelNuova = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ts_sezioni = New System.Windows.Forms.ToolStripButton()
        Me.ts_insFerPerPunti = New System.Windows.Forms.ToolStripButton()
        Me.ts_insFerPerStrati = New System.Windows.Forms.ToolStripButton()
        Me.ts_insFerPolari = New System.Windows.Forms.ToolStripButton()
        Me.ts_ferModificaDiametro = New System.Windows.Forms.ToolStripButton()
        Me.ts_ferElimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts_insPezMoietta = New System.Windows.Forms.ToolStripButton()
        Me.ts_insPezRettangolare = New System.Windows.Forms.ToolStripButton()
        Me.ts_EliminaPezziPerSewlezione = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts_progetto = New System.Windows.Forms.ToolStripButton()
        Me.ts_verifica = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts_CampocorrPilastro = New System.Windows.Forms.ToolStripButton()
        Me.ts_sfondoN_B = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.azione_c = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanRelaz_c = New System.Windows.Forms.Panel()
        Me.relMultEst_c = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.PanInstab_c = New System.Windows.Forms.Panel()
        Me.instCurNomin_c = New System.Windows.Forms.RadioButton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.instRigNomin_c = New System.Windows.Forms.RadioButton()
        Me.instLamLim_c = New System.Windows.Forms.RadioButton()
        Me.imperfGeom_c = New System.Windows.Forms.CheckBox()
        Me.momsecondOrd_c = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.PanStaffe_c = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.man_attivo_c = New System.Windows.Forms.CheckBox()
        Me.nrobrZstt_c = New System.Windows.Forms.TextBox()
        Me.nrobrYstt_c = New System.Windows.Forms.TextBox()
        Me.nrobrZ_c = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nrobrY_c = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dupPzz_c = New System.Windows.Forms.Button()
        Me.dupStT_c = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.modVer_c = New System.Windows.Forms.Button()
        Me.coorVer_c = New System.Windows.Forms.TextBox()
        Me.diaPzz_c = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.eliPzz_c = New System.Windows.Forms.Button()
        Me.aggPzz_c = New System.Windows.Forms.Button()
        Me.eliStT_c = New System.Windows.Forms.Button()
        Me.aggStT_c = New System.Windows.Forms.Button()
        Me.totPzz_c = New System.Windows.Forms.Label()
        Me.totstt_c = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.staffaPzz_c = New System.Windows.Forms.ComboBox()
        Me.nroVer_c = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.passoCampo_c = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.diacampo_c = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.astaCampo_c = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.staffatipo_c = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanSollec_c = New System.Windows.Forms.Panel()
        Me.DInorMax_c = New System.Windows.Forms.CheckBox()
        Me.DInorMin_c = New System.Windows.Forms.CheckBox()
        Me.DIscalaDifferenziata_c = New System.Windows.Forms.CheckBox()
        Me.DIpuntiSol_c = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.DIpunticontorno_c = New System.Windows.Forms.CheckBox()
        Me.DIcalc_c = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.unoDI_c = New System.Windows.Forms.Label()
        Me.diagInt_c = New System.Windows.Forms.CheckBox()
        Me.solMzd_c = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lamlimTesto_c = New System.Windows.Forms.Label()
        Me.percLimArm_c = New System.Windows.Forms.CheckBox()
        Me.lamLim_c = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.percarm_c = New System.Windows.Forms.CheckBox()
        Me.vedgerarchia_c = New System.Windows.Forms.CheckBox()
        Me.vrsd_c = New System.Windows.Forms.CheckBox()
        Me.multimi_c = New System.Windows.Forms.CheckBox()
        Me.vrcd_c = New System.Windows.Forms.CheckBox()
        Me.vrdcs_c = New System.Windows.Forms.CheckBox()
        Me.solVzd_c = New System.Windows.Forms.CheckBox()
        Me.solVyd_c = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.unoperarm_c = New System.Windows.Forms.Label()
        Me.unolambda_c = New System.Windows.Forms.Label()
        Me.unodefor_c = New System.Windows.Forms.Label()
        Me.unomzd_c = New System.Windows.Forms.Label()
        Me.unomyd_c = New System.Windows.Forms.Label()
        Me.unotd_c = New System.Windows.Forms.Label()
        Me.unovzd_c = New System.Windows.Forms.Label()
        Me.unovyd_c = New System.Windows.Forms.Label()
        Me.unoNd_c = New System.Windows.Forms.Label()
        Me.lambda_c = New System.Windows.Forms.CheckBox()
        Me.solscala_c = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nmaxSisma_c = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.deform_c = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.vissesevi_c = New System.Windows.Forms.RadioButton()
        Me.vissescor_c = New System.Windows.Forms.RadioButton()
        Me.vissestut_c = New System.Windows.Forms.RadioButton()
        Me.soltest_c = New System.Windows.Forms.CheckBox()
        Me.solMyd_c = New System.Windows.Forms.CheckBox()
        Me.solTd_c = New System.Windows.Forms.CheckBox()
        Me.solNd_c = New System.Windows.Forms.CheckBox()
        Me.solsest_c = New System.Windows.Forms.ComboBox()
        Me.solCas_c = New System.Windows.Forms.ComboBox()
        Me.solvis_c = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.defmin_c = New System.Windows.Forms.RadioButton()
        Me.defmax_c = New System.Windows.Forms.RadioButton()
        Me.PanVis_c = New System.Windows.Forms.Panel()
        Me.pezzistaffeaccorpati_c = New System.Windows.Forms.CheckBox()
        Me.infagg_nessuna_c = New System.Windows.Forms.RadioButton()
        Me.infagg_SchIns_c = New System.Windows.Forms.RadioButton()
        Me.infagg_staffatipo_c = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.passotrafer_c = New System.Windows.Forms.TextBox()
        Me.coprUtVal_c = New System.Windows.Forms.TextBox()
        Me.coprute_c = New System.Windows.Forms.CheckBox()
        Me.visDiaFer_c = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tabellaRisultati_c = New System.Windows.Forms.CheckBox()
        Me.esplosicompatti_c = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.coprferri_c = New System.Windows.Forms.CheckBox()
        Me.coprstaffe_c = New System.Windows.Forms.CheckBox()
        Me.coprnetto_c = New System.Windows.Forms.CheckBox()
        Me.visver_c = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanDatiPil_c = New System.Windows.Forms.Panel()
        Me.c_muphi = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.c_ID_ele = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.calcolo_c = New System.Windows.Forms.Label()
        Me.mucima_c = New System.Windows.Forms.CheckBox()
        Me.c_q = New System.Windows.Forms.TextBox()
        Me.labelQ = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.solpre_c = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.elemsecondario_c = New System.Windows.Forms.CheckBox()
        Me.bassaduttilita_c = New System.Windows.Forms.RadioButton()
        Me.bassaduttNogerarchia_c = New System.Windows.Forms.RadioButton()
        Me.altaduttilita_c = New System.Windows.Forms.RadioButton()
        Me.zonasismica_c = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanGen_c = New System.Windows.Forms.Panel()
        Me.attivaPanRelaz_c = New System.Windows.Forms.CheckBox()
        Me.attivaPanInstab_c = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.campoCor_c = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.astaCor_c = New System.Windows.Forms.ComboBox()
        Me.attivaPanSollec_c = New System.Windows.Forms.CheckBox()
        Me.attivaPanStaffe_c = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.c_pannInfo = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.c_panInfR2 = New System.Windows.Forms.Label()
        Me.c_panInfR1 = New System.Windows.Forms.Label()
        Me.c_panInfR0 = New System.Windows.Forms.Label()
        Me.c_panInfTit = New System.Windows.Forms.Label()
        Me.betatest_c = New System.Windows.Forms.Label()
        Me.lonlab_c = New System.Windows.Forms.Label()
        Me.lonDis_c = New System.Windows.Forms.PictureBox()
        Me.sezlab_c = New System.Windows.Forms.Label()
        Me.sezdis_c = New System.Windows.Forms.PictureBox()
        Me.PanelBasso = New System.Windows.Forms.Panel()
        Me.infomat_c = New System.Windows.Forms.Label()
        Me.informa_c = New System.Windows.Forms.Label()
        Me.aiuto_c = New System.Windows.Forms.Label()
        Me.coordinate_c = New System.Windows.Forms.Label()
        Me.inptast_c = New System.Windows.Forms.TextBox()
        Me.cmStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cms_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cms_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cms_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cms_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cms_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cms_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cms_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cms_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cms_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cms_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanRelaz_c.SuspendLayout()
        Me.PanInstab_c.SuspendLayout()
        Me.PanStaffe_c.SuspendLayout()
        Me.PanSollec_c.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanVis_c.SuspendLayout()
        Me.PanDatiPil_c.SuspendLayout()
        Me.PanGen_c.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.c_pannInfo.SuspendLayout()
        CType(Me.lonDis_c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sezdis_c, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBasso.SuspendLayout()
        Me.cmStrip.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'test_c
        '
        Me.test_c.Location = New System.Drawing.Point(70, 54)
        Me.test_c.Name = "test_c"
        Me.test_c.Size = New System.Drawing.Size(77, 21)
        Me.test_c.TabIndex = 1
        Me.test_c.Text = "Test"
        Me.test_c.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.VisualizzaToolStripMenuItem, Me.CarpenterieToolStripMenuItem, Me.m_ferri, Me.m_staffe, Me.m_schemi, Me.m_calcolo, Me.FinestreToolStripMenuItem, Me.m_macro, Me.ImpostazioniToolStripMenuItem, Me.m_info, Me.m_puntInterr})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(995, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.m_filNuovo, Me.m_filApri, Me.m_filSalva, Me.m_filSalvConNome, Me.m_filSalvDisegno, Me.m_filRelazione, Me.m_filSalvatutto, Me.m_copiaperCad2d, Me.ToolStripMenuItem3, Me.ImportaDa3DToolStripMenuItem, Me.InterrompiComandoToolStripMenuItem, Me.m_filFine})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(214, 6)
        '
        'm_filNuovo
        '
        Me.m_filNuovo.Image = CType(resources.GetObject("m_filNuovo.Image"), System.Drawing.Image)
        Me.m_filNuovo.Name = "m_filNuovo"
        Me.m_filNuovo.Size = New System.Drawing.Size(217, 22)
        Me.m_filNuovo.Text = "&Nuovo"
        '
        'm_filApri
        '
        Me.m_filApri.Image = CType(resources.GetObject("m_filApri.Image"), System.Drawing.Image)
        Me.m_filApri.Name = "m_filApri"
        Me.m_filApri.Size = New System.Drawing.Size(217, 22)
        Me.m_filApri.Text = "&Apri"
        '
        'm_filSalva
        '
        Me.m_filSalva.Image = CType(resources.GetObject("m_filSalva.Image"), System.Drawing.Image)
        Me.m_filSalva.Name = "m_filSalva"
        Me.m_filSalva.Size = New System.Drawing.Size(217, 22)
        Me.m_filSalva.Text = "&Salva"
        '
        'm_filSalvConNome
        '
        Me.m_filSalvConNome.Name = "m_filSalvConNome"
        Me.m_filSalvConNome.Size = New System.Drawing.Size(217, 22)
        Me.m_filSalvConNome.Text = "Salva con &nome"
        '
        'm_filSalvDisegno
        '
        Me.m_filSalvDisegno.Name = "m_filSalvDisegno"
        Me.m_filSalvDisegno.Size = New System.Drawing.Size(217, 22)
        Me.m_filSalvDisegno.Text = "Salva &disegno"
        '
        'm_filRelazione
        '
        Me.m_filRelazione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_relExnovo, Me.m_relEsist})
        Me.m_filRelazione.Name = "m_filRelazione"
        Me.m_filRelazione.Size = New System.Drawing.Size(217, 22)
        Me.m_filRelazione.Text = "&Relazione"
        '
        'm_relExnovo
        '
        Me.m_relExnovo.Image = CType(resources.GetObject("m_relExnovo.Image"), System.Drawing.Image)
        Me.m_relExnovo.Name = "m_relExnovo"
        Me.m_relExnovo.Size = New System.Drawing.Size(149, 22)
        Me.m_relExnovo.Text = "&Crea ex novo"
        '
        'm_relEsist
        '
        Me.m_relEsist.Name = "m_relEsist"
        Me.m_relEsist.Size = New System.Drawing.Size(149, 22)
        Me.m_relEsist.Text = "&Edita esistente"
        '
        'm_filSalvatutto
        '
        Me.m_filSalvatutto.Image = CType(resources.GetObject("m_filSalvatutto.Image"), System.Drawing.Image)
        Me.m_filSalvatutto.Name = "m_filSalvatutto"
        Me.m_filSalvatutto.Size = New System.Drawing.Size(217, 22)
        Me.m_filSalvatutto.Text = "Salva &tutto"
        '
        'm_copiaperCad2d
        '
        Me.m_copiaperCad2d.Name = "m_copiaperCad2d"
        Me.m_copiaperCad2d.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.m_copiaperCad2d.Size = New System.Drawing.Size(217, 22)
        Me.m_copiaperCad2d.Text = "Copia per CAD2D"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(214, 6)
        '
        'ImportaDa3DToolStripMenuItem
        '
        Me.ImportaDa3DToolStripMenuItem.Name = "ImportaDa3DToolStripMenuItem"
        Me.ImportaDa3DToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ImportaDa3DToolStripMenuItem.Text = "&Importa da 3D"
        '
        'InterrompiComandoToolStripMenuItem
        '
        Me.InterrompiComandoToolStripMenuItem.Name = "InterrompiComandoToolStripMenuItem"
        Me.InterrompiComandoToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.InterrompiComandoToolStripMenuItem.Text = "Interrompi &comando ESC"
        '
        'm_filFine
        '
        Me.m_filFine.Name = "m_filFine"
        Me.m_filFine.Size = New System.Drawing.Size(217, 22)
        Me.m_filFine.Text = "&Fine"
        '
        'VisualizzaToolStripMenuItem
        '
        Me.VisualizzaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OttimizzaToolStripMenuItem, Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem, Me.SpostaToolStripMenuItem, Me.RidisegnaToolStripMenuItem, Me.PrecedenteToolStripMenuItem})
        Me.VisualizzaToolStripMenuItem.Name = "VisualizzaToolStripMenuItem"
        Me.VisualizzaToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.VisualizzaToolStripMenuItem.Text = "&Visualizza"
        '
        'OttimizzaToolStripMenuItem
        '
        Me.OttimizzaToolStripMenuItem.Name = "OttimizzaToolStripMenuItem"
        Me.OttimizzaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OttimizzaToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OttimizzaToolStripMenuItem.Text = "Ottimizza"
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.ZoomInToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ZoomInToolStripMenuItem.Text = "Zoom in"
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ZoomOutToolStripMenuItem.Text = "Zoom out"
        '
        'SpostaToolStripMenuItem
        '
        Me.SpostaToolStripMenuItem.Name = "SpostaToolStripMenuItem"
        Me.SpostaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SpostaToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SpostaToolStripMenuItem.Text = "Sposta"
        '
        'RidisegnaToolStripMenuItem
        '
        Me.RidisegnaToolStripMenuItem.Name = "RidisegnaToolStripMenuItem"
        Me.RidisegnaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RidisegnaToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.RidisegnaToolStripMenuItem.Text = "Ridisegna"
        '
        'PrecedenteToolStripMenuItem
        '
        Me.PrecedenteToolStripMenuItem.Name = "PrecedenteToolStripMenuItem"
        Me.PrecedenteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrecedenteToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PrecedenteToolStripMenuItem.Text = "Precedente"
        '
        'CarpenterieToolStripMenuItem
        '
        Me.CarpenterieToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_sezioni, Me.m_aggAsta, Me.m_eliminaAsta, Me.m_modificaAsta})
        Me.CarpenterieToolStripMenuItem.Name = "CarpenterieToolStripMenuItem"
        Me.CarpenterieToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.CarpenterieToolStripMenuItem.Text = "Carpenterie"
        '
        'm_sezioni
        '
        Me.m_sezioni.Image = CType(resources.GetObject("m_sezioni.Image"), System.Drawing.Image)
        Me.m_sezioni.Name = "m_sezioni"
        Me.m_sezioni.Size = New System.Drawing.Size(147, 22)
        Me.m_sezioni.Text = "&Sezioni"
        '
        'm_aggAsta
        '
        Me.m_aggAsta.Name = "m_aggAsta"
        Me.m_aggAsta.Size = New System.Drawing.Size(147, 22)
        Me.m_aggAsta.Text = "&Aggiungi asta"
        '
        'm_eliminaAsta
        '
        Me.m_eliminaAsta.Name = "m_eliminaAsta"
        Me.m_eliminaAsta.Size = New System.Drawing.Size(147, 22)
        Me.m_eliminaAsta.Text = "&Elimina asta"
        '
        'm_modificaAsta
        '
        Me.m_modificaAsta.Name = "m_modificaAsta"
        Me.m_modificaAsta.Size = New System.Drawing.Size(147, 22)
        Me.m_modificaAsta.Text = "&Modifica asta"
        '
        'm_ferri
        '
        Me.m_ferri.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_fer_insPerPunti, Me.m_fer_insPerStrati, Me.m_fer_insPolar, Me.m_fer_elimina, Me.m_fer_elimSovrapp, Me.m_fer_modifDia, Me.SpostaToolStripMenuItem1, Me.ToolStripSeparator1, Me.m_editaFer, Me.m_copiaFer, Me.m_ferReset})
        Me.m_ferri.Name = "m_ferri"
        Me.m_ferri.Size = New System.Drawing.Size(42, 20)
        Me.m_ferri.Text = "F&erri"
        '
        'm_fer_insPerPunti
        '
        Me.m_fer_insPerPunti.Image = CType(resources.GetObject("m_fer_insPerPunti.Image"), System.Drawing.Image)
        Me.m_fer_insPerPunti.Name = "m_fer_insPerPunti"
        Me.m_fer_insPerPunti.ShowShortcutKeys = False
        Me.m_fer_insPerPunti.Size = New System.Drawing.Size(177, 22)
        Me.m_fer_insPerPunti.Text = "&Inserisci per punti"
        '
        'm_fer_insPerStrati
        '
        Me.m_fer_insPerStrati.Image = CType(resources.GetObject("m_fer_insPerStrati.Image"), System.Drawing.Image)
        Me.m_fer_insPerStrati.Name = "m_fer_insPerStrati"
        Me.m_fer_insPerStrati.Size = New System.Drawing.Size(177, 22)
        Me.m_fer_insPerStrati.Text = "Inserisci per &strati"
        '
        'm_fer_insPolar
        '
        Me.m_fer_insPolar.Image = CType(resources.GetObject("m_fer_insPolar.Image"), System.Drawing.Image)
        Me.m_fer_insPolar.Name = "m_fer_insPolar"
        Me.m_fer_insPolar.Size = New System.Drawing.Size(177, 22)
        Me.m_fer_insPolar.Text = "Inserisci ... &polari"
        '
        'm_fer_elimina
        '
        Me.m_fer_elimina.Image = CType(resources.GetObject("m_fer_elimina.Image"), System.Drawing.Image)
        Me.m_fer_elimina.Name = "m_fer_elimina"
        Me.m_fer_elimina.Size = New System.Drawing.Size(177, 22)
        Me.m_fer_elimina.Text = "&Elimina"
        '
        'm_fer_elimSovrapp
        '
        Me.m_fer_elimSovrapp.Name = "m_fer_elimSovrapp"
        Me.m_fer_elimSovrapp.Size = New System.Drawing.Size(177, 22)
        Me.m_fer_elimSovrapp.Text = "Elimina so&vrapposti"
        '
        'm_fer_modifDia
        '
        Me.m_fer_modifDia.Image = CType(resources.GetObject("m_fer_modifDia.Image"), System.Drawing.Image)
        Me.m_fer_modifDia.Name = "m_fer_modifDia"
        Me.m_fer_modifDia.Size = New System.Drawing.Size(177, 22)
        Me.m_fer_modifDia.Text = "&Modifica diametro"
        '
        'SpostaToolStripMenuItem1
        '
        Me.SpostaToolStripMenuItem1.Enabled = False
        Me.SpostaToolStripMenuItem1.Name = "SpostaToolStripMenuItem1"
        Me.SpostaToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.SpostaToolStripMenuItem1.Text = "Spos&ta"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(174, 6)
        '
        'm_editaFer
        '
        Me.m_editaFer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_editaFerriAstaCor, Me.m_editaFerriTutti})
        Me.m_editaFer.Name = "m_editaFer"
        Me.m_editaFer.Size = New System.Drawing.Size(177, 22)
        Me.m_editaFer.Text = "&Edita ferri asta"
        '
        'm_editaFerriAstaCor
        '
        Me.m_editaFerriAstaCor.Name = "m_editaFerriAstaCor"
        Me.m_editaFerriAstaCor.Size = New System.Drawing.Size(120, 22)
        Me.m_editaFerriAstaCor.Text = "&Corrente"
        Me.m_editaFerriAstaCor.ToolTipText = "Edita i ferri dell'asta corrente."
        '
        'm_editaFerriTutti
        '
        Me.m_editaFerriTutti.Name = "m_editaFerriTutti"
        Me.m_editaFerriTutti.Size = New System.Drawing.Size(120, 22)
        Me.m_editaFerriTutti.Text = "&Tutte"
        '
        'm_copiaFer
        '
        Me.m_copiaFer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_ferCopiaSel, Me.m_ferCopiaTutte})
        Me.m_copiaFer.Name = "m_copiaFer"
        Me.m_copiaFer.Size = New System.Drawing.Size(177, 22)
        Me.m_copiaFer.Text = "&Copia ferri asta"
        Me.m_copiaFer.ToolTipText = "Edita i ferri di tutte le aste."
        '
        'm_ferCopiaSel
        '
        Me.m_ferCopiaSel.Name = "m_ferCopiaSel"
        Me.m_ferCopiaSel.Size = New System.Drawing.Size(142, 22)
        Me.m_ferCopiaSel.Text = "&Per &selezione"
        Me.m_ferCopiaSel.ToolTipText = "Copia i ferri dell'asta corrente su altre aste per selezione."
        '
        'm_ferCopiaTutte
        '
        Me.m_ferCopiaTutte.Name = "m_ferCopiaTutte"
        Me.m_ferCopiaTutte.Size = New System.Drawing.Size(142, 22)
        Me.m_ferCopiaTutte.Text = "&Tutte"
        Me.m_ferCopiaTutte.ToolTipText = "Copia i ferri dell'asta corrente su tutte le altre aste con sezione uguale."
        '
        'm_ferReset
        '
        Me.m_ferReset.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_resetFerAstaCor, Me.c_resetAstTutte})
        Me.m_ferReset.Name = "m_ferReset"
        Me.m_ferReset.Size = New System.Drawing.Size(177, 22)
        Me.m_ferReset.Text = "&Reset ferri asta"
        '
        'm_resetFerAstaCor
        '
        Me.m_resetFerAstaCor.Name = "m_resetFerAstaCor"
        Me.m_resetFerAstaCor.Size = New System.Drawing.Size(120, 22)
        Me.m_resetFerAstaCor.Text = "&Corrente"
        Me.m_resetFerAstaCor.ToolTipText = "Elimina i ferri dell'asta corrente."
        '
        'c_resetAstTutte
        '
        Me.c_resetAstTutte.Name = "c_resetAstTutte"
        Me.c_resetAstTutte.Size = New System.Drawing.Size(120, 22)
        Me.c_resetAstTutte.Text = "&Tutte"
        Me.c_resetAstTutte.ToolTipText = "Elimina i ferri di tutte le aste"
        '
        'm_staffe
        '
        Me.m_staffe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaffeTipoToolStripMenuItem, Me.PezziToolStripMenuItem, Me.m_aggiustaCampi, Me.m_campiStaffe, Me.m_stfReset})
        Me.m_staffe.Name = "m_staffe"
        Me.m_staffe.Size = New System.Drawing.Size(49, 20)
        Me.m_staffe.Text = "Staffe"
        '
        'StaffeTipoToolStripMenuItem
        '
        Me.StaffeTipoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stt_aggVuota, Me.m_stt_duplica, Me.m_stt_assegna, Me.m_stt_elimina})
        Me.StaffeTipoToolStripMenuItem.Name = "StaffeTipoToolStripMenuItem"
        Me.StaffeTipoToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.StaffeTipoToolStripMenuItem.Text = "&StaffeTipo"
        '
        'm_stt_aggVuota
        '
        Me.m_stt_aggVuota.Name = "m_stt_aggVuota"
        Me.m_stt_aggVuota.Size = New System.Drawing.Size(156, 22)
        Me.m_stt_aggVuota.Text = "&Aggiungi vuota"
        '
        'm_stt_duplica
        '
        Me.m_stt_duplica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stt_duplCorrente, Me.m_stt_dupZoneCrit})
        Me.m_stt_duplica.Name = "m_stt_duplica"
        Me.m_stt_duplica.Size = New System.Drawing.Size(156, 22)
        Me.m_stt_duplica.Text = "&Duplica"
        '
        'm_stt_duplCorrente
        '
        Me.m_stt_duplCorrente.Name = "m_stt_duplCorrente"
        Me.m_stt_duplCorrente.Size = New System.Drawing.Size(161, 22)
        Me.m_stt_duplCorrente.Text = "&Corrente"
        Me.m_stt_duplCorrente.ToolTipText = "Duplica pezzo corrente"
        '
        'm_stt_dupZoneCrit
        '
        Me.m_stt_dupZoneCrit.Name = "m_stt_dupZoneCrit"
        Me.m_stt_dupZoneCrit.Size = New System.Drawing.Size(161, 22)
        Me.m_stt_dupZoneCrit.Text = "Per &zone critiche"
        Me.m_stt_dupZoneCrit.ToolTipText = "Duplica per zone critiche."
        '
        'm_stt_assegna
        '
        Me.m_stt_assegna.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stt_assegnSelezione, Me.m_stt_assegnAstCorr, Me.m_stt_assegnAstTutte})
        Me.m_stt_assegna.Name = "m_stt_assegna"
        Me.m_stt_assegna.Size = New System.Drawing.Size(156, 22)
        Me.m_stt_assegna.Text = "A&ssegna"
        '
        'm_stt_assegnSelezione
        '
        Me.m_stt_assegnSelezione.Name = "m_stt_assegnSelezione"
        Me.m_stt_assegnSelezione.Size = New System.Drawing.Size(180, 22)
        Me.m_stt_assegnSelezione.Text = "Per &selezione"
        '
        'm_stt_assegnAstCorr
        '
        Me.m_stt_assegnAstCorr.Name = "m_stt_assegnAstCorr"
        Me.m_stt_assegnAstCorr.Size = New System.Drawing.Size(180, 22)
        Me.m_stt_assegnAstCorr.Text = "&Campi asta corrente"
        Me.m_stt_assegnAstCorr.ToolTipText = "Assegna la staffa tipo corrente a tutti i campi dell'asta corrente."
        '
        'm_stt_assegnAstTutte
        '
        Me.m_stt_assegnAstTutte.Name = "m_stt_assegnAstTutte"
        Me.m_stt_assegnAstTutte.Size = New System.Drawing.Size(180, 22)
        Me.m_stt_assegnAstTutte.Text = "&Tutte le aste"
        '
        'm_stt_elimina
        '
        Me.m_stt_elimina.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stt_elimCorrente, Me.m_stt_elimOrfan, Me.m_stt_elimDoppie})
        Me.m_stt_elimina.Name = "m_stt_elimina"
        Me.m_stt_elimina.Size = New System.Drawing.Size(156, 22)
        Me.m_stt_elimina.Text = "&Elimina"
        '
        'm_stt_elimCorrente
        '
        Me.m_stt_elimCorrente.Name = "m_stt_elimCorrente"
        Me.m_stt_elimCorrente.Size = New System.Drawing.Size(120, 22)
        Me.m_stt_elimCorrente.Text = "&Corrente"
        '
        'm_stt_elimOrfan
        '
        Me.m_stt_elimOrfan.Name = "m_stt_elimOrfan"
        Me.m_stt_elimOrfan.Size = New System.Drawing.Size(120, 22)
        Me.m_stt_elimOrfan.Text = "&Orfane"
        '
        'm_stt_elimDoppie
        '
        Me.m_stt_elimDoppie.Name = "m_stt_elimDoppie"
        Me.m_stt_elimDoppie.Size = New System.Drawing.Size(120, 22)
        Me.m_stt_elimDoppie.Text = "&Doppie"
        '
        'PezziToolStripMenuItem
        '
        Me.PezziToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InserisciPerpuntiToolStripMenuItem1, Me.m_sttPezzo_duplica, Me.m_sttPezzo_elimina, Me.m_stt_pezzo_modifica})
        Me.PezziToolStripMenuItem.Name = "PezziToolStripMenuItem"
        Me.PezziToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PezziToolStripMenuItem.Text = "&Pezzi"
        '
        'InserisciPerpuntiToolStripMenuItem1
        '
        Me.InserisciPerpuntiToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stt_insPerPunti, Me.m_stt_insMoietta, Me.m_stt_insRettangolare, Me.m_stt_insVuoto})
        Me.InserisciPerpuntiToolStripMenuItem1.Name = "InserisciPerpuntiToolStripMenuItem1"
        Me.InserisciPerpuntiToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.InserisciPerpuntiToolStripMenuItem1.Text = "&Inserisci"
        '
        'm_stt_insPerPunti
        '
        Me.m_stt_insPerPunti.Enabled = False
        Me.m_stt_insPerPunti.Name = "m_stt_insPerPunti"
        Me.m_stt_insPerPunti.Size = New System.Drawing.Size(141, 22)
        Me.m_stt_insPerPunti.Text = "&Per punti"
        '
        'm_stt_insMoietta
        '
        Me.m_stt_insMoietta.Image = CType(resources.GetObject("m_stt_insMoietta.Image"), System.Drawing.Image)
        Me.m_stt_insMoietta.Name = "m_stt_insMoietta"
        Me.m_stt_insMoietta.Size = New System.Drawing.Size(141, 22)
        Me.m_stt_insMoietta.Text = "&Moietta"
        '
        'm_stt_insRettangolare
        '
        Me.m_stt_insRettangolare.Image = CType(resources.GetObject("m_stt_insRettangolare.Image"), System.Drawing.Image)
        Me.m_stt_insRettangolare.Name = "m_stt_insRettangolare"
        Me.m_stt_insRettangolare.Size = New System.Drawing.Size(141, 22)
        Me.m_stt_insRettangolare.Text = "&Rettangolare"
        '
        'm_stt_insVuoto
        '
        Me.m_stt_insVuoto.Name = "m_stt_insVuoto"
        Me.m_stt_insVuoto.Size = New System.Drawing.Size(141, 22)
        Me.m_stt_insVuoto.Text = "&Vuoto"
        '
        'm_sttPezzo_duplica
        '
        Me.m_sttPezzo_duplica.Name = "m_sttPezzo_duplica"
        Me.m_sttPezzo_duplica.Size = New System.Drawing.Size(161, 22)
        Me.m_sttPezzo_duplica.Text = "&Duplica corrente"
        '
        'm_sttPezzo_elimina
        '
        Me.m_sttPezzo_elimina.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_sttPezzo_eliSelezione, Me.m_sttPezzo_eliCorrente, Me.m_sttPezzo_eliVuoti})
        Me.m_sttPezzo_elimina.Name = "m_sttPezzo_elimina"
        Me.m_sttPezzo_elimina.Size = New System.Drawing.Size(161, 22)
        Me.m_sttPezzo_elimina.Text = "&Elimina"
        '
        'm_sttPezzo_eliSelezione
        '
        Me.m_sttPezzo_eliSelezione.Image = CType(resources.GetObject("m_sttPezzo_eliSelezione.Image"), System.Drawing.Image)
        Me.m_sttPezzo_eliSelezione.Name = "m_sttPezzo_eliSelezione"
        Me.m_sttPezzo_eliSelezione.Size = New System.Drawing.Size(142, 22)
        Me.m_sttPezzo_eliSelezione.Text = "Per &selezione"
        '
        'm_sttPezzo_eliCorrente
        '
        Me.m_sttPezzo_eliCorrente.Name = "m_sttPezzo_eliCorrente"
        Me.m_sttPezzo_eliCorrente.Size = New System.Drawing.Size(142, 22)
        Me.m_sttPezzo_eliCorrente.Text = "&Corrente"
        '
        'm_sttPezzo_eliVuoti
        '
        Me.m_sttPezzo_eliVuoti.Name = "m_sttPezzo_eliVuoti"
        Me.m_sttPezzo_eliVuoti.Size = New System.Drawing.Size(142, 22)
        Me.m_sttPezzo_eliVuoti.Text = "&Vuoti"
        '
        'm_stt_pezzo_modifica
        '
        Me.m_stt_pezzo_modifica.Name = "m_stt_pezzo_modifica"
        Me.m_stt_pezzo_modifica.Size = New System.Drawing.Size(161, 22)
        Me.m_stt_pezzo_modifica.Text = "&Edita corrente"
        '
        'm_aggiustaCampi
        '
        Me.m_aggiustaCampi.Name = "m_aggiustaCampi"
        Me.m_aggiustaCampi.Size = New System.Drawing.Size(189, 22)
        Me.m_aggiustaCampi.Text = "&Aggiusta campi staffe"
        '
        'm_campiStaffe
        '
        Me.m_campiStaffe.Name = "m_campiStaffe"
        Me.m_campiStaffe.Size = New System.Drawing.Size(189, 22)
        Me.m_campiStaffe.Text = "&Edita campi staffe"
        '
        'm_stfReset
        '
        Me.m_stfReset.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_resetStfAstaCor, Me.m_resetStfTutte})
        Me.m_stfReset.Name = "m_stfReset"
        Me.m_stfReset.Size = New System.Drawing.Size(189, 22)
        Me.m_stfReset.Text = "&Reset staffe asta"
        '
        'm_resetStfAstaCor
        '
        Me.m_resetStfAstaCor.Name = "m_resetStfAstaCor"
        Me.m_resetStfAstaCor.Size = New System.Drawing.Size(120, 22)
        Me.m_resetStfAstaCor.Text = "&Corrente"
        '
        'm_resetStfTutte
        '
        Me.m_resetStfTutte.Name = "m_resetStfTutte"
        Me.m_resetStfTutte.Size = New System.Drawing.Size(120, 22)
        Me.m_resetStfTutte.Text = "&Tutte"
        '
        'm_schemi
        '
        Me.m_schemi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_inserDefaults, Me.m_inserSelezione})
        Me.m_schemi.Name = "m_schemi"
        Me.m_schemi.Size = New System.Drawing.Size(58, 20)
        Me.m_schemi.Text = "&Schemi"
        '
        'm_inserDefaults
        '
        Me.m_inserDefaults.Name = "m_inserDefaults"
        Me.m_inserDefaults.Size = New System.Drawing.Size(171, 22)
        Me.m_inserDefaults.Text = "&Schemi di defaults"
        '
        'm_inserSelezione
        '
        Me.m_inserSelezione.Name = "m_inserSelezione"
        Me.m_inserSelezione.Size = New System.Drawing.Size(171, 22)
        Me.m_inserSelezione.Text = "Per &selezione"
        '
        'm_calcolo
        '
        Me.m_calcolo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_calProgetto, Me.m_CalPassoStaffe, Me.m_CalVerifica})
        Me.m_calcolo.Name = "m_calcolo"
        Me.m_calcolo.Size = New System.Drawing.Size(59, 20)
        Me.m_calcolo.Text = "Ca&lcolo"
        '
        'm_calProgetto
        '
        Me.m_calProgetto.Image = CType(resources.GetObject("m_calProgetto.Image"), System.Drawing.Image)
        Me.m_calProgetto.Name = "m_calProgetto"
        Me.m_calProgetto.Size = New System.Drawing.Size(162, 22)
        Me.m_calProgetto.Text = "&Progetto"
        '
        'm_CalPassoStaffe
        '
        Me.m_CalPassoStaffe.Name = "m_CalPassoStaffe"
        Me.m_CalPassoStaffe.Size = New System.Drawing.Size(162, 22)
        Me.m_CalPassoStaffe.Text = "Passo &staffe"
        '
        'm_CalVerifica
        '
        Me.m_CalVerifica.Image = CType(resources.GetObject("m_CalVerifica.Image"), System.Drawing.Image)
        Me.m_CalVerifica.Name = "m_CalVerifica"
        Me.m_CalVerifica.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.m_CalVerifica.Size = New System.Drawing.Size(162, 22)
        Me.m_CalVerifica.Text = "&Verifica"
        '
        'FinestreToolStripMenuItem
        '
        Me.FinestreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SollecitazioniToolStripMenuItem})
        Me.FinestreToolStripMenuItem.Name = "FinestreToolStripMenuItem"
        Me.FinestreToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.FinestreToolStripMenuItem.Text = "&Finestre"
        '
        'SollecitazioniToolStripMenuItem
        '
        Me.SollecitazioniToolStripMenuItem.Name = "SollecitazioniToolStripMenuItem"
        Me.SollecitazioniToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.SollecitazioniToolStripMenuItem.Text = "&Sollecitazioni"
        '
        'm_macro
        '
        Me.m_macro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_ResetArmature, Me.m_resetSollecitazioni, Me.m_CampocorrPilastro})
        Me.m_macro.Name = "m_macro"
        Me.m_macro.Size = New System.Drawing.Size(53, 20)
        Me.m_macro.Text = "&Macro"
        '
        'c_ResetArmature
        '
        Me.c_ResetArmature.Name = "c_ResetArmature"
        Me.c_ResetArmature.Size = New System.Drawing.Size(203, 22)
        Me.c_ResetArmature.Text = "&Reset armature"
        '
        'm_resetSollecitazioni
        '
        Me.m_resetSollecitazioni.Name = "m_resetSollecitazioni"
        Me.m_resetSollecitazioni.Size = New System.Drawing.Size(203, 22)
        Me.m_resetSollecitazioni.Text = "Reset &sollecitazioni"
        '
        'm_CampocorrPilastro
        '
        Me.m_CampocorrPilastro.Image = CType(resources.GetObject("m_CampocorrPilastro.Image"), System.Drawing.Image)
        Me.m_CampocorrPilastro.Name = "m_CampocorrPilastro"
        Me.m_CampocorrPilastro.Size = New System.Drawing.Size(203, 22)
        Me.m_CampocorrPilastro.Text = "Campo corr. --> pilastro"
        Me.m_CampocorrPilastro.ToolTipText = "Copia ferri e associa staffe del campo corrente all'intero pilastro."
        '
        'ImpostazioniToolStripMenuItem
        '
        Me.ImpostazioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParametriToolStripMenuItem, Me.MaterialiToolStripMenuItem, Me.SchedeInstabilitaToolStripMenuItem, Me.SistemaToolStripMenuItem, Me.m_gestFont, Me.m_sfondoN_B})
        Me.ImpostazioniToolStripMenuItem.Name = "ImpostazioniToolStripMenuItem"
        Me.ImpostazioniToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.ImpostazioniToolStripMenuItem.Text = "&Impostazioni"
        '
        'ParametriToolStripMenuItem
        '
        Me.ParametriToolStripMenuItem.Name = "ParametriToolStripMenuItem"
        Me.ParametriToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ParametriToolStripMenuItem.Text = "Parametri"
        '
        'MaterialiToolStripMenuItem
        '
        Me.MaterialiToolStripMenuItem.Name = "MaterialiToolStripMenuItem"
        Me.MaterialiToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.MaterialiToolStripMenuItem.Text = "Materiali"
        '
        'SchedeInstabilitaToolStripMenuItem
        '
        Me.SchedeInstabilitaToolStripMenuItem.Name = "SchedeInstabilitaToolStripMenuItem"
        Me.SchedeInstabilitaToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SchedeInstabilitaToolStripMenuItem.Text = "Schede instabilita'"
        '
        'SistemaToolStripMenuItem
        '
        Me.SistemaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoDisegnoToolStripMenuItem, Me.CaratteritipoToolStripMenuItem, Me.m_DisponiFerriEsplosi})
        Me.SistemaToolStripMenuItem.Name = "SistemaToolStripMenuItem"
        Me.SistemaToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SistemaToolStripMenuItem.Text = "Sistema"
        '
        'InfoDisegnoToolStripMenuItem
        '
        Me.InfoDisegnoToolStripMenuItem.Name = "InfoDisegnoToolStripMenuItem"
        Me.InfoDisegnoToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.InfoDisegnoToolStripMenuItem.Text = "Info disegno"
        '
        'CaratteritipoToolStripMenuItem
        '
        Me.CaratteritipoToolStripMenuItem.Name = "CaratteritipoToolStripMenuItem"
        Me.CaratteritipoToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CaratteritipoToolStripMenuItem.Text = "Caratteri-tipo"
        '
        'm_DisponiFerriEsplosi
        '
        Me.m_DisponiFerriEsplosi.Name = "m_DisponiFerriEsplosi"
        Me.m_DisponiFerriEsplosi.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.m_DisponiFerriEsplosi.Size = New System.Drawing.Size(226, 22)
        Me.m_DisponiFerriEsplosi.Text = "&Disponi ferri esplosi"
        '
        'm_gestFont
        '
        Me.m_gestFont.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_gestFonTesti, Me.m_gestFonQuote})
        Me.m_gestFont.Name = "m_gestFont"
        Me.m_gestFont.Size = New System.Drawing.Size(169, 22)
        Me.m_gestFont.Text = "Gestione font"
        '
        'm_gestFonTesti
        '
        Me.m_gestFonTesti.Name = "m_gestFonTesti"
        Me.m_gestFonTesti.Size = New System.Drawing.Size(107, 22)
        Me.m_gestFonTesti.Text = "Testi"
        '
        'm_gestFonQuote
        '
        Me.m_gestFonQuote.Name = "m_gestFonQuote"
        Me.m_gestFonQuote.Size = New System.Drawing.Size(107, 22)
        Me.m_gestFonQuote.Text = "Quote"
        '
        'm_sfondoN_B
        '
        Me.m_sfondoN_B.Image = Global.My.Resources.Resources.m_sfondoN_B
        Me.m_sfondoN_B.Name = "m_sfondoN_B"
        Me.m_sfondoN_B.Size = New System.Drawing.Size(169, 22)
        Me.m_sfondoN_B.Text = "Sfondo N/B"
        '
        'm_info
        '
        Me.m_info.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_infoSnellezzaLimite, Me.m_infoRapportoInstabilita, Me.m_infoDuttilita})
        Me.m_info.Name = "m_info"
        Me.m_info.Size = New System.Drawing.Size(40, 20)
        Me.m_info.Text = "&Info"
        '
        'm_infoSnellezzaLimite
        '
        Me.m_infoSnellezzaLimite.Name = "m_infoSnellezzaLimite"
        Me.m_infoSnellezzaLimite.Size = New System.Drawing.Size(180, 22)
        Me.m_infoSnellezzaLimite.Text = "&Snellezza limite"
        '
        'm_infoRapportoInstabilita
        '
        Me.m_infoRapportoInstabilita.Name = "m_infoRapportoInstabilita"
        Me.m_infoRapportoInstabilita.Size = New System.Drawing.Size(180, 22)
        Me.m_infoRapportoInstabilita.Text = "&Rapporto instabilita'"
        '
        'm_infoDuttilita
        '
        Me.m_infoDuttilita.Name = "m_infoDuttilita"
        Me.m_infoDuttilita.Size = New System.Drawing.Size(180, 22)
        Me.m_infoDuttilita.Text = "Calcolo &duttilita'"
        Me.m_infoDuttilita.ToolTipText = "Dettagli costruttivi per la duttilita [NTC18 7.4.6.2.2]"
        '
        'm_puntInterr
        '
        Me.m_puntInterr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_infoSu, Me.m_legRelCal, Me.m_chiaveHard})
        Me.m_puntInterr.Name = "m_puntInterr"
        Me.m_puntInterr.Size = New System.Drawing.Size(24, 20)
        Me.m_puntInterr.Text = "?"
        '
        'm_infoSu
        '
        Me.m_infoSu.Name = "m_infoSu"
        Me.m_infoSu.Size = New System.Drawing.Size(223, 22)
        Me.m_infoSu.Text = "Informazioni su ..."
        '
        'm_legRelCal
        '
        Me.m_legRelCal.Name = "m_legRelCal"
        Me.m_legRelCal.Size = New System.Drawing.Size(223, 22)
        Me.m_legRelCal.Text = "&Legenda relazione di calcolo"
        '
        'm_chiaveHard
        '
        Me.m_chiaveHard.Name = "m_chiaveHard"
        Me.m_chiaveHard.Size = New System.Drawing.Size(223, 22)
        Me.m_chiaveHard.Text = "Chiave hardware"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_nuovo, Me.ts_filApri, Me.ts_filSalva, Me.tl_salvatutto, Me.ts_creaRelNuova, Me.toolStripSeparator, Me.ts_sezioni, Me.ts_insFerPerPunti, Me.ts_insFerPerStrati, Me.ts_insFerPolari, Me.ts_ferModificaDiametro, Me.ts_ferElimina, Me.ToolStripSeparator2, Me.ts_insPezMoietta, Me.ts_insPezRettangolare, Me.ts_EliminaPezziPerSewlezione, Me.ToolStripSeparator3, Me.ts_progetto, Me.ts_verifica, Me.ToolStripSeparator4, Me.ts_CampocorrPilastro, Me.ts_sfondoN_B})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(995, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ts_nuovo
        '
        Me.ts_nuovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_nuovo.Image = CType(resources.GetObject("ts_nuovo.Image"), System.Drawing.Image)
        Me.ts_nuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_nuovo.Name = "ts_nuovo"
        Me.ts_nuovo.Size = New System.Drawing.Size(23, 22)
        Me.ts_nuovo.Text = "File -> Nuovo"
        '
        'ts_filApri
        '
        Me.ts_filApri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_filApri.Image = CType(resources.GetObject("ts_filApri.Image"), System.Drawing.Image)
        Me.ts_filApri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_filApri.Name = "ts_filApri"
        Me.ts_filApri.Size = New System.Drawing.Size(23, 22)
        Me.ts_filApri.Text = "&Apri"
        '
        'ts_filSalva
        '
        Me.ts_filSalva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_filSalva.Image = CType(resources.GetObject("ts_filSalva.Image"), System.Drawing.Image)
        Me.ts_filSalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_filSalva.Name = "ts_filSalva"
        Me.ts_filSalva.Size = New System.Drawing.Size(23, 22)
        Me.ts_filSalva.Text = "&Salva"
        '
        'tl_salvatutto
        '
        Me.tl_salvatutto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tl_salvatutto.Image = CType(resources.GetObject("tl_salvatutto.Image"), System.Drawing.Image)
        Me.tl_salvatutto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tl_salvatutto.Name = "tl_salvatutto"
        Me.tl_salvatutto.Size = New System.Drawing.Size(23, 22)
        Me.tl_salvatutto.Text = "ToolStripButton1"
        Me.tl_salvatutto.ToolTipText = "Salva tutto"
        '
        'ts_creaRelNuova
        '
        Me.ts_creaRelNuova.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_creaRelNuova.Image = CType(resources.GetObject("ts_creaRelNuova.Image"), System.Drawing.Image)
        Me.ts_creaRelNuova.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_creaRelNuova.Name = "ts_creaRelNuova"
        Me.ts_creaRelNuova.Size = New System.Drawing.Size(23, 22)
        Me.ts_creaRelNuova.Text = "Verifica e crea relazione"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ts_sezioni
        '
        Me.ts_sezioni.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_sezioni.Image = CType(resources.GetObject("ts_sezioni.Image"), System.Drawing.Image)
        Me.ts_sezioni.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_sezioni.Name = "ts_sezioni"
        Me.ts_sezioni.Size = New System.Drawing.Size(23, 22)
        Me.ts_sezioni.Text = "Gestione sezioni"
        '
        'ts_insFerPerPunti
        '
        Me.ts_insFerPerPunti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_insFerPerPunti.Image = CType(resources.GetObject("ts_insFerPerPunti.Image"), System.Drawing.Image)
        Me.ts_insFerPerPunti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_insFerPerPunti.Name = "ts_insFerPerPunti"
        Me.ts_insFerPerPunti.Size = New System.Drawing.Size(23, 22)
        Me.ts_insFerPerPunti.Text = "Inserisci ferro per punti"
        '
        'ts_insFerPerStrati
        '
        Me.ts_insFerPerStrati.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_insFerPerStrati.Image = CType(resources.GetObject("ts_insFerPerStrati.Image"), System.Drawing.Image)
        Me.ts_insFerPerStrati.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_insFerPerStrati.Name = "ts_insFerPerStrati"
        Me.ts_insFerPerStrati.Size = New System.Drawing.Size(23, 22)
        Me.ts_insFerPerStrati.Text = "Inserisci ferri per strati"
        '
        'ts_insFerPolari
        '
        Me.ts_insFerPolari.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_insFerPolari.Image = CType(resources.GetObject("ts_insFerPolari.Image"), System.Drawing.Image)
        Me.ts_insFerPolari.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_insFerPolari.Name = "ts_insFerPolari"
        Me.ts_insFerPolari.Size = New System.Drawing.Size(23, 22)
        Me.ts_insFerPolari.Text = "Inserisci ferri per coordinate polari"
        '
        'ts_ferModificaDiametro
        '
        Me.ts_ferModificaDiametro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_ferModificaDiametro.Image = CType(resources.GetObject("ts_ferModificaDiametro.Image"), System.Drawing.Image)
        Me.ts_ferModificaDiametro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_ferModificaDiametro.Name = "ts_ferModificaDiametro"
        Me.ts_ferModificaDiametro.Size = New System.Drawing.Size(23, 22)
        Me.ts_ferModificaDiametro.Text = "Modifica diametro"
        '
        'ts_ferElimina
        '
        Me.ts_ferElimina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_ferElimina.Image = CType(resources.GetObject("ts_ferElimina.Image"), System.Drawing.Image)
        Me.ts_ferElimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_ferElimina.Name = "ts_ferElimina"
        Me.ts_ferElimina.Size = New System.Drawing.Size(23, 22)
        Me.ts_ferElimina.Text = "Elimina ferri"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ts_insPezMoietta
        '
        Me.ts_insPezMoietta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_insPezMoietta.Image = CType(resources.GetObject("ts_insPezMoietta.Image"), System.Drawing.Image)
        Me.ts_insPezMoietta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_insPezMoietta.Name = "ts_insPezMoietta"
        Me.ts_insPezMoietta.Size = New System.Drawing.Size(23, 22)
        Me.ts_insPezMoietta.Text = "Inserisci moietta"
        '
        'ts_insPezRettangolare
        '
        Me.ts_insPezRettangolare.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_insPezRettangolare.Image = CType(resources.GetObject("ts_insPezRettangolare.Image"), System.Drawing.Image)
        Me.ts_insPezRettangolare.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_insPezRettangolare.Name = "ts_insPezRettangolare"
        Me.ts_insPezRettangolare.Size = New System.Drawing.Size(23, 22)
        Me.ts_insPezRettangolare.Text = "Inserisci staffa rettangolare"
        '
        'ts_EliminaPezziPerSewlezione
        '
        Me.ts_EliminaPezziPerSewlezione.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_EliminaPezziPerSewlezione.Image = CType(resources.GetObject("ts_EliminaPezziPerSewlezione.Image"), System.Drawing.Image)
        Me.ts_EliminaPezziPerSewlezione.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_EliminaPezziPerSewlezione.Name = "ts_EliminaPezziPerSewlezione"
        Me.ts_EliminaPezziPerSewlezione.Size = New System.Drawing.Size(23, 22)
        Me.ts_EliminaPezziPerSewlezione.Text = "Elimina pezzi staffa per selezione"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ts_progetto
        '
        Me.ts_progetto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_progetto.Image = CType(resources.GetObject("ts_progetto.Image"), System.Drawing.Image)
        Me.ts_progetto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_progetto.Name = "ts_progetto"
        Me.ts_progetto.Size = New System.Drawing.Size(23, 22)
        Me.ts_progetto.Text = "Progetto armatura"
        '
        'ts_verifica
        '
        Me.ts_verifica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_verifica.Image = CType(resources.GetObject("ts_verifica.Image"), System.Drawing.Image)
        Me.ts_verifica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_verifica.Name = "ts_verifica"
        Me.ts_verifica.Size = New System.Drawing.Size(23, 22)
        Me.ts_verifica.Text = "Verifica pilastro"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ts_CampocorrPilastro
        '
        Me.ts_CampocorrPilastro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_CampocorrPilastro.Image = CType(resources.GetObject("ts_CampocorrPilastro.Image"), System.Drawing.Image)
        Me.ts_CampocorrPilastro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_CampocorrPilastro.Name = "ts_CampocorrPilastro"
        Me.ts_CampocorrPilastro.Size = New System.Drawing.Size(23, 22)
        Me.ts_CampocorrPilastro.Text = "ToolStripButton1"
        Me.ts_CampocorrPilastro.ToolTipText = "Copia ferri e associa staffe del campo corrente all'intero pilastro."
        '
        'ts_sfondoN_B
        '
        Me.ts_sfondoN_B.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_sfondoN_B.Image = Global.My.Resources.Resources.m_sfondoN_B
        Me.ts_sfondoN_B.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_sfondoN_B.Name = "ts_sfondoN_B"
        Me.ts_sfondoN_B.Size = New System.Drawing.Size(23, 22)
        Me.ts_sfondoN_B.Text = "Bianco/Nero"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.azione_c})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 49)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(995, 25)
        Me.ToolStrip2.TabIndex = 5
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'azione_c
        '
        Me.azione_c.Name = "azione_c"
        Me.azione_c.Size = New System.Drawing.Size(120, 22)
        Me.azione_c.Text = "Inserisci un comando"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PanRelaz_c)
        Me.Panel1.Controls.Add(Me.PanInstab_c)
        Me.Panel1.Controls.Add(Me.PanStaffe_c)
        Me.Panel1.Controls.Add(Me.PanSollec_c)
        Me.Panel1.Controls.Add(Me.PanVis_c)
        Me.Panel1.Controls.Add(Me.PanDatiPil_c)
        Me.Panel1.Controls.Add(Me.PanGen_c)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(697, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(298, 455)
        Me.Panel1.TabIndex = 7
        '
        'PanRelaz_c
        '
        Me.PanRelaz_c.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanRelaz_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanRelaz_c.Controls.Add(Me.relMultEst_c)
        Me.PanRelaz_c.Controls.Add(Me.Label43)
        Me.PanRelaz_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanRelaz_c.Location = New System.Drawing.Point(0, 1048)
        Me.PanRelaz_c.Name = "PanRelaz_c"
        Me.PanRelaz_c.Size = New System.Drawing.Size(277, 76)
        Me.PanRelaz_c.TabIndex = 6
        Me.PanRelaz_c.Visible = False
        '
        'relMultEst_c
        '
        Me.relMultEst_c.AutoSize = True
        Me.relMultEst_c.Location = New System.Drawing.Point(9, 19)
        Me.relMultEst_c.Name = "relMultEst_c"
        Me.relMultEst_c.Size = New System.Drawing.Size(262, 17)
        Me.relMultEst_c.TabIndex = 36
        Me.relMultEst_c.Text = "Momenti ultimi - tabella estesa (solo con gerarchia)"
        Me.relMultEst_c.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(174, 13)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "Relazione di calcolo - opzioni"
        '
        'PanInstab_c
        '
        Me.PanInstab_c.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanInstab_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanInstab_c.Controls.Add(Me.instCurNomin_c)
        Me.PanInstab_c.Controls.Add(Me.Label31)
        Me.PanInstab_c.Controls.Add(Me.Label32)
        Me.PanInstab_c.Controls.Add(Me.instRigNomin_c)
        Me.PanInstab_c.Controls.Add(Me.instLamLim_c)
        Me.PanInstab_c.Controls.Add(Me.imperfGeom_c)
        Me.PanInstab_c.Controls.Add(Me.momsecondOrd_c)
        Me.PanInstab_c.Controls.Add(Me.Label33)
        Me.PanInstab_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanInstab_c.Location = New System.Drawing.Point(0, 956)
        Me.PanInstab_c.Name = "PanInstab_c"
        Me.PanInstab_c.Size = New System.Drawing.Size(277, 92)
        Me.PanInstab_c.TabIndex = 5
        Me.PanInstab_c.Visible = False
        '
        'instCurNomin_c
        '
        Me.instCurNomin_c.AutoSize = True
        Me.instCurNomin_c.Location = New System.Drawing.Point(116, 33)
        Me.instCurNomin_c.Name = "instCurNomin_c"
        Me.instCurNomin_c.Size = New System.Drawing.Size(137, 17)
        Me.instCurNomin_c.TabIndex = 42
        Me.instCurNomin_c.TabStop = True
        Me.instCurNomin_c.Text = "Usa curvatura nominale"
        Me.ToolTip1.SetToolTip(Me.instCurNomin_c, "Usa il metodo della curvatura nominale [EC2 5.8.8]")
        Me.instCurNomin_c.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(66, 18)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(19, 13)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "lim"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label32.Location = New System.Drawing.Point(50, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(19, 13)
        Me.Label32.TabIndex = 41
        Me.Label32.Text = "l"
        '
        'instRigNomin_c
        '
        Me.instRigNomin_c.AutoSize = True
        Me.instRigNomin_c.Location = New System.Drawing.Point(116, 16)
        Me.instRigNomin_c.Name = "instRigNomin_c"
        Me.instRigNomin_c.Size = New System.Drawing.Size(133, 17)
        Me.instRigNomin_c.TabIndex = 39
        Me.instRigNomin_c.TabStop = True
        Me.instRigNomin_c.Text = "Usa rigidezza nominale"
        Me.ToolTip1.SetToolTip(Me.instRigNomin_c, "Usa il metodo della rigidezza nominale [EC2 5.8.7]")
        Me.instRigNomin_c.UseVisualStyleBackColor = True
        '
        'instLamLim_c
        '
        Me.instLamLim_c.AutoSize = True
        Me.instLamLim_c.Location = New System.Drawing.Point(10, 16)
        Me.instLamLim_c.Name = "instLamLim_c"
        Me.instLamLim_c.Size = New System.Drawing.Size(44, 17)
        Me.instLamLim_c.TabIndex = 38
        Me.instLamLim_c.TabStop = True
        Me.instLamLim_c.Text = "Usa"
        Me.ToolTip1.SetToolTip(Me.instLamLim_c, "Usa il metodo della snellezza limite  [EC2 5.8.3.1]")
        Me.instLamLim_c.UseVisualStyleBackColor = True
        '
        'imperfGeom_c
        '
        Me.imperfGeom_c.AutoSize = True
        Me.imperfGeom_c.Checked = True
        Me.imperfGeom_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.imperfGeom_c.Location = New System.Drawing.Point(10, 68)
        Me.imperfGeom_c.Name = "imperfGeom_c"
        Me.imperfGeom_c.Size = New System.Drawing.Size(143, 17)
        Me.imperfGeom_c.TabIndex = 37
        Me.imperfGeom_c.Text = "Imperfezioni geometriche"
        Me.imperfGeom_c.UseVisualStyleBackColor = True
        '
        'momsecondOrd_c
        '
        Me.momsecondOrd_c.AutoSize = True
        Me.momsecondOrd_c.Checked = True
        Me.momsecondOrd_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.momsecondOrd_c.Location = New System.Drawing.Point(10, 50)
        Me.momsecondOrd_c.Name = "momsecondOrd_c"
        Me.momsecondOrd_c.Size = New System.Drawing.Size(173, 17)
        Me.momsecondOrd_c.TabIndex = 36
        Me.momsecondOrd_c.Text = "Aggiungi momenti del 2o ordine"
        Me.ToolTip1.SetToolTip(Me.momsecondOrd_c, "Solo per rigidezza o curvatura nominale")
        Me.momsecondOrd_c.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(220, 13)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "Instabilita' e imperfezioni geometriche"
        '
        'PanStaffe_c
        '
        Me.PanStaffe_c.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanStaffe_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanStaffe_c.Controls.Add(Me.Label34)
        Me.PanStaffe_c.Controls.Add(Me.Label35)
        Me.PanStaffe_c.Controls.Add(Me.man_attivo_c)
        Me.PanStaffe_c.Controls.Add(Me.nrobrZstt_c)
        Me.PanStaffe_c.Controls.Add(Me.nrobrYstt_c)
        Me.PanStaffe_c.Controls.Add(Me.nrobrZ_c)
        Me.PanStaffe_c.Controls.Add(Me.Label28)
        Me.PanStaffe_c.Controls.Add(Me.nrobrY_c)
        Me.PanStaffe_c.Controls.Add(Me.Label27)
        Me.PanStaffe_c.Controls.Add(Me.dupPzz_c)
        Me.PanStaffe_c.Controls.Add(Me.dupStT_c)
        Me.PanStaffe_c.Controls.Add(Me.Label21)
        Me.PanStaffe_c.Controls.Add(Me.modVer_c)
        Me.PanStaffe_c.Controls.Add(Me.coorVer_c)
        Me.PanStaffe_c.Controls.Add(Me.diaPzz_c)
        Me.PanStaffe_c.Controls.Add(Me.Label20)
        Me.PanStaffe_c.Controls.Add(Me.eliPzz_c)
        Me.PanStaffe_c.Controls.Add(Me.aggPzz_c)
        Me.PanStaffe_c.Controls.Add(Me.eliStT_c)
        Me.PanStaffe_c.Controls.Add(Me.aggStT_c)
        Me.PanStaffe_c.Controls.Add(Me.totPzz_c)
        Me.PanStaffe_c.Controls.Add(Me.totstt_c)
        Me.PanStaffe_c.Controls.Add(Me.Label19)
        Me.PanStaffe_c.Controls.Add(Me.staffaPzz_c)
        Me.PanStaffe_c.Controls.Add(Me.nroVer_c)
        Me.PanStaffe_c.Controls.Add(Me.Label18)
        Me.PanStaffe_c.Controls.Add(Me.passoCampo_c)
        Me.PanStaffe_c.Controls.Add(Me.Label17)
        Me.PanStaffe_c.Controls.Add(Me.diacampo_c)
        Me.PanStaffe_c.Controls.Add(Me.Label15)
        Me.PanStaffe_c.Controls.Add(Me.astaCampo_c)
        Me.PanStaffe_c.Controls.Add(Me.Label14)
        Me.PanStaffe_c.Controls.Add(Me.staffatipo_c)
        Me.PanStaffe_c.Controls.Add(Me.Label3)
        Me.PanStaffe_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanStaffe_c.Location = New System.Drawing.Point(0, 711)
        Me.PanStaffe_c.Name = "PanStaffe_c"
        Me.PanStaffe_c.Size = New System.Drawing.Size(277, 245)
        Me.PanStaffe_c.TabIndex = 2
        Me.PanStaffe_c.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(214, 98)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(26, 13)
        Me.Label34.TabIndex = 50
        Me.Label34.Text = "brZ:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(214, 76)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(26, 13)
        Me.Label35.TabIndex = 48
        Me.Label35.Text = "brY:"
        '
        'man_attivo_c
        '
        Me.man_attivo_c.Location = New System.Drawing.Point(64, 80)
        Me.man_attivo_c.Name = "man_attivo_c"
        Me.man_attivo_c.Size = New System.Drawing.Size(160, 20)
        Me.man_attivo_c.TabIndex = 52
        Me.man_attivo_c.Text = "nro bracci manuale       -->"
        Me.man_attivo_c.UseVisualStyleBackColor = True
        '
        'nrobrZstt_c
        '
        Me.nrobrZstt_c.Location = New System.Drawing.Point(240, 94)
        Me.nrobrZstt_c.Name = "nrobrZstt_c"
        Me.nrobrZstt_c.ReadOnly = True
        Me.nrobrZstt_c.Size = New System.Drawing.Size(22, 20)
        Me.nrobrZstt_c.TabIndex = 51
        Me.nrobrZstt_c.Text = "5"
        Me.ToolTip1.SetToolTip(Me.nrobrZstt_c, "staffa-tipo corrente: numero bracci Z")
        '
        'nrobrYstt_c
        '
        Me.nrobrYstt_c.Location = New System.Drawing.Point(240, 72)
        Me.nrobrYstt_c.Name = "nrobrYstt_c"
        Me.nrobrYstt_c.ReadOnly = True
        Me.nrobrYstt_c.Size = New System.Drawing.Size(22, 20)
        Me.nrobrYstt_c.TabIndex = 49
        Me.nrobrYstt_c.Text = "5"
        Me.ToolTip1.SetToolTip(Me.nrobrYstt_c, "staffa-tipo corrente: numero bracci Y")
        '
        'nrobrZ_c
        '
        Me.nrobrZ_c.Location = New System.Drawing.Point(238, 196)
        Me.nrobrZ_c.Name = "nrobrZ_c"
        Me.nrobrZ_c.ReadOnly = True
        Me.nrobrZ_c.Size = New System.Drawing.Size(22, 20)
        Me.nrobrZ_c.TabIndex = 47
        Me.nrobrZ_c.Text = "5"
        Me.ToolTip1.SetToolTip(Me.nrobrZ_c, "pezzo corrente: numero bracci Z")
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(212, 200)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(26, 13)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "brZ:"
        '
        'nrobrY_c
        '
        Me.nrobrY_c.Location = New System.Drawing.Point(238, 174)
        Me.nrobrY_c.Name = "nrobrY_c"
        Me.nrobrY_c.ReadOnly = True
        Me.nrobrY_c.Size = New System.Drawing.Size(22, 20)
        Me.nrobrY_c.TabIndex = 45
        Me.nrobrY_c.Text = "5"
        Me.ToolTip1.SetToolTip(Me.nrobrY_c, "pezzo corrente: numero bracci Y")
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(212, 178)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(26, 13)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "brY:"
        '
        'dupPzz_c
        '
        Me.dupPzz_c.Location = New System.Drawing.Point(160, 106)
        Me.dupPzz_c.Name = "dupPzz_c"
        Me.dupPzz_c.Size = New System.Drawing.Size(22, 20)
        Me.dupPzz_c.TabIndex = 43
        Me.dupPzz_c.Text = "D"
        Me.ToolTip1.SetToolTip(Me.dupPzz_c, "Duplica il pezzo corrente")
        Me.dupPzz_c.UseVisualStyleBackColor = True
        '
        'dupStT_c
        '
        Me.dupStT_c.Location = New System.Drawing.Point(160, 54)
        Me.dupStT_c.Name = "dupStT_c"
        Me.dupStT_c.Size = New System.Drawing.Size(22, 20)
        Me.dupStT_c.TabIndex = 42
        Me.dupStT_c.Text = "D"
        Me.ToolTip1.SetToolTip(Me.dupStT_c, "Duplica la staffa-tipo corrente e l'associa al campo corrente")
        Me.dupStT_c.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(84, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 13)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "diametro"
        '
        'modVer_c
        '
        Me.modVer_c.Location = New System.Drawing.Point(212, 150)
        Me.modVer_c.Name = "modVer_c"
        Me.modVer_c.Size = New System.Drawing.Size(50, 20)
        Me.modVer_c.TabIndex = 40
        Me.modVer_c.Text = "M"
        Me.modVer_c.UseVisualStyleBackColor = True
        '
        'coorVer_c
        '
        Me.coorVer_c.BackColor = System.Drawing.SystemColors.Control
        Me.coorVer_c.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.coorVer_c.Location = New System.Drawing.Point(4, 152)
        Me.coorVer_c.Multiline = True
        Me.coorVer_c.Name = "coorVer_c"
        Me.coorVer_c.ReadOnly = True
        Me.coorVer_c.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.coorVer_c.Size = New System.Drawing.Size(202, 80)
        Me.coorVer_c.TabIndex = 39
        Me.coorVer_c.Text = "  |  Z   |  Y   |  R   |"
        '
        'diaPzz_c
        '
        Me.diaPzz_c.Location = New System.Drawing.Point(176, 130)
        Me.diaPzz_c.Name = "diaPzz_c"
        Me.diaPzz_c.Size = New System.Drawing.Size(30, 20)
        Me.diaPzz_c.TabIndex = 38
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(102, 134)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(66, 13)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "diam. pezzo:"
        '
        'eliPzz_c
        '
        Me.eliPzz_c.Location = New System.Drawing.Point(184, 106)
        Me.eliPzz_c.Name = "eliPzz_c"
        Me.eliPzz_c.Size = New System.Drawing.Size(22, 20)
        Me.eliPzz_c.TabIndex = 36
        Me.eliPzz_c.Text = "E"
        Me.ToolTip1.SetToolTip(Me.eliPzz_c, "Elimina il pezzo corrente")
        Me.eliPzz_c.UseVisualStyleBackColor = True
        '
        'aggPzz_c
        '
        Me.aggPzz_c.Location = New System.Drawing.Point(136, 106)
        Me.aggPzz_c.Name = "aggPzz_c"
        Me.aggPzz_c.Size = New System.Drawing.Size(22, 20)
        Me.aggPzz_c.TabIndex = 35
        Me.aggPzz_c.Text = "A"
        Me.ToolTip1.SetToolTip(Me.aggPzz_c, "Aggiunge un pezzo-staffa alla staffa-tipo corrente")
        Me.aggPzz_c.UseVisualStyleBackColor = True
        '
        'eliStT_c
        '
        Me.eliStT_c.Location = New System.Drawing.Point(184, 54)
        Me.eliStT_c.Name = "eliStT_c"
        Me.eliStT_c.Size = New System.Drawing.Size(22, 20)
        Me.eliStT_c.TabIndex = 34
        Me.eliStT_c.Text = "E"
        Me.ToolTip1.SetToolTip(Me.eliStT_c, "Elimina la staffa-tipo corrente")
        Me.eliStT_c.UseVisualStyleBackColor = True
        '
        'aggStT_c
        '
        Me.aggStT_c.Location = New System.Drawing.Point(136, 54)
        Me.aggStT_c.Name = "aggStT_c"
        Me.aggStT_c.Size = New System.Drawing.Size(22, 20)
        Me.aggStT_c.TabIndex = 33
        Me.aggStT_c.Text = "A"
        Me.ToolTip1.SetToolTip(Me.aggStT_c, "Aggiunge una staffa-tipo vuota e l'associa al campo corrente")
        Me.aggStT_c.UseVisualStyleBackColor = True
        '
        'totPzz_c
        '
        Me.totPzz_c.AutoSize = True
        Me.totPzz_c.Location = New System.Drawing.Point(112, 108)
        Me.totPzz_c.Name = "totPzz_c"
        Me.totPzz_c.Size = New System.Drawing.Size(22, 13)
        Me.totPzz_c.TabIndex = 32
        Me.totPzz_c.Text = "( 0)"
        '
        'totstt_c
        '
        Me.totstt_c.AutoSize = True
        Me.totstt_c.Location = New System.Drawing.Point(112, 58)
        Me.totstt_c.Name = "totstt_c"
        Me.totstt_c.Size = New System.Drawing.Size(22, 13)
        Me.totstt_c.TabIndex = 31
        Me.totstt_c.Text = "( 0)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(4, 110)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Pezzo"
        '
        'staffaPzz_c
        '
        Me.staffaPzz_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.staffaPzz_c.FormattingEnabled = True
        Me.staffaPzz_c.Location = New System.Drawing.Point(64, 106)
        Me.staffaPzz_c.Name = "staffaPzz_c"
        Me.staffaPzz_c.Size = New System.Drawing.Size(42, 21)
        Me.staffaPzz_c.TabIndex = 29
        '
        'nroVer_c
        '
        Me.nroVer_c.Location = New System.Drawing.Point(64, 130)
        Me.nroVer_c.Name = "nroVer_c"
        Me.nroVer_c.ReadOnly = True
        Me.nroVer_c.Size = New System.Drawing.Size(28, 20)
        Me.nroVer_c.TabIndex = 28
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(4, 134)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "nro vertici:"
        '
        'passoCampo_c
        '
        Me.passoCampo_c.Location = New System.Drawing.Point(234, 20)
        Me.passoCampo_c.Name = "passoCampo_c"
        Me.passoCampo_c.Size = New System.Drawing.Size(30, 20)
        Me.passoCampo_c.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(190, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "passo"
        '
        'diacampo_c
        '
        Me.diacampo_c.Location = New System.Drawing.Point(138, 20)
        Me.diacampo_c.Name = "diacampo_c"
        Me.diacampo_c.Size = New System.Drawing.Size(30, 20)
        Me.diacampo_c.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(4, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "CAMPO:"
        '
        'astaCampo_c
        '
        Me.astaCampo_c.AutoSize = True
        Me.astaCampo_c.Location = New System.Drawing.Point(88, 2)
        Me.astaCampo_c.Name = "astaCampo_c"
        Me.astaCampo_c.Size = New System.Drawing.Size(99, 13)
        Me.astaCampo_c.TabIndex = 22
        Me.astaCampo_c.Text = "Asta: 1 - Campo: inf"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "StaffaTipo"
        '
        'staffatipo_c
        '
        Me.staffatipo_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.staffatipo_c.FormattingEnabled = True
        Me.staffatipo_c.Location = New System.Drawing.Point(64, 54)
        Me.staffatipo_c.Name = "staffatipo_c"
        Me.staffatipo_c.Size = New System.Drawing.Size(42, 21)
        Me.staffatipo_c.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Staffe"
        '
        'PanSollec_c
        '
        Me.PanSollec_c.AutoSize = True
        Me.PanSollec_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanSollec_c.Controls.Add(Me.DInorMax_c)
        Me.PanSollec_c.Controls.Add(Me.DInorMin_c)
        Me.PanSollec_c.Controls.Add(Me.DIscalaDifferenziata_c)
        Me.PanSollec_c.Controls.Add(Me.DIpuntiSol_c)
        Me.PanSollec_c.Controls.Add(Me.Label38)
        Me.PanSollec_c.Controls.Add(Me.Label37)
        Me.PanSollec_c.Controls.Add(Me.DIpunticontorno_c)
        Me.PanSollec_c.Controls.Add(Me.DIcalc_c)
        Me.PanSollec_c.Controls.Add(Me.Label36)
        Me.PanSollec_c.Controls.Add(Me.unoDI_c)
        Me.PanSollec_c.Controls.Add(Me.diagInt_c)
        Me.PanSollec_c.Controls.Add(Me.solMzd_c)
        Me.PanSollec_c.Controls.Add(Me.Label29)
        Me.PanSollec_c.Controls.Add(Me.lamlimTesto_c)
        Me.PanSollec_c.Controls.Add(Me.percLimArm_c)
        Me.PanSollec_c.Controls.Add(Me.lamLim_c)
        Me.PanSollec_c.Controls.Add(Me.Label26)
        Me.PanSollec_c.Controls.Add(Me.Label25)
        Me.PanSollec_c.Controls.Add(Me.percarm_c)
        Me.PanSollec_c.Controls.Add(Me.vedgerarchia_c)
        Me.PanSollec_c.Controls.Add(Me.vrsd_c)
        Me.PanSollec_c.Controls.Add(Me.multimi_c)
        Me.PanSollec_c.Controls.Add(Me.vrcd_c)
        Me.PanSollec_c.Controls.Add(Me.vrdcs_c)
        Me.PanSollec_c.Controls.Add(Me.solVzd_c)
        Me.PanSollec_c.Controls.Add(Me.solVyd_c)
        Me.PanSollec_c.Controls.Add(Me.Label22)
        Me.PanSollec_c.Controls.Add(Me.unoperarm_c)
        Me.PanSollec_c.Controls.Add(Me.unolambda_c)
        Me.PanSollec_c.Controls.Add(Me.unodefor_c)
        Me.PanSollec_c.Controls.Add(Me.unomzd_c)
        Me.PanSollec_c.Controls.Add(Me.unomyd_c)
        Me.PanSollec_c.Controls.Add(Me.unotd_c)
        Me.PanSollec_c.Controls.Add(Me.unovzd_c)
        Me.PanSollec_c.Controls.Add(Me.unovyd_c)
        Me.PanSollec_c.Controls.Add(Me.unoNd_c)
        Me.PanSollec_c.Controls.Add(Me.lambda_c)
        Me.PanSollec_c.Controls.Add(Me.solscala_c)
        Me.PanSollec_c.Controls.Add(Me.Label10)
        Me.PanSollec_c.Controls.Add(Me.Label9)
        Me.PanSollec_c.Controls.Add(Me.nmaxSisma_c)
        Me.PanSollec_c.Controls.Add(Me.Label12)
        Me.PanSollec_c.Controls.Add(Me.deform_c)
        Me.PanSollec_c.Controls.Add(Me.Label11)
        Me.PanSollec_c.Controls.Add(Me.vissesevi_c)
        Me.PanSollec_c.Controls.Add(Me.vissescor_c)
        Me.PanSollec_c.Controls.Add(Me.vissestut_c)
        Me.PanSollec_c.Controls.Add(Me.soltest_c)
        Me.PanSollec_c.Controls.Add(Me.solMyd_c)
        Me.PanSollec_c.Controls.Add(Me.solTd_c)
        Me.PanSollec_c.Controls.Add(Me.solNd_c)
        Me.PanSollec_c.Controls.Add(Me.solsest_c)
        Me.PanSollec_c.Controls.Add(Me.solCas_c)
        Me.PanSollec_c.Controls.Add(Me.solvis_c)
        Me.PanSollec_c.Controls.Add(Me.Label8)
        Me.PanSollec_c.Controls.Add(Me.Label23)
        Me.PanSollec_c.Controls.Add(Me.Label24)
        Me.PanSollec_c.Controls.Add(Me.Panel2)
        Me.PanSollec_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanSollec_c.Location = New System.Drawing.Point(0, 379)
        Me.PanSollec_c.Name = "PanSollec_c"
        Me.PanSollec_c.Size = New System.Drawing.Size(277, 332)
        Me.PanSollec_c.TabIndex = 4
        Me.PanSollec_c.Visible = False
        '
        'DInorMax_c
        '
        Me.DInorMax_c.AutoSize = True
        Me.DInorMax_c.Checked = True
        Me.DInorMax_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DInorMax_c.Location = New System.Drawing.Point(156, 194)
        Me.DInorMax_c.Name = "DInorMax_c"
        Me.DInorMax_c.Size = New System.Drawing.Size(53, 17)
        Me.DInorMax_c.TabIndex = 65
        Me.DInorMax_c.Text = "Nmax"
        Me.DInorMax_c.UseVisualStyleBackColor = True
        '
        'DInorMin_c
        '
        Me.DInorMin_c.AutoSize = True
        Me.DInorMin_c.Checked = True
        Me.DInorMin_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DInorMin_c.Location = New System.Drawing.Point(104, 194)
        Me.DInorMin_c.Name = "DInorMin_c"
        Me.DInorMin_c.Size = New System.Drawing.Size(50, 17)
        Me.DInorMin_c.TabIndex = 64
        Me.DInorMin_c.Text = "Nmin"
        Me.DInorMin_c.UseVisualStyleBackColor = True
        '
        'DIscalaDifferenziata_c
        '
        Me.DIscalaDifferenziata_c.AutoSize = True
        Me.DIscalaDifferenziata_c.Checked = True
        Me.DIscalaDifferenziata_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DIscalaDifferenziata_c.Location = New System.Drawing.Point(130, 310)
        Me.DIscalaDifferenziata_c.Name = "DIscalaDifferenziata_c"
        Me.DIscalaDifferenziata_c.Size = New System.Drawing.Size(41, 17)
        Me.DIscalaDifferenziata_c.TabIndex = 63
        Me.DIscalaDifferenziata_c.Text = "SD"
        Me.ToolTip1.SetToolTip(Me.DIscalaDifferenziata_c, "Scale differenziate asta per asta")
        Me.DIscalaDifferenziata_c.UseVisualStyleBackColor = True
        '
        'DIpuntiSol_c
        '
        Me.DIpuntiSol_c.AutoSize = True
        Me.DIpuntiSol_c.Checked = True
        Me.DIpuntiSol_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DIpuntiSol_c.Location = New System.Drawing.Point(212, 194)
        Me.DIpuntiSol_c.Name = "DIpuntiSol_c"
        Me.DIpuntiSol_c.Size = New System.Drawing.Size(50, 17)
        Me.DIpuntiSol_c.TabIndex = 62
        Me.DIpuntiSol_c.Text = "Punti"
        Me.DIpuntiSol_c.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(78, 194)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(24, 13)
        Me.Label38.TabIndex = 61
        Me.Label38.Text = "|--->"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 312)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(67, 13)
        Me.Label37.TabIndex = 59
        Me.Label37.Text = "diag. interaz."
        '
        'DIpunticontorno_c
        '
        Me.DIpunticontorno_c.AutoSize = True
        Me.DIpunticontorno_c.Location = New System.Drawing.Point(80, 310)
        Me.DIpunticontorno_c.Name = "DIpunticontorno_c"
        Me.DIpunticontorno_c.Size = New System.Drawing.Size(40, 17)
        Me.DIpunticontorno_c.TabIndex = 58
        Me.DIpunticontorno_c.Text = "PC"
        Me.ToolTip1.SetToolTip(Me.DIpunticontorno_c, "Disegna i punti del contorno.")
        Me.DIpunticontorno_c.UseVisualStyleBackColor = True
        '
        'DIcalc_c
        '
        Me.DIcalc_c.AutoSize = True
        Me.DIcalc_c.Location = New System.Drawing.Point(4, 16)
        Me.DIcalc_c.Name = "DIcalc_c"
        Me.DIcalc_c.Size = New System.Drawing.Size(248, 17)
        Me.DIcalc_c.TabIndex = 57
        Me.DIcalc_c.Text = "Genera diagrammi d'interazione ad ogni calcolo"
        Me.ToolTip1.SetToolTip(Me.DIcalc_c, "Diagrammi d'interazione")
        Me.DIcalc_c.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label36.Location = New System.Drawing.Point(6, 258)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(163, 13)
        Me.Label36.TabIndex = 56
        Me.Label36.Text = "OPZIONI DI VISUALIZZAZIONE"
        '
        'unoDI_c
        '
        Me.unoDI_c.AutoSize = True
        Me.unoDI_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unoDI_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unoDI_c.ForeColor = System.Drawing.Color.Blue
        Me.unoDI_c.Location = New System.Drawing.Point(10, 194)
        Me.unoDI_c.Name = "unoDI_c"
        Me.unoDI_c.Size = New System.Drawing.Size(15, 14)
        Me.unoDI_c.TabIndex = 55
        Me.unoDI_c.Text = ">"
        '
        'diagInt_c
        '
        Me.diagInt_c.Enabled = False
        Me.diagInt_c.Location = New System.Drawing.Point(26, 194)
        Me.diagInt_c.Name = "diagInt_c"
        Me.diagInt_c.Size = New System.Drawing.Size(44, 17)
        Me.diagInt_c.TabIndex = 54
        Me.diagInt_c.Text = "DI"
        Me.ToolTip1.SetToolTip(Me.diagInt_c, "Diagrammi d'interazione")
        Me.diagInt_c.UseVisualStyleBackColor = True
        '
        'solMzd_c
        '
        Me.solMzd_c.Checked = True
        Me.solMzd_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.solMzd_c.Location = New System.Drawing.Point(26, 160)
        Me.solMzd_c.Name = "solMzd_c"
        Me.solMzd_c.Size = New System.Drawing.Size(44, 17)
        Me.solMzd_c.TabIndex = 15
        Me.solMzd_c.Text = "Mzd"
        Me.solMzd_c.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(78, 178)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 13)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "|--->"
        '
        'lamlimTesto_c
        '
        Me.lamlimTesto_c.Location = New System.Drawing.Point(134, 220)
        Me.lamlimTesto_c.Name = "lamlimTesto_c"
        Me.lamlimTesto_c.Size = New System.Drawing.Size(19, 13)
        Me.lamlimTesto_c.TabIndex = 34
        Me.lamlimTesto_c.Text = "lim"
        '
        'percLimArm_c
        '
        Me.percLimArm_c.Location = New System.Drawing.Point(106, 234)
        Me.percLimArm_c.Name = "percLimArm_c"
        Me.percLimArm_c.Size = New System.Drawing.Size(64, 17)
        Me.percLimArm_c.TabIndex = 35
        Me.percLimArm_c.Text = "% fer lim"
        Me.percLimArm_c.UseVisualStyleBackColor = True
        '
        'lamLim_c
        '
        Me.lamLim_c.Checked = True
        Me.lamLim_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.lamLim_c.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lamLim_c.Location = New System.Drawing.Point(106, 216)
        Me.lamLim_c.Name = "lamLim_c"
        Me.lamLim_c.Size = New System.Drawing.Size(64, 20)
        Me.lamLim_c.TabIndex = 33
        Me.lamLim_c.Text = "l"
        Me.lamLim_c.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(78, 234)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(24, 13)
        Me.Label26.TabIndex = 51
        Me.Label26.Text = "|--->"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(78, 218)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 13)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "|--->"
        '
        'percarm_c
        '
        Me.percarm_c.Location = New System.Drawing.Point(26, 234)
        Me.percarm_c.Name = "percarm_c"
        Me.percarm_c.Size = New System.Drawing.Size(52, 17)
        Me.percarm_c.TabIndex = 26
        Me.percarm_c.Text = "%fer"
        Me.percarm_c.UseVisualStyleBackColor = True
        '
        'vedgerarchia_c
        '
        Me.vedgerarchia_c.BackColor = System.Drawing.SystemColors.Control
        Me.vedgerarchia_c.Checked = True
        Me.vedgerarchia_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.vedgerarchia_c.Location = New System.Drawing.Point(154, 110)
        Me.vedgerarchia_c.Name = "vedgerarchia_c"
        Me.vedgerarchia_c.Size = New System.Drawing.Size(51, 17)
        Me.vedgerarchia_c.TabIndex = 30
        Me.vedgerarchia_c.Text = "Vger."
        Me.vedgerarchia_c.UseVisualStyleBackColor = False
        '
        'vrsd_c
        '
        Me.vrsd_c.AutoSize = True
        Me.vrsd_c.Location = New System.Drawing.Point(154, 94)
        Me.vrsd_c.Name = "vrsd_c"
        Me.vrsd_c.Size = New System.Drawing.Size(52, 17)
        Me.vrsd_c.TabIndex = 28
        Me.vrsd_c.Text = "VRsd"
        Me.vrsd_c.UseVisualStyleBackColor = True
        '
        'multimi_c
        '
        Me.multimi_c.AutoSize = True
        Me.multimi_c.Location = New System.Drawing.Point(104, 148)
        Me.multimi_c.Name = "multimi_c"
        Me.multimi_c.Size = New System.Drawing.Size(61, 17)
        Me.multimi_c.TabIndex = 25
        Me.multimi_c.Text = "M ultimi"
        Me.multimi_c.UseVisualStyleBackColor = True
        '
        'vrcd_c
        '
        Me.vrcd_c.Location = New System.Drawing.Point(104, 110)
        Me.vrcd_c.Name = "vrcd_c"
        Me.vrcd_c.Size = New System.Drawing.Size(53, 17)
        Me.vrcd_c.TabIndex = 29
        Me.vrcd_c.Text = "VRcd"
        Me.vrcd_c.UseVisualStyleBackColor = True
        '
        'vrdcs_c
        '
        Me.vrdcs_c.BackColor = System.Drawing.SystemColors.Control
        Me.vrdcs_c.Location = New System.Drawing.Point(104, 94)
        Me.vrdcs_c.Name = "vrdcs_c"
        Me.vrdcs_c.Size = New System.Drawing.Size(52, 17)
        Me.vrdcs_c.TabIndex = 27
        Me.vrdcs_c.Text = "VRd"
        Me.vrdcs_c.UseVisualStyleBackColor = False
        '
        'solVzd_c
        '
        Me.solVzd_c.Location = New System.Drawing.Point(26, 112)
        Me.solVzd_c.Name = "solVzd_c"
        Me.solVzd_c.Size = New System.Drawing.Size(44, 17)
        Me.solVzd_c.TabIndex = 12
        Me.solVzd_c.Text = "Vzd"
        Me.solVzd_c.UseVisualStyleBackColor = True
        '
        'solVyd_c
        '
        Me.solVyd_c.Location = New System.Drawing.Point(26, 96)
        Me.solVyd_c.Name = "solVyd_c"
        Me.solVyd_c.Size = New System.Drawing.Size(44, 17)
        Me.solVyd_c.TabIndex = 11
        Me.solVyd_c.Text = "Vyd"
        Me.solVyd_c.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(78, 102)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 13)
        Me.Label22.TabIndex = 47
        Me.Label22.Text = "|--->"
        '
        'unoperarm_c
        '
        Me.unoperarm_c.AutoSize = True
        Me.unoperarm_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unoperarm_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unoperarm_c.ForeColor = System.Drawing.Color.Blue
        Me.unoperarm_c.Location = New System.Drawing.Point(10, 234)
        Me.unoperarm_c.Name = "unoperarm_c"
        Me.unoperarm_c.Size = New System.Drawing.Size(15, 14)
        Me.unoperarm_c.TabIndex = 46
        Me.unoperarm_c.Text = ">"
        '
        'unolambda_c
        '
        Me.unolambda_c.AutoSize = True
        Me.unolambda_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unolambda_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unolambda_c.ForeColor = System.Drawing.Color.Blue
        Me.unolambda_c.Location = New System.Drawing.Point(10, 218)
        Me.unolambda_c.Name = "unolambda_c"
        Me.unolambda_c.Size = New System.Drawing.Size(15, 14)
        Me.unolambda_c.TabIndex = 45
        Me.unolambda_c.Text = ">"
        '
        'unodefor_c
        '
        Me.unodefor_c.AutoSize = True
        Me.unodefor_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unodefor_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unodefor_c.ForeColor = System.Drawing.Color.Blue
        Me.unodefor_c.Location = New System.Drawing.Point(10, 176)
        Me.unodefor_c.Name = "unodefor_c"
        Me.unodefor_c.Size = New System.Drawing.Size(15, 14)
        Me.unodefor_c.TabIndex = 44
        Me.unodefor_c.Text = ">"
        '
        'unomzd_c
        '
        Me.unomzd_c.AutoSize = True
        Me.unomzd_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unomzd_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unomzd_c.ForeColor = System.Drawing.Color.Blue
        Me.unomzd_c.Location = New System.Drawing.Point(10, 160)
        Me.unomzd_c.Name = "unomzd_c"
        Me.unomzd_c.Size = New System.Drawing.Size(15, 14)
        Me.unomzd_c.TabIndex = 43
        Me.unomzd_c.Text = ">"
        '
        'unomyd_c
        '
        Me.unomyd_c.AutoSize = True
        Me.unomyd_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unomyd_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unomyd_c.ForeColor = System.Drawing.Color.Blue
        Me.unomyd_c.Location = New System.Drawing.Point(10, 144)
        Me.unomyd_c.Name = "unomyd_c"
        Me.unomyd_c.Size = New System.Drawing.Size(15, 14)
        Me.unomyd_c.TabIndex = 42
        Me.unomyd_c.Text = ">"
        '
        'unotd_c
        '
        Me.unotd_c.AutoSize = True
        Me.unotd_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unotd_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unotd_c.ForeColor = System.Drawing.Color.Blue
        Me.unotd_c.Location = New System.Drawing.Point(10, 128)
        Me.unotd_c.Name = "unotd_c"
        Me.unotd_c.Size = New System.Drawing.Size(15, 14)
        Me.unotd_c.TabIndex = 41
        Me.unotd_c.Text = ">"
        '
        'unovzd_c
        '
        Me.unovzd_c.AutoSize = True
        Me.unovzd_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unovzd_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unovzd_c.ForeColor = System.Drawing.Color.Blue
        Me.unovzd_c.Location = New System.Drawing.Point(10, 112)
        Me.unovzd_c.Name = "unovzd_c"
        Me.unovzd_c.Size = New System.Drawing.Size(15, 14)
        Me.unovzd_c.TabIndex = 40
        Me.unovzd_c.Text = ">"
        '
        'unovyd_c
        '
        Me.unovyd_c.AutoSize = True
        Me.unovyd_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unovyd_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unovyd_c.ForeColor = System.Drawing.Color.Blue
        Me.unovyd_c.Location = New System.Drawing.Point(10, 96)
        Me.unovyd_c.Name = "unovyd_c"
        Me.unovyd_c.Size = New System.Drawing.Size(15, 14)
        Me.unovyd_c.TabIndex = 39
        Me.unovyd_c.Text = ">"
        '
        'unoNd_c
        '
        Me.unoNd_c.AutoSize = True
        Me.unoNd_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.unoNd_c.Font = New System.Drawing.Font("OCR A Extended", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unoNd_c.ForeColor = System.Drawing.Color.Blue
        Me.unoNd_c.Location = New System.Drawing.Point(10, 80)
        Me.unoNd_c.Name = "unoNd_c"
        Me.unoNd_c.Size = New System.Drawing.Size(15, 14)
        Me.unoNd_c.TabIndex = 38
        Me.unoNd_c.Text = ">"
        '
        'lambda_c
        '
        Me.lambda_c.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lambda_c.Location = New System.Drawing.Point(26, 216)
        Me.lambda_c.Name = "lambda_c"
        Me.lambda_c.Size = New System.Drawing.Size(52, 20)
        Me.lambda_c.TabIndex = 32
        Me.lambda_c.Text = "l"
        Me.lambda_c.UseVisualStyleBackColor = True
        '
        'solscala_c
        '
        Me.solscala_c.AutoSize = True
        Me.solscala_c.Checked = True
        Me.solscala_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.solscala_c.Location = New System.Drawing.Point(130, 294)
        Me.solscala_c.Name = "solscala_c"
        Me.solscala_c.Size = New System.Drawing.Size(51, 17)
        Me.solscala_c.TabIndex = 31
        Me.solscala_c.Text = "scala"
        Me.solscala_c.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(190, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "sest:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(0, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "caso:"
        '
        'nmaxSisma_c
        '
        Me.nmaxSisma_c.AutoSize = True
        Me.nmaxSisma_c.Location = New System.Drawing.Point(104, 78)
        Me.nmaxSisma_c.Name = "nmaxSisma_c"
        Me.nmaxSisma_c.Size = New System.Drawing.Size(53, 17)
        Me.nmaxSisma_c.TabIndex = 24
        Me.nmaxSisma_c.Text = "Nmax"
        Me.nmaxSisma_c.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 296)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "attiva :"
        '
        'deform_c
        '
        Me.deform_c.AutoSize = True
        Me.deform_c.Checked = True
        Me.deform_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.deform_c.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.deform_c.Location = New System.Drawing.Point(26, 174)
        Me.deform_c.Name = "deform_c"
        Me.deform_c.Size = New System.Drawing.Size(55, 24)
        Me.deform_c.TabIndex = 22
        Me.deform_c.Text = "e-s"
        Me.deform_c.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 278)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "sestetti :"
        '
        'vissesevi_c
        '
        Me.vissesevi_c.AutoSize = True
        Me.vissesevi_c.Location = New System.Drawing.Point(130, 276)
        Me.vissesevi_c.Name = "vissesevi_c"
        Me.vissesevi_c.Size = New System.Drawing.Size(47, 17)
        Me.vissesevi_c.TabIndex = 20
        Me.vissesevi_c.Text = "TQC"
        Me.ToolTip1.SetToolTip(Me.vissesevi_c, "tutti - quote corrente")
        Me.vissesevi_c.UseVisualStyleBackColor = True
        '
        'vissescor_c
        '
        Me.vissescor_c.AutoSize = True
        Me.vissescor_c.Location = New System.Drawing.Point(178, 276)
        Me.vissescor_c.Name = "vissescor_c"
        Me.vissescor_c.Size = New System.Drawing.Size(48, 17)
        Me.vissescor_c.TabIndex = 19
        Me.vissescor_c.Text = "COR"
        Me.ToolTip1.SetToolTip(Me.vissescor_c, "solo sestetto corrente")
        Me.vissescor_c.UseVisualStyleBackColor = True
        '
        'vissestut_c
        '
        Me.vissestut_c.AutoSize = True
        Me.vissestut_c.Checked = True
        Me.vissestut_c.Location = New System.Drawing.Point(80, 276)
        Me.vissestut_c.Name = "vissestut_c"
        Me.vissestut_c.Size = New System.Drawing.Size(49, 17)
        Me.vissestut_c.TabIndex = 18
        Me.vissestut_c.TabStop = True
        Me.vissestut_c.Text = "TQM"
        Me.ToolTip1.SetToolTip(Me.vissestut_c, "tutti - quote massimi")
        Me.vissestut_c.UseVisualStyleBackColor = True
        '
        'soltest_c
        '
        Me.soltest_c.AutoSize = True
        Me.soltest_c.Checked = True
        Me.soltest_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.soltest_c.Location = New System.Drawing.Point(80, 294)
        Me.soltest_c.Name = "soltest_c"
        Me.soltest_c.Size = New System.Drawing.Size(53, 17)
        Me.soltest_c.TabIndex = 16
        Me.soltest_c.Text = "quote"
        Me.soltest_c.UseVisualStyleBackColor = True
        '
        'solMyd_c
        '
        Me.solMyd_c.Checked = True
        Me.solMyd_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.solMyd_c.Location = New System.Drawing.Point(26, 144)
        Me.solMyd_c.Name = "solMyd_c"
        Me.solMyd_c.Size = New System.Drawing.Size(44, 17)
        Me.solMyd_c.TabIndex = 14
        Me.solMyd_c.Text = "Myd"
        Me.solMyd_c.UseVisualStyleBackColor = True
        '
        'solTd_c
        '
        Me.solTd_c.Location = New System.Drawing.Point(26, 128)
        Me.solTd_c.Name = "solTd_c"
        Me.solTd_c.Size = New System.Drawing.Size(44, 17)
        Me.solTd_c.TabIndex = 13
        Me.solTd_c.Text = "Td"
        Me.solTd_c.UseVisualStyleBackColor = True
        '
        'solNd_c
        '
        Me.solNd_c.Checked = True
        Me.solNd_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.solNd_c.Location = New System.Drawing.Point(26, 80)
        Me.solNd_c.Name = "solNd_c"
        Me.solNd_c.Size = New System.Drawing.Size(44, 17)
        Me.solNd_c.TabIndex = 10
        Me.solNd_c.Text = "Nd"
        Me.solNd_c.UseVisualStyleBackColor = True
        '
        'solsest_c
        '
        Me.solsest_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.solsest_c.FormattingEnabled = True
        Me.solsest_c.Location = New System.Drawing.Point(222, 52)
        Me.solsest_c.Name = "solsest_c"
        Me.solsest_c.Size = New System.Drawing.Size(40, 21)
        Me.solsest_c.TabIndex = 7
        '
        'solCas_c
        '
        Me.solCas_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.solCas_c.FormattingEnabled = True
        Me.solCas_c.Location = New System.Drawing.Point(34, 52)
        Me.solCas_c.Name = "solCas_c"
        Me.solCas_c.Size = New System.Drawing.Size(150, 21)
        Me.solCas_c.TabIndex = 5
        '
        'solvis_c
        '
        Me.solvis_c.AutoSize = True
        Me.solvis_c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.solvis_c.Location = New System.Drawing.Point(4, 32)
        Me.solvis_c.Name = "solvis_c"
        Me.solvis_c.Size = New System.Drawing.Size(247, 17)
        Me.solvis_c.TabIndex = 4
        Me.solvis_c.Text = "VISUALIZZA SOLLECITAZIONI E RISULTATI"
        Me.solvis_c.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(177, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Sollecitazioni agenti e risultati"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(78, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 13)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "|--->"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(78, 148)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 13)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "|--->"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.defmin_c)
        Me.Panel2.Controls.Add(Me.defmax_c)
        Me.Panel2.Location = New System.Drawing.Point(100, 174)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(138, 24)
        Me.Panel2.TabIndex = 52
        '
        'defmin_c
        '
        Me.defmin_c.AutoSize = True
        Me.defmin_c.BackColor = System.Drawing.Color.Transparent
        Me.defmin_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.defmin_c.Location = New System.Drawing.Point(4, 2)
        Me.defmin_c.Name = "defmin_c"
        Me.defmin_c.Size = New System.Drawing.Size(42, 17)
        Me.defmin_c.TabIndex = 20
        Me.defmin_c.Text = "Min"
        Me.defmin_c.UseVisualStyleBackColor = False
        '
        'defmax_c
        '
        Me.defmax_c.AutoSize = True
        Me.defmax_c.Checked = True
        Me.defmax_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.defmax_c.Location = New System.Drawing.Point(56, 2)
        Me.defmax_c.Name = "defmax_c"
        Me.defmax_c.Size = New System.Drawing.Size(45, 17)
        Me.defmax_c.TabIndex = 21
        Me.defmax_c.TabStop = True
        Me.defmax_c.Text = "Max"
        Me.defmax_c.UseVisualStyleBackColor = True
        '
        'PanVis_c
        '
        Me.PanVis_c.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanVis_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanVis_c.Controls.Add(Me.pezzistaffeaccorpati_c)
        Me.PanVis_c.Controls.Add(Me.infagg_nessuna_c)
        Me.PanVis_c.Controls.Add(Me.infagg_SchIns_c)
        Me.PanVis_c.Controls.Add(Me.infagg_staffatipo_c)
        Me.PanVis_c.Controls.Add(Me.Label40)
        Me.PanVis_c.Controls.Add(Me.passotrafer_c)
        Me.PanVis_c.Controls.Add(Me.coprUtVal_c)
        Me.PanVis_c.Controls.Add(Me.coprute_c)
        Me.PanVis_c.Controls.Add(Me.visDiaFer_c)
        Me.PanVis_c.Controls.Add(Me.Label30)
        Me.PanVis_c.Controls.Add(Me.tabellaRisultati_c)
        Me.PanVis_c.Controls.Add(Me.esplosicompatti_c)
        Me.PanVis_c.Controls.Add(Me.Label7)
        Me.PanVis_c.Controls.Add(Me.coprferri_c)
        Me.PanVis_c.Controls.Add(Me.coprstaffe_c)
        Me.PanVis_c.Controls.Add(Me.coprnetto_c)
        Me.PanVis_c.Controls.Add(Me.visver_c)
        Me.PanVis_c.Controls.Add(Me.Label6)
        Me.PanVis_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanVis_c.Location = New System.Drawing.Point(0, 202)
        Me.PanVis_c.Name = "PanVis_c"
        Me.PanVis_c.Size = New System.Drawing.Size(277, 177)
        Me.PanVis_c.TabIndex = 3
        '
        'pezzistaffeaccorpati_c
        '
        Me.pezzistaffeaccorpati_c.AutoSize = True
        Me.pezzistaffeaccorpati_c.Checked = True
        Me.pezzistaffeaccorpati_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.pezzistaffeaccorpati_c.Location = New System.Drawing.Point(136, 23)
        Me.pezzistaffeaccorpati_c.Name = "pezzistaffeaccorpati_c"
        Me.pezzistaffeaccorpati_c.Size = New System.Drawing.Size(129, 17)
        Me.pezzistaffeaccorpati_c.TabIndex = 36
        Me.pezzistaffeaccorpati_c.Text = "steffe: pezzi accorpati"
        Me.ToolTip1.SetToolTip(Me.pezzistaffeaccorpati_c, "Negli esplosi i pezzi-staffa uguali vengono accorpati")
        Me.pezzistaffeaccorpati_c.UseVisualStyleBackColor = True
        '
        'infagg_nessuna_c
        '
        Me.infagg_nessuna_c.AutoSize = True
        Me.infagg_nessuna_c.Checked = True
        Me.infagg_nessuna_c.Location = New System.Drawing.Point(24, 76)
        Me.infagg_nessuna_c.Name = "infagg_nessuna_c"
        Me.infagg_nessuna_c.Size = New System.Drawing.Size(65, 17)
        Me.infagg_nessuna_c.TabIndex = 35
        Me.infagg_nessuna_c.TabStop = True
        Me.infagg_nessuna_c.Text = "nessuna"
        Me.infagg_nessuna_c.UseVisualStyleBackColor = True
        '
        'infagg_SchIns_c
        '
        Me.infagg_SchIns_c.AutoSize = True
        Me.infagg_SchIns_c.Location = New System.Drawing.Point(24, 111)
        Me.infagg_SchIns_c.Name = "infagg_SchIns_c"
        Me.infagg_SchIns_c.Size = New System.Drawing.Size(108, 17)
        Me.infagg_SchIns_c.TabIndex = 34
        Me.infagg_SchIns_c.Text = "scheda instabilita'"
        Me.infagg_SchIns_c.UseVisualStyleBackColor = True
        '
        'infagg_staffatipo_c
        '
        Me.infagg_staffatipo_c.AutoSize = True
        Me.infagg_staffatipo_c.Location = New System.Drawing.Point(24, 94)
        Me.infagg_staffatipo_c.Name = "infagg_staffatipo_c"
        Me.infagg_staffatipo_c.Size = New System.Drawing.Size(71, 17)
        Me.infagg_staffatipo_c.TabIndex = 33
        Me.infagg_staffatipo_c.Text = "staffa-tipo"
        Me.infagg_staffatipo_c.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(7, 60)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(83, 13)
        Me.Label40.TabIndex = 32
        Me.Label40.Text = "Info aggiuntive :"
        '
        'passotrafer_c
        '
        Me.passotrafer_c.Location = New System.Drawing.Point(239, 148)
        Me.passotrafer_c.Name = "passotrafer_c"
        Me.passotrafer_c.Size = New System.Drawing.Size(27, 20)
        Me.passotrafer_c.TabIndex = 26
        Me.passotrafer_c.Text = "0"
        '
        'coprUtVal_c
        '
        Me.coprUtVal_c.Enabled = False
        Me.coprUtVal_c.Location = New System.Drawing.Point(239, 127)
        Me.coprUtVal_c.Name = "coprUtVal_c"
        Me.coprUtVal_c.Size = New System.Drawing.Size(28, 20)
        Me.coprUtVal_c.TabIndex = 31
        Me.coprUtVal_c.Text = "3"
        '
        'coprute_c
        '
        Me.coprute_c.AutoSize = True
        Me.coprute_c.Location = New System.Drawing.Point(162, 128)
        Me.coprute_c.Name = "coprute_c"
        Me.coprute_c.Size = New System.Drawing.Size(65, 17)
        Me.coprute_c.TabIndex = 30
        Me.coprute_c.Text = "utente  :"
        Me.coprute_c.UseVisualStyleBackColor = True
        '
        'visDiaFer_c
        '
        Me.visDiaFer_c.AutoSize = True
        Me.visDiaFer_c.Location = New System.Drawing.Point(136, 41)
        Me.visDiaFer_c.Name = "visDiaFer_c"
        Me.visDiaFer_c.Size = New System.Drawing.Size(133, 17)
        Me.visDiaFer_c.TabIndex = 29
        Me.visDiaFer_c.Text = "numero e diametro ferri"
        Me.visDiaFer_c.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(160, 149)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(82, 13)
        Me.Label30.TabIndex = 27
        Me.Label30.Text = "passo trappola :"
        '
        'tabellaRisultati_c
        '
        Me.tabellaRisultati_c.AutoSize = True
        Me.tabellaRisultati_c.Location = New System.Drawing.Point(8, 23)
        Me.tabellaRisultati_c.Name = "tabellaRisultati_c"
        Me.tabellaRisultati_c.Size = New System.Drawing.Size(92, 17)
        Me.tabellaRisultati_c.TabIndex = 9
        Me.tabellaRisultati_c.Text = "tabella risultati"
        Me.tabellaRisultati_c.UseVisualStyleBackColor = True
        '
        'esplosicompatti_c
        '
        Me.esplosicompatti_c.AutoSize = True
        Me.esplosicompatti_c.Checked = True
        Me.esplosicompatti_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.esplosicompatti_c.Location = New System.Drawing.Point(136, 5)
        Me.esplosicompatti_c.Name = "esplosicompatti_c"
        Me.esplosicompatti_c.Size = New System.Drawing.Size(101, 17)
        Me.esplosicompatti_c.TabIndex = 8
        Me.esplosicompatti_c.Text = "esplosi compatti"
        Me.esplosicompatti_c.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(143, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Copriferri :"
        '
        'coprferri_c
        '
        Me.coprferri_c.AutoSize = True
        Me.coprferri_c.Location = New System.Drawing.Point(162, 111)
        Me.coprferri_c.Name = "coprferri_c"
        Me.coprferri_c.Size = New System.Drawing.Size(107, 17)
        Me.coprferri_c.TabIndex = 6
        Me.coprferri_c.Text = "asse-ferri      (3.5)"
        Me.coprferri_c.UseVisualStyleBackColor = True
        '
        'coprstaffe_c
        '
        Me.coprstaffe_c.AutoSize = True
        Me.coprstaffe_c.Location = New System.Drawing.Point(162, 94)
        Me.coprstaffe_c.Name = "coprstaffe_c"
        Me.coprstaffe_c.Size = New System.Drawing.Size(107, 17)
        Me.coprstaffe_c.TabIndex = 5
        Me.coprstaffe_c.Text = "asse-staffe   (3.5)"
        Me.coprstaffe_c.UseVisualStyleBackColor = True
        '
        'coprnetto_c
        '
        Me.coprnetto_c.AutoSize = True
        Me.coprnetto_c.Location = New System.Drawing.Point(162, 76)
        Me.coprnetto_c.Name = "coprnetto_c"
        Me.coprnetto_c.Size = New System.Drawing.Size(107, 17)
        Me.coprnetto_c.TabIndex = 4
        Me.coprnetto_c.Text = "netto            (3.5)"
        Me.coprnetto_c.UseVisualStyleBackColor = True
        '
        'visver_c
        '
        Me.visver_c.AutoSize = True
        Me.visver_c.Checked = True
        Me.visver_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.visver_c.Location = New System.Drawing.Point(8, 41)
        Me.visver_c.Name = "visver_c"
        Me.visver_c.Size = New System.Drawing.Size(54, 17)
        Me.visver_c.TabIndex = 3
        Me.visver_c.Text = "vertici"
        Me.visver_c.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Visualizza"
        '
        'PanDatiPil_c
        '
        Me.PanDatiPil_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanDatiPil_c.Controls.Add(Me.c_muphi)
        Me.PanDatiPil_c.Controls.Add(Me.Label41)
        Me.PanDatiPil_c.Controls.Add(Me.c_ID_ele)
        Me.PanDatiPil_c.Controls.Add(Me.Label39)
        Me.PanDatiPil_c.Controls.Add(Me.calcolo_c)
        Me.PanDatiPil_c.Controls.Add(Me.mucima_c)
        Me.PanDatiPil_c.Controls.Add(Me.c_q)
        Me.PanDatiPil_c.Controls.Add(Me.labelQ)
        Me.PanDatiPil_c.Controls.Add(Me.Label16)
        Me.PanDatiPil_c.Controls.Add(Me.solpre_c)
        Me.PanDatiPil_c.Controls.Add(Me.Label13)
        Me.PanDatiPil_c.Controls.Add(Me.elemsecondario_c)
        Me.PanDatiPil_c.Controls.Add(Me.bassaduttilita_c)
        Me.PanDatiPil_c.Controls.Add(Me.bassaduttNogerarchia_c)
        Me.PanDatiPil_c.Controls.Add(Me.altaduttilita_c)
        Me.PanDatiPil_c.Controls.Add(Me.zonasismica_c)
        Me.PanDatiPil_c.Controls.Add(Me.Label1)
        Me.PanDatiPil_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanDatiPil_c.Location = New System.Drawing.Point(0, 76)
        Me.PanDatiPil_c.Name = "PanDatiPil_c"
        Me.PanDatiPil_c.Size = New System.Drawing.Size(277, 126)
        Me.PanDatiPil_c.TabIndex = 0
        '
        'c_muphi
        '
        Me.c_muphi.Location = New System.Drawing.Point(102, 41)
        Me.c_muphi.Name = "c_muphi"
        Me.c_muphi.ReadOnly = True
        Me.c_muphi.Size = New System.Drawing.Size(34, 20)
        Me.c_muphi.TabIndex = 35
        Me.c_muphi.Text = "1"
        Me.ToolTip1.SetToolTip(Me.c_muphi, "duttilita' [NTC18 7.4.4.1.2]")
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Symbol", 9.75!)
        Me.Label41.Location = New System.Drawing.Point(78, 39)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(23, 16)
        Me.Label41.TabIndex = 34
        Me.Label41.Text = "mf:"
        '
        'c_ID_ele
        '
        Me.c_ID_ele.Location = New System.Drawing.Point(230, 0)
        Me.c_ID_ele.Name = "c_ID_ele"
        Me.c_ID_ele.ReadOnly = True
        Me.c_ID_ele.Size = New System.Drawing.Size(44, 20)
        Me.c_ID_ele.TabIndex = 33
        Me.c_ID_ele.Text = "1"
        Me.ToolTip1.SetToolTip(Me.c_ID_ele, "ID pilastro")
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(204, 4)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(24, 13)
        Me.Label39.TabIndex = 32
        Me.Label39.Text = "ID :"
        '
        'calcolo_c
        '
        Me.calcolo_c.AutoSize = True
        Me.calcolo_c.Location = New System.Drawing.Point(186, 106)
        Me.calcolo_c.Name = "calcolo_c"
        Me.calcolo_c.Size = New System.Drawing.Size(53, 13)
        Me.calcolo_c.TabIndex = 28
        Me.calcolo_c.Text = "calcolo_c"
        '
        'mucima_c
        '
        Me.mucima_c.AutoSize = True
        Me.mucima_c.Enabled = False
        Me.mucima_c.Location = New System.Drawing.Point(24, 82)
        Me.mucima_c.Name = "mucima_c"
        Me.mucima_c.Size = New System.Drawing.Size(220, 17)
        Me.mucima_c.TabIndex = 31
        Me.mucima_c.Text = "VEd ger. ultimo piano : Multimo in testa=0"
        Me.mucima_c.UseVisualStyleBackColor = True
        '
        'c_q
        '
        Me.c_q.Location = New System.Drawing.Point(36, 42)
        Me.c_q.Name = "c_q"
        Me.c_q.ReadOnly = True
        Me.c_q.Size = New System.Drawing.Size(34, 20)
        Me.c_q.TabIndex = 30
        Me.c_q.Text = "1"
        Me.ToolTip1.SetToolTip(Me.c_q, "fattore di struttura")
        '
        'labelQ
        '
        Me.labelQ.AutoSize = True
        Me.labelQ.Location = New System.Drawing.Point(14, 44)
        Me.labelQ.Name = "labelQ"
        Me.labelQ.Size = New System.Drawing.Size(19, 13)
        Me.labelQ.TabIndex = 29
        Me.labelQ.Text = "q :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(142, 106)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "calcolo:"
        '
        'solpre_c
        '
        Me.solpre_c.AutoSize = True
        Me.solpre_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.solpre_c.ForeColor = System.Drawing.Color.Red
        Me.solpre_c.Location = New System.Drawing.Point(76, 106)
        Me.solpre_c.Name = "solpre_c"
        Me.solpre_c.Size = New System.Drawing.Size(47, 13)
        Me.solpre_c.TabIndex = 26
        Me.solpre_c.Text = "solpre_c"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 106)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "sollecitazioni:"
        '
        'elemsecondario_c
        '
        Me.elemsecondario_c.AutoSize = True
        Me.elemsecondario_c.Location = New System.Drawing.Point(24, 64)
        Me.elemsecondario_c.Name = "elemsecondario_c"
        Me.elemsecondario_c.Size = New System.Drawing.Size(107, 17)
        Me.elemsecondario_c.TabIndex = 24
        Me.elemsecondario_c.Text = "Elem. secondario"
        Me.elemsecondario_c.UseVisualStyleBackColor = True
        Me.elemsecondario_c.Visible = False
        '
        'bassaduttilita_c
        '
        Me.bassaduttilita_c.AutoSize = True
        Me.bassaduttilita_c.Checked = True
        Me.bassaduttilita_c.Location = New System.Drawing.Point(146, 42)
        Me.bassaduttilita_c.Name = "bassaduttilita_c"
        Me.bassaduttilita_c.Size = New System.Drawing.Size(92, 17)
        Me.bassaduttilita_c.TabIndex = 23
        Me.bassaduttilita_c.TabStop = True
        Me.bassaduttilita_c.Text = "Bassa duttilita'"
        Me.bassaduttilita_c.UseVisualStyleBackColor = True
        '
        'bassaduttNogerarchia_c
        '
        Me.bassaduttNogerarchia_c.AutoSize = True
        Me.bassaduttNogerarchia_c.Location = New System.Drawing.Point(146, 60)
        Me.bassaduttNogerarchia_c.Name = "bassaduttNogerarchia_c"
        Me.bassaduttNogerarchia_c.Size = New System.Drawing.Size(120, 17)
        Me.bassaduttNogerarchia_c.TabIndex = 22
        Me.bassaduttNogerarchia_c.Text = "Bassa NO gerarchia"
        Me.bassaduttNogerarchia_c.UseVisualStyleBackColor = True
        '
        'altaduttilita_c
        '
        Me.altaduttilita_c.AutoSize = True
        Me.altaduttilita_c.Location = New System.Drawing.Point(146, 24)
        Me.altaduttilita_c.Name = "altaduttilita_c"
        Me.altaduttilita_c.Size = New System.Drawing.Size(81, 17)
        Me.altaduttilita_c.TabIndex = 21
        Me.altaduttilita_c.Text = "Alta duttilita'"
        Me.altaduttilita_c.UseVisualStyleBackColor = True
        '
        'zonasismica_c
        '
        Me.zonasismica_c.AutoSize = True
        Me.zonasismica_c.Checked = True
        Me.zonasismica_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.zonasismica_c.Location = New System.Drawing.Point(10, 24)
        Me.zonasismica_c.Name = "zonasismica_c"
        Me.zonasismica_c.Size = New System.Drawing.Size(88, 17)
        Me.zonasismica_c.TabIndex = 4
        Me.zonasismica_c.Text = "Zona sismica"
        Me.zonasismica_c.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dati pilastrata"
        '
        'PanGen_c
        '
        Me.PanGen_c.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanGen_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanGen_c.Controls.Add(Me.attivaPanRelaz_c)
        Me.PanGen_c.Controls.Add(Me.attivaPanInstab_c)
        Me.PanGen_c.Controls.Add(Me.Label5)
        Me.PanGen_c.Controls.Add(Me.campoCor_c)
        Me.PanGen_c.Controls.Add(Me.Label4)
        Me.PanGen_c.Controls.Add(Me.astaCor_c)
        Me.PanGen_c.Controls.Add(Me.attivaPanSollec_c)
        Me.PanGen_c.Controls.Add(Me.attivaPanStaffe_c)
        Me.PanGen_c.Controls.Add(Me.Label2)
        Me.PanGen_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanGen_c.Location = New System.Drawing.Point(0, 0)
        Me.PanGen_c.Name = "PanGen_c"
        Me.PanGen_c.Size = New System.Drawing.Size(277, 76)
        Me.PanGen_c.TabIndex = 1
        '
        'attivaPanRelaz_c
        '
        Me.attivaPanRelaz_c.AutoSize = True
        Me.attivaPanRelaz_c.Location = New System.Drawing.Point(167, 53)
        Me.attivaPanRelaz_c.Name = "attivaPanRelaz_c"
        Me.attivaPanRelaz_c.Size = New System.Drawing.Size(73, 17)
        Me.attivaPanRelaz_c.TabIndex = 10
        Me.attivaPanRelaz_c.Text = "Relazione"
        Me.attivaPanRelaz_c.UseVisualStyleBackColor = True
        '
        'attivaPanInstab_c
        '
        Me.attivaPanInstab_c.AutoSize = True
        Me.attivaPanInstab_c.Location = New System.Drawing.Point(167, 37)
        Me.attivaPanInstab_c.Name = "attivaPanInstab_c"
        Me.attivaPanInstab_c.Size = New System.Drawing.Size(72, 17)
        Me.attivaPanInstab_c.TabIndex = 9
        Me.attivaPanInstab_c.Text = "Instabilita'"
        Me.attivaPanInstab_c.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Campo corr."
        '
        'campoCor_c
        '
        Me.campoCor_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.campoCor_c.FormattingEnabled = True
        Me.campoCor_c.Location = New System.Drawing.Point(72, 43)
        Me.campoCor_c.Name = "campoCor_c"
        Me.campoCor_c.Size = New System.Drawing.Size(54, 21)
        Me.campoCor_c.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Asta corr."
        '
        'astaCor_c
        '
        Me.astaCor_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.astaCor_c.FormattingEnabled = True
        Me.astaCor_c.Location = New System.Drawing.Point(72, 18)
        Me.astaCor_c.Name = "astaCor_c"
        Me.astaCor_c.Size = New System.Drawing.Size(54, 21)
        Me.astaCor_c.TabIndex = 5
        '
        'attivaPanSollec_c
        '
        Me.attivaPanSollec_c.AutoSize = True
        Me.attivaPanSollec_c.Location = New System.Drawing.Point(167, 5)
        Me.attivaPanSollec_c.Name = "attivaPanSollec_c"
        Me.attivaPanSollec_c.Size = New System.Drawing.Size(102, 17)
        Me.attivaPanSollec_c.TabIndex = 4
        Me.attivaPanSollec_c.Text = "Sollec. e risultati"
        Me.attivaPanSollec_c.UseVisualStyleBackColor = True
        '
        'attivaPanStaffe_c
        '
        Me.attivaPanStaffe_c.AutoSize = True
        Me.attivaPanStaffe_c.Location = New System.Drawing.Point(167, 21)
        Me.attivaPanStaffe_c.Name = "attivaPanStaffe_c"
        Me.attivaPanStaffe_c.Size = New System.Drawing.Size(54, 17)
        Me.attivaPanStaffe_c.TabIndex = 3
        Me.attivaPanStaffe_c.Text = "Staffe"
        Me.attivaPanStaffe_c.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Pannelli e Campo corrente"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 74)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.c_pannInfo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.betatest_c)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lonlab_c)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lonDis_c)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.sezlab_c)
        Me.SplitContainer1.Panel2.Controls.Add(Me.test_c)
        Me.SplitContainer1.Panel2.Controls.Add(Me.sezdis_c)
        Me.SplitContainer1.Size = New System.Drawing.Size(697, 455)
        Me.SplitContainer1.SplitterDistance = 386
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 8
        '
        'c_pannInfo
        '
        Me.c_pannInfo.BackColor = System.Drawing.Color.Black
        Me.c_pannInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.c_pannInfo.Controls.Add(Me.Button1)
        Me.c_pannInfo.Controls.Add(Me.c_panInfR2)
        Me.c_pannInfo.Controls.Add(Me.c_panInfR1)
        Me.c_pannInfo.Controls.Add(Me.c_panInfR0)
        Me.c_pannInfo.Controls.Add(Me.c_panInfTit)
        Me.c_pannInfo.Location = New System.Drawing.Point(34, 196)
        Me.c_pannInfo.Name = "c_pannInfo"
        Me.c_pannInfo.Size = New System.Drawing.Size(450, 78)
        Me.c_pannInfo.TabIndex = 6
        Me.c_pannInfo.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(378, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 28)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "CHIUDI"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'c_panInfR2
        '
        Me.c_panInfR2.AutoSize = True
        Me.c_panInfR2.ForeColor = System.Drawing.Color.White
        Me.c_panInfR2.Location = New System.Drawing.Point(24, 52)
        Me.c_panInfR2.Name = "c_panInfR2"
        Me.c_panInfR2.Size = New System.Drawing.Size(220, 13)
        Me.c_panInfR2.TabIndex = 3
        Me.c_panInfR2.Text = "C:\progsuite11\lavori\pippo_\PILPAPPALK.pls"
        '
        'c_panInfR1
        '
        Me.c_panInfR1.AutoSize = True
        Me.c_panInfR1.ForeColor = System.Drawing.Color.White
        Me.c_panInfR1.Location = New System.Drawing.Point(24, 36)
        Me.c_panInfR1.Name = "c_panInfR1"
        Me.c_panInfR1.Size = New System.Drawing.Size(220, 13)
        Me.c_panInfR1.TabIndex = 2
        Me.c_panInfR1.Text = "C:\progsuite11\lavori\pippo_\PILPAPPALK.pls"
        '
        'c_panInfR0
        '
        Me.c_panInfR0.AutoSize = True
        Me.c_panInfR0.ForeColor = System.Drawing.Color.White
        Me.c_panInfR0.Location = New System.Drawing.Point(24, 18)
        Me.c_panInfR0.Name = "c_panInfR0"
        Me.c_panInfR0.Size = New System.Drawing.Size(220, 13)
        Me.c_panInfR0.TabIndex = 1
        Me.c_panInfR0.Text = "C:\progsuite11\lavori\pippo_\PILPAPPALK.pls"
        '
        'c_panInfTit
        '
        Me.c_panInfTit.AutoSize = True
        Me.c_panInfTit.ForeColor = System.Drawing.Color.White
        Me.c_panInfTit.Location = New System.Drawing.Point(0, 0)
        Me.c_panInfTit.Name = "c_panInfTit"
        Me.c_panInfTit.Size = New System.Drawing.Size(349, 13)
        Me.c_panInfTit.TabIndex = 0
        Me.c_panInfTit.Text = "FILE GENERATI ( doppio click sui file TXT per aprirli - ESC per chiudere)"
        '
        'betatest_c
        '
        Me.betatest_c.AutoSize = True
        Me.betatest_c.BackColor = System.Drawing.Color.Black
        Me.betatest_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.betatest_c.ForeColor = System.Drawing.Color.Red
        Me.betatest_c.Location = New System.Drawing.Point(44, 20)
        Me.betatest_c.Name = "betatest_c"
        Me.betatest_c.Size = New System.Drawing.Size(83, 16)
        Me.betatest_c.TabIndex = 5
        Me.betatest_c.Text = "BETA TEST"
        '
        'lonlab_c
        '
        Me.lonlab_c.AutoSize = True
        Me.lonlab_c.BackColor = System.Drawing.SystemColors.Control
        Me.lonlab_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.lonlab_c.Location = New System.Drawing.Point(0, 0)
        Me.lonlab_c.Name = "lonlab_c"
        Me.lonlab_c.Size = New System.Drawing.Size(21, 13)
        Me.lonlab_c.TabIndex = 4
        Me.lonlab_c.Text = "ZX"
        '
        'lonDis_c
        '
        Me.lonDis_c.BackColor = System.Drawing.Color.Black
        Me.lonDis_c.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lonDis_c.Location = New System.Drawing.Point(0, 0)
        Me.lonDis_c.Name = "lonDis_c"
        Me.lonDis_c.Size = New System.Drawing.Size(384, 453)
        Me.lonDis_c.TabIndex = 3
        Me.lonDis_c.TabStop = False
        '
        'sezlab_c
        '
        Me.sezlab_c.AutoSize = True
        Me.sezlab_c.BackColor = System.Drawing.Color.Cyan
        Me.sezlab_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.sezlab_c.Location = New System.Drawing.Point(0, 0)
        Me.sezlab_c.Name = "sezlab_c"
        Me.sezlab_c.Size = New System.Drawing.Size(21, 13)
        Me.sezlab_c.TabIndex = 5
        Me.sezlab_c.Text = "ZY"
        '
        'sezdis_c
        '
        Me.sezdis_c.BackColor = System.Drawing.Color.Black
        Me.sezdis_c.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sezdis_c.Location = New System.Drawing.Point(0, 0)
        Me.sezdis_c.Name = "sezdis_c"
        Me.sezdis_c.Size = New System.Drawing.Size(306, 453)
        Me.sezdis_c.TabIndex = 1
        Me.sezdis_c.TabStop = False
        '
        'PanelBasso
        '
        Me.PanelBasso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelBasso.Controls.Add(Me.infomat_c)
        Me.PanelBasso.Controls.Add(Me.informa_c)
        Me.PanelBasso.Controls.Add(Me.aiuto_c)
        Me.PanelBasso.Controls.Add(Me.coordinate_c)
        Me.PanelBasso.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBasso.Location = New System.Drawing.Point(0, 529)
        Me.PanelBasso.Name = "PanelBasso"
        Me.PanelBasso.Size = New System.Drawing.Size(995, 23)
        Me.PanelBasso.TabIndex = 9
        '
        'infomat_c
        '
        Me.infomat_c.Dock = System.Windows.Forms.DockStyle.Left
        Me.infomat_c.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.infomat_c.Location = New System.Drawing.Point(668, 0)
        Me.infomat_c.Name = "infomat_c"
        Me.infomat_c.Size = New System.Drawing.Size(226, 19)
        Me.infomat_c.TabIndex = 4
        Me.infomat_c.Text = "infomat"
        Me.infomat_c.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'informa_c
        '
        Me.informa_c.Dock = System.Windows.Forms.DockStyle.Left
        Me.informa_c.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.informa_c.Location = New System.Drawing.Point(334, 0)
        Me.informa_c.Name = "informa_c"
        Me.informa_c.Size = New System.Drawing.Size(334, 19)
        Me.informa_c.TabIndex = 3
        Me.informa_c.Text = "informa"
        Me.informa_c.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aiuto_c
        '
        Me.aiuto_c.Dock = System.Windows.Forms.DockStyle.Left
        Me.aiuto_c.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aiuto_c.Location = New System.Drawing.Point(0, 0)
        Me.aiuto_c.Name = "aiuto_c"
        Me.aiuto_c.Size = New System.Drawing.Size(334, 19)
        Me.aiuto_c.TabIndex = 2
        Me.aiuto_c.Text = "aiuto"
        Me.aiuto_c.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'coordinate_c
        '
        Me.coordinate_c.Dock = System.Windows.Forms.DockStyle.Right
        Me.coordinate_c.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.coordinate_c.Location = New System.Drawing.Point(839, 0)
        Me.coordinate_c.Name = "coordinate_c"
        Me.coordinate_c.Size = New System.Drawing.Size(152, 19)
        Me.coordinate_c.TabIndex = 1
        Me.coordinate_c.Text = "Z=0 Y=0"
        Me.coordinate_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'inptast_c
        '
        Me.inptast_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.inptast_c.Location = New System.Drawing.Point(696, 53)
        Me.inptast_c.Name = "inptast_c"
        Me.inptast_c.Size = New System.Drawing.Size(294, 20)
        Me.inptast_c.TabIndex = 11
        '
        'cmStrip
        '
        Me.cmStrip.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cms_0, Me.Cms_1, Me.Cms_2, Me.Cms_3, Me.Cms_4, Me.Cms_5, Me.Cms_6, Me.Cms_7, Me.Cms_8, Me.Cms_9})
        Me.cmStrip.Name = "cmStrip"
        Me.cmStrip.Size = New System.Drawing.Size(105, 224)
        '
        'Cms_0
        '
        Me.Cms_0.Name = "Cms_0"
        Me.Cms_0.Size = New System.Drawing.Size(104, 22)
        Me.Cms_0.Text = "cms_0"
        '
        'Cms_1
        '
        Me.Cms_1.Name = "Cms_1"
        Me.Cms_1.Size = New System.Drawing.Size(104, 22)
        Me.Cms_1.Text = "cms_1"
        '
        'Cms_2
        '
        Me.Cms_2.Name = "Cms_2"
        Me.Cms_2.Size = New System.Drawing.Size(104, 22)
        Me.Cms_2.Text = "cms_2"
        '
        'Cms_3
        '
        Me.Cms_3.Name = "Cms_3"
        Me.Cms_3.Size = New System.Drawing.Size(104, 22)
        Me.Cms_3.Text = "cms_3"
        '
        'Cms_4
        '
        Me.Cms_4.Name = "Cms_4"
        Me.Cms_4.Size = New System.Drawing.Size(104, 22)
        Me.Cms_4.Text = "cms_4"
        '
        'Cms_5
        '
        Me.Cms_5.Name = "Cms_5"
        Me.Cms_5.Size = New System.Drawing.Size(104, 22)
        Me.Cms_5.Text = "cms_5"
        '
        'Cms_6
        '
        Me.Cms_6.Name = "Cms_6"
        Me.Cms_6.Size = New System.Drawing.Size(104, 22)
        Me.Cms_6.Text = "cms_6"
        '
        'Cms_7
        '
        Me.Cms_7.Name = "Cms_7"
        Me.Cms_7.Size = New System.Drawing.Size(104, 22)
        Me.Cms_7.Text = "cms_7"
        '
        'Cms_8
        '
        Me.Cms_8.Name = "Cms_8"
        Me.Cms_8.Size = New System.Drawing.Size(104, 22)
        Me.Cms_8.Text = "cms_8"
        '
        'Cms_9
        '
        Me.Cms_9.Name = "Cms_9"
        Me.Cms_9.Size = New System.Drawing.Size(104, 22)
        Me.Cms_9.Text = "cms_9"
        '
        'Principale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(995, 552)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.inptast_c)
        Me.Controls.Add(Me.PanelBasso)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Principale"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanRelaz_c.ResumeLayout(False)
        Me.PanRelaz_c.PerformLayout()
        Me.PanInstab_c.ResumeLayout(False)
        Me.PanInstab_c.PerformLayout()
        Me.PanStaffe_c.ResumeLayout(False)
        Me.PanStaffe_c.PerformLayout()
        Me.PanSollec_c.ResumeLayout(False)
        Me.PanSollec_c.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanVis_c.ResumeLayout(False)
        Me.PanVis_c.PerformLayout()
        Me.PanDatiPil_c.ResumeLayout(False)
        Me.PanDatiPil_c.PerformLayout()
        Me.PanGen_c.ResumeLayout(False)
        Me.PanGen_c.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.c_pannInfo.ResumeLayout(False)
        Me.c_pannInfo.PerformLayout()
        CType(Me.lonDis_c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sezdis_c, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBasso.ResumeLayout(False)
        Me.cmStrip.ResumeLayout(False)
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
