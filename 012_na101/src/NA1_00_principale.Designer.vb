Partial Class NA1_00_principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NA1_00_principale))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Menutendina_c = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.m_filNuovo = New System.Windows.Forms.ToolStripMenuItem
        Me.m_filApri = New System.Windows.Forms.ToolStripMenuItem
        Me.m_filSalva = New System.Windows.Forms.ToolStripMenuItem
        Me.m_filSalvConNome = New System.Windows.Forms.ToolStripMenuItem
        Me.m_filSalvImmagine = New System.Windows.Forms.ToolStripMenuItem
        Me.m_filSalvDisegno = New System.Windows.Forms.ToolStripMenuItem
        Me.m_filRelCreaexnovo = New System.Windows.Forms.ToolStripMenuItem
        Me.m_filSalvTutto = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.m_interrompiComando = New System.Windows.Forms.ToolStripMenuItem
        Me.m_fine = New System.Windows.Forms.ToolStripMenuItem
        Me.m_input = New System.Windows.Forms.ToolStripMenuItem
        Me.m_input_materiali = New System.Windows.Forms.ToolStripMenuItem
        Me.m_input_soll = New System.Windows.Forms.ToolStripMenuItem
        Me.m_input_proponi = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis_ott = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis_zoomin = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis_zoomout = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis_sposta = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis_rid = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis_pre = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis_schema = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis_3D = New System.Windows.Forms.ToolStripMenuItem
        Me.m_vis_assi = New System.Windows.Forms.ToolStripMenuItem
        Me.m_verifiche = New System.Windows.Forms.ToolStripMenuItem
        Me.m_calcola = New System.Windows.Forms.ToolStripMenuItem
        Me.m_impostazion = New System.Windows.Forms.ToolStripMenuItem
        Me.m_parametri = New System.Windows.Forms.ToolStripMenuItem
        Me.m_sfondoN_B = New System.Windows.Forms.ToolStripMenuItem
        Me.GestionefontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.m_gestFontTesti = New System.Windows.Forms.ToolStripMenuItem
        Me.m_gestFontQuote = New System.Windows.Forms.ToolStripMenuItem
        Me.SistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.m_sistInfoDisegno = New System.Windows.Forms.ToolStripMenuItem
        Me.m_help = New System.Windows.Forms.ToolStripMenuItem
        Me.m_help_manuale = New System.Windows.Forms.ToolStripMenuItem
        Me.m_help_tutorial = New System.Windows.Forms.ToolStripMenuItem
        Me.m_help_contatti = New System.Windows.Forms.ToolStripMenuItem
        Me.menuicone_c = New System.Windows.Forms.ToolStrip
        Me.ts_nuovo = New System.Windows.Forms.ToolStripButton
        Me.ts_filApri = New System.Windows.Forms.ToolStripButton
        Me.ts_salva = New System.Windows.Forms.ToolStripButton
        Me.ts_salvtutto = New System.Windows.Forms.ToolStripButton
        Me.ts_SalvImmagine = New System.Windows.Forms.ToolStripButton
        Me.ts_salva_dis = New System.Windows.Forms.ToolStripButton
        Me.ts_filRelCreaexnovo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_materiali = New System.Windows.Forms.ToolStripButton
        Me.ts_sollecitazioni = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_proponi = New System.Windows.Forms.ToolStripButton
        Me.ts_calcola = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_ottimizza = New System.Windows.Forms.ToolStripButton
        Me.ts_zoom_in = New System.Windows.Forms.ToolStripButton
        Me.ts_zoom_out = New System.Windows.Forms.ToolStripButton
        Me.ts_sposta = New System.Windows.Forms.ToolStripButton
        Me.ts_ridisegna = New System.Windows.Forms.ToolStripButton
        Me.ts_vis_pre = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_nero_bianco = New System.Windows.Forms.ToolStripButton
        Me.ts_parametri = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_schema_nodo = New System.Windows.Forms.ToolStripButton
        Me.ts_3D_nodo = New System.Windows.Forms.ToolStripButton
        Me.ts_convenzioni_assi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_manuale = New System.Windows.Forms.ToolStripButton
        Me.ts_tutorial = New System.Windows.Forms.ToolStripButton
        Me.ts_info_contatti = New System.Windows.Forms.ToolStripButton
        Me.rigacomando_c = New System.Windows.Forms.ToolStrip
        Me.azione_c = New System.Windows.Forms.ToolStripLabel
        Me.inptast_c = New System.Windows.Forms.TextBox
        Me.PanelBasso_c = New System.Windows.Forms.Panel
        Me.infomat_c = New System.Windows.Forms.Label
        Me.informa_c = New System.Windows.Forms.Label
        Me.aiuto_c = New System.Windows.Forms.Label
        Me.coordinate_c = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.findis_c = New System.Windows.Forms.PictureBox
        Me.cmStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cms_0 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.pannellobase_c = New System.Windows.Forms.Panel
        Me.GB_contr_geometria_c = New System.Windows.Forms.GroupBox
        Me.TB_contr_geometria_c = New System.Windows.Forms.TextBox
        Me.Bt_contr_geometria_c = New System.Windows.Forms.Button
        Me.GB_saldature_c = New System.Windows.Forms.GroupBox
        Me.Bt_saldature_c = New System.Windows.Forms.Button
        Me.sald_s_c = New System.Windows.Forms.TextBox
        Me.sald_a2_c = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.sald_a1_c = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.GB_bulloni_c = New System.Windows.Forms.GroupBox
        Me.CB_for_auto_c = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.bul_esse_c = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.bul_nome_c = New System.Windows.Forms.TextBox
        Me.bul_ares_c = New System.Windows.Forms.TextBox
        Me.bul_diam_c = New System.Windows.Forms.TextBox
        Me.cmb_bul_dati_c = New System.Windows.Forms.ComboBox
        Me.Bt_bulloni_c = New System.Windows.Forms.Button
        Me.bul_e2_c = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.bul_e1_c = New System.Windows.Forms.TextBox
        Me.bul_foro_c = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GB_nervature_c = New System.Windows.Forms.GroupBox
        Me.cmb_nerv_num_c = New System.Windows.Forms.ComboBox
        Me.Bt_nervature_c = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.nerv_spe_c = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.GB_piastra_c = New System.Windows.Forms.GroupBox
        Me.Bt_piastra_c = New System.Windows.Forms.Button
        Me.pia_alt_c = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.pia_larg_c = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.pia_spe_c = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.GB_fazzoletti_c = New System.Windows.Forms.GroupBox
        Me.faz_rientr_c = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Bt_fazzoletti_c = New System.Windows.Forms.Button
        Me.faz_incl_c = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.faz_alt_c = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.faz_lung_c = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.faz_spe_c = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.GB_profili_c = New System.Windows.Forms.GroupBox
        Me.Bt_profili_c = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ante_prof_c = New System.Windows.Forms.PictureBox
        Me.arc_e_c = New System.Windows.Forms.TextBox
        Me.arc_a_c = New System.Windows.Forms.TextBox
        Me.arc_r_c = New System.Windows.Forms.TextBox
        Me.arc_b_c = New System.Windows.Forms.TextBox
        Me.arc_h_c = New System.Windows.Forms.TextBox
        Me.trv_e_c = New System.Windows.Forms.TextBox
        Me.trv_a_c = New System.Windows.Forms.TextBox
        Me.trv_r_c = New System.Windows.Forms.TextBox
        Me.trv_b_c = New System.Windows.Forms.TextBox
        Me.trv_h_c = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.profiloArcareccio_c = New System.Windows.Forms.ComboBox
        Me.profiloTrave_c = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GB_pannelli_c = New System.Windows.Forms.GroupBox
        Me.uno_contr_geometria_c = New System.Windows.Forms.Button
        Me.uno_saldature_c = New System.Windows.Forms.Button
        Me.uno_bulloni_c = New System.Windows.Forms.Button
        Me.uno_nervature_c = New System.Windows.Forms.Button
        Me.uno_piastra_c = New System.Windows.Forms.Button
        Me.uno_fazzoletti_c = New System.Windows.Forms.Button
        Me.uno_profili_c = New System.Windows.Forms.Button
        Me.betatest_c = New System.Windows.Forms.Label
        Me.CB_contr_geometria_c = New System.Windows.Forms.CheckBox
        Me.CB_nervature_c = New System.Windows.Forms.CheckBox
        Me.CB_bulloni_c = New System.Windows.Forms.CheckBox
        Me.CB_saldature_c = New System.Windows.Forms.CheckBox
        Me.CB_piastra_c = New System.Windows.Forms.CheckBox
        Me.CB_fazzoletti_c = New System.Windows.Forms.CheckBox
        Me.CB_profili_c = New System.Windows.Forms.CheckBox
        Me.GB_imp_verifiche_c = New System.Windows.Forms.GroupBox
        Me.Bt_crea_rel = New System.Windows.Forms.Button
        Me.CK_relazione_estesa_c = New System.Windows.Forms.CheckBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.CK_relazione_commentata_c = New System.Windows.Forms.CheckBox
        Me.CB_tstub_finetrave_c = New System.Windows.Forms.CheckBox
        Me.cmb_fla_tstub_cont_c = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmb_sal_tipover_c = New System.Windows.Forms.ComboBox
        Me.Menutendina_c.SuspendLayout()
        Me.menuicone_c.SuspendLayout()
        Me.rigacomando_c.SuspendLayout()
        Me.PanelBasso_c.SuspendLayout()
        CType(Me.findis_c, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmStrip.SuspendLayout()
        Me.pannellobase_c.SuspendLayout()
        Me.GB_contr_geometria_c.SuspendLayout()
        Me.GB_saldature_c.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_bulloni_c.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_nervature_c.SuspendLayout()
        Me.GB_piastra_c.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_fazzoletti_c.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_profili_c.SuspendLayout()
        CType(Me.ante_prof_c, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_pannelli_c.SuspendLayout()
        Me.GB_imp_verifiche_c.SuspendLayout()
        Me.SuspendLayout()
        '
        'Menutendina_c
        '
        Me.Menutendina_c.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.m_input, Me.m_vis, Me.m_verifiche, Me.m_impostazion, Me.m_help})
        Me.Menutendina_c.Location = New System.Drawing.Point(0, 0)
        Me.Menutendina_c.Name = "Menutendina_c"
        Me.Menutendina_c.Size = New System.Drawing.Size(1210, 25)
        Me.Menutendina_c.TabIndex = 47
        Me.Menutendina_c.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_filNuovo, Me.m_filApri, Me.m_filSalva, Me.m_filSalvConNome, Me.m_filSalvImmagine, Me.m_filSalvDisegno, Me.m_filRelCreaexnovo, Me.m_filSalvTutto, Me.ToolStripSeparator5, Me.m_interrompiComando, Me.m_fine})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(39, 21)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'm_filNuovo
        '
        Me.m_filNuovo.Image = CType(resources.GetObject("m_filNuovo.Image"), System.Drawing.Image)
        Me.m_filNuovo.Name = "m_filNuovo"
        Me.m_filNuovo.Size = New System.Drawing.Size(222, 22)
        Me.m_filNuovo.Text = "&Nuovo"
        '
        'm_filApri
        '
        Me.m_filApri.Image = CType(resources.GetObject("m_filApri.Image"), System.Drawing.Image)
        Me.m_filApri.Name = "m_filApri"
        Me.m_filApri.Size = New System.Drawing.Size(222, 22)
        Me.m_filApri.Text = "&Apri"
        '
        'm_filSalva
        '
        Me.m_filSalva.Image = CType(resources.GetObject("m_filSalva.Image"), System.Drawing.Image)
        Me.m_filSalva.Name = "m_filSalva"
        Me.m_filSalva.Size = New System.Drawing.Size(222, 22)
        Me.m_filSalva.Text = "&Salva"
        '
        'm_filSalvConNome
        '
        Me.m_filSalvConNome.Image = CType(resources.GetObject("m_filSalvConNome.Image"), System.Drawing.Image)
        Me.m_filSalvConNome.Name = "m_filSalvConNome"
        Me.m_filSalvConNome.Size = New System.Drawing.Size(222, 22)
        Me.m_filSalvConNome.Text = "Salva con &nome"
        '
        'm_filSalvImmagine
        '
        Me.m_filSalvImmagine.Image = CType(resources.GetObject("m_filSalvImmagine.Image"), System.Drawing.Image)
        Me.m_filSalvImmagine.Name = "m_filSalvImmagine"
        Me.m_filSalvImmagine.Size = New System.Drawing.Size(222, 22)
        Me.m_filSalvImmagine.Text = "Salva &immagine"
        '
        'm_filSalvDisegno
        '
        Me.m_filSalvDisegno.Image = CType(resources.GetObject("m_filSalvDisegno.Image"), System.Drawing.Image)
        Me.m_filSalvDisegno.Name = "m_filSalvDisegno"
        Me.m_filSalvDisegno.Size = New System.Drawing.Size(222, 22)
        Me.m_filSalvDisegno.Text = "Salva &disegno"
        '
        'm_filRelCreaexnovo
        '
        Me.m_filRelCreaexnovo.Image = CType(resources.GetObject("m_filRelCreaexnovo.Image"), System.Drawing.Image)
        Me.m_filRelCreaexnovo.Name = "m_filRelCreaexnovo"
        Me.m_filRelCreaexnovo.Size = New System.Drawing.Size(222, 22)
        Me.m_filRelCreaexnovo.Text = "Crea &relazione"
        '
        'm_filSalvTutto
        '
        Me.m_filSalvTutto.Image = CType(resources.GetObject("m_filSalvTutto.Image"), System.Drawing.Image)
        Me.m_filSalvTutto.Name = "m_filSalvTutto"
        Me.m_filSalvTutto.Size = New System.Drawing.Size(222, 22)
        Me.m_filSalvTutto.Text = "Salva &tutto"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(219, 6)
        '
        'm_interrompiComando
        '
        Me.m_interrompiComando.Name = "m_interrompiComando"
        Me.m_interrompiComando.Size = New System.Drawing.Size(222, 22)
        Me.m_interrompiComando.Text = "Interrompi &comando ESC"
        '
        'm_fine
        '
        Me.m_fine.Name = "m_fine"
        Me.m_fine.Size = New System.Drawing.Size(222, 22)
        Me.m_fine.Text = "&Fine"
        '
        'm_input
        '
        Me.m_input.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_input_materiali, Me.m_input_soll, Me.m_input_proponi})
        Me.m_input.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_input.Name = "m_input"
        Me.m_input.Size = New System.Drawing.Size(76, 21)
        Me.m_input.Text = "Dati input"
        '
        'm_input_materiali
        '
        Me.m_input_materiali.Image = CType(resources.GetObject("m_input_materiali.Image"), System.Drawing.Image)
        Me.m_input_materiali.Name = "m_input_materiali"
        Me.m_input_materiali.Size = New System.Drawing.Size(242, 22)
        Me.m_input_materiali.Text = "Materiali"
        '
        'm_input_soll
        '
        Me.m_input_soll.Image = CType(resources.GetObject("m_input_soll.Image"), System.Drawing.Image)
        Me.m_input_soll.Name = "m_input_soll"
        Me.m_input_soll.Size = New System.Drawing.Size(242, 22)
        Me.m_input_soll.Text = "Sollecitazioni e casi di carico"
        '
        'm_input_proponi
        '
        Me.m_input_proponi.Image = CType(resources.GetObject("m_input_proponi.Image"), System.Drawing.Image)
        Me.m_input_proponi.Name = "m_input_proponi"
        Me.m_input_proponi.Size = New System.Drawing.Size(242, 22)
        Me.m_input_proponi.Text = "Proponi"
        '
        'm_vis
        '
        Me.m_vis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_vis_ott, Me.m_vis_zoomin, Me.m_vis_zoomout, Me.m_vis_sposta, Me.m_vis_rid, Me.m_vis_pre, Me.m_vis_schema, Me.m_vis_3D, Me.m_vis_assi})
        Me.m_vis.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_vis.Name = "m_vis"
        Me.m_vis.Size = New System.Drawing.Size(76, 21)
        Me.m_vis.Text = "&Visualizza"
        '
        'm_vis_ott
        '
        Me.m_vis_ott.Image = CType(resources.GetObject("m_vis_ott.Image"), System.Drawing.Image)
        Me.m_vis_ott.Name = "m_vis_ott"
        Me.m_vis_ott.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.m_vis_ott.Size = New System.Drawing.Size(194, 22)
        Me.m_vis_ott.Text = "&Ottimizza"
        '
        'm_vis_zoomin
        '
        Me.m_vis_zoomin.Image = CType(resources.GetObject("m_vis_zoomin.Image"), System.Drawing.Image)
        Me.m_vis_zoomin.Name = "m_vis_zoomin"
        Me.m_vis_zoomin.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.m_vis_zoomin.Size = New System.Drawing.Size(194, 22)
        Me.m_vis_zoomin.Text = "&Zoom in"
        '
        'm_vis_zoomout
        '
        Me.m_vis_zoomout.Image = CType(resources.GetObject("m_vis_zoomout.Image"), System.Drawing.Image)
        Me.m_vis_zoomout.Name = "m_vis_zoomout"
        Me.m_vis_zoomout.Size = New System.Drawing.Size(194, 22)
        Me.m_vis_zoomout.Text = "Zoom o&ut"
        '
        'm_vis_sposta
        '
        Me.m_vis_sposta.Image = CType(resources.GetObject("m_vis_sposta.Image"), System.Drawing.Image)
        Me.m_vis_sposta.Name = "m_vis_sposta"
        Me.m_vis_sposta.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.m_vis_sposta.Size = New System.Drawing.Size(194, 22)
        Me.m_vis_sposta.Text = "&Sposta"
        '
        'm_vis_rid
        '
        Me.m_vis_rid.Image = CType(resources.GetObject("m_vis_rid.Image"), System.Drawing.Image)
        Me.m_vis_rid.Name = "m_vis_rid"
        Me.m_vis_rid.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.m_vis_rid.Size = New System.Drawing.Size(194, 22)
        Me.m_vis_rid.Text = "&Ridisegna"
        '
        'm_vis_pre
        '
        Me.m_vis_pre.Image = CType(resources.GetObject("m_vis_pre.Image"), System.Drawing.Image)
        Me.m_vis_pre.Name = "m_vis_pre"
        Me.m_vis_pre.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.m_vis_pre.Size = New System.Drawing.Size(194, 22)
        Me.m_vis_pre.Text = "&Precedente"
        '
        'm_vis_schema
        '
        Me.m_vis_schema.Image = CType(resources.GetObject("m_vis_schema.Image"), System.Drawing.Image)
        Me.m_vis_schema.Name = "m_vis_schema"
        Me.m_vis_schema.Size = New System.Drawing.Size(194, 22)
        Me.m_vis_schema.Text = "Schema nodo"
        '
        'm_vis_3D
        '
        Me.m_vis_3D.Image = CType(resources.GetObject("m_vis_3D.Image"), System.Drawing.Image)
        Me.m_vis_3D.Name = "m_vis_3D"
        Me.m_vis_3D.Size = New System.Drawing.Size(194, 22)
        Me.m_vis_3D.Text = "Vista 3D"
        '
        'm_vis_assi
        '
        Me.m_vis_assi.Image = CType(resources.GetObject("m_vis_assi.Image"), System.Drawing.Image)
        Me.m_vis_assi.Name = "m_vis_assi"
        Me.m_vis_assi.Size = New System.Drawing.Size(194, 22)
        Me.m_vis_assi.Text = "Convenzioni assi"
        '
        'm_verifiche
        '
        Me.m_verifiche.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_calcola})
        Me.m_verifiche.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_verifiche.Name = "m_verifiche"
        Me.m_verifiche.Size = New System.Drawing.Size(69, 21)
        Me.m_verifiche.Text = "&Verifiche"
        '
        'm_calcola
        '
        Me.m_calcola.Image = CType(resources.GetObject("m_calcola.Image"), System.Drawing.Image)
        Me.m_calcola.Name = "m_calcola"
        Me.m_calcola.Size = New System.Drawing.Size(159, 22)
        Me.m_calcola.Text = "Esegui &calcolo"
        '
        'm_impostazion
        '
        Me.m_impostazion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_parametri, Me.m_sfondoN_B, Me.GestionefontToolStripMenuItem, Me.SistemaToolStripMenuItem})
        Me.m_impostazion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_impostazion.Name = "m_impostazion"
        Me.m_impostazion.Size = New System.Drawing.Size(94, 21)
        Me.m_impostazion.Text = "&Impostazioni"
        '
        'm_parametri
        '
        Me.m_parametri.Image = CType(resources.GetObject("m_parametri.Image"), System.Drawing.Image)
        Me.m_parametri.Name = "m_parametri"
        Me.m_parametri.Size = New System.Drawing.Size(154, 22)
        Me.m_parametri.Text = "&Parametri"
        '
        'm_sfondoN_B
        '
        Me.m_sfondoN_B.Image = CType(resources.GetObject("m_sfondoN_B.Image"), System.Drawing.Image)
        Me.m_sfondoN_B.Name = "m_sfondoN_B"
        Me.m_sfondoN_B.Size = New System.Drawing.Size(154, 22)
        Me.m_sfondoN_B.Text = "&Sfondo N/B"
        '
        'GestionefontToolStripMenuItem
        '
        Me.GestionefontToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_gestFontTesti, Me.m_gestFontQuote})
        Me.GestionefontToolStripMenuItem.Image = CType(resources.GetObject("GestionefontToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GestionefontToolStripMenuItem.Name = "GestionefontToolStripMenuItem"
        Me.GestionefontToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.GestionefontToolStripMenuItem.Text = "Gestione &font"
        '
        'm_gestFontTesti
        '
        Me.m_gestFontTesti.Image = CType(resources.GetObject("m_gestFontTesti.Image"), System.Drawing.Image)
        Me.m_gestFontTesti.Name = "m_gestFontTesti"
        Me.m_gestFontTesti.Size = New System.Drawing.Size(112, 22)
        Me.m_gestFontTesti.Text = "&Testi"
        '
        'm_gestFontQuote
        '
        Me.m_gestFontQuote.Name = "m_gestFontQuote"
        Me.m_gestFontQuote.Size = New System.Drawing.Size(112, 22)
        Me.m_gestFontQuote.Text = "&Quote"
        '
        'SistemaToolStripMenuItem
        '
        Me.SistemaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_sistInfoDisegno})
        Me.SistemaToolStripMenuItem.Name = "SistemaToolStripMenuItem"
        Me.SistemaToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.SistemaToolStripMenuItem.Text = "&Sistema"
        '
        'm_sistInfoDisegno
        '
        Me.m_sistInfoDisegno.Name = "m_sistInfoDisegno"
        Me.m_sistInfoDisegno.Size = New System.Drawing.Size(149, 22)
        Me.m_sistInfoDisegno.Text = "&Info disegno"
        '
        'm_help
        '
        Me.m_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_help_manuale, Me.m_help_tutorial, Me.m_help_contatti})
        Me.m_help.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_help.Name = "m_help"
        Me.m_help.Size = New System.Drawing.Size(47, 21)
        Me.m_help.Text = "Help"
        '
        'm_help_manuale
        '
        Me.m_help_manuale.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_help_manuale.Image = CType(resources.GetObject("m_help_manuale.Image"), System.Drawing.Image)
        Me.m_help_manuale.Name = "m_help_manuale"
        Me.m_help_manuale.Size = New System.Drawing.Size(169, 22)
        Me.m_help_manuale.Text = "Manuale NA101"
        '
        'm_help_tutorial
        '
        Me.m_help_tutorial.Image = CType(resources.GetObject("m_help_tutorial.Image"), System.Drawing.Image)
        Me.m_help_tutorial.Name = "m_help_tutorial"
        Me.m_help_tutorial.Size = New System.Drawing.Size(169, 22)
        Me.m_help_tutorial.Text = "Tutorial"
        '
        'm_help_contatti
        '
        Me.m_help_contatti.Image = CType(resources.GetObject("m_help_contatti.Image"), System.Drawing.Image)
        Me.m_help_contatti.Name = "m_help_contatti"
        Me.m_help_contatti.Size = New System.Drawing.Size(169, 22)
        Me.m_help_contatti.Text = "Info e Contatti"
        '
        'menuicone_c
        '
        Me.menuicone_c.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_nuovo, Me.ts_filApri, Me.ts_salva, Me.ts_salvtutto, Me.ts_SalvImmagine, Me.ts_salva_dis, Me.ts_filRelCreaexnovo, Me.ToolStripButton1, Me.ts_materiali, Me.ts_sollecitazioni, Me.ToolStripSeparator1, Me.ts_proponi, Me.ts_calcola, Me.ToolStripSeparator2, Me.ts_ottimizza, Me.ts_zoom_in, Me.ts_zoom_out, Me.ts_sposta, Me.ts_ridisegna, Me.ts_vis_pre, Me.ToolStripSeparator3, Me.ts_nero_bianco, Me.ts_parametri, Me.ToolStripSeparator4, Me.ts_schema_nodo, Me.ts_3D_nodo, Me.ts_convenzioni_assi, Me.ToolStripSeparator6, Me.ts_manuale, Me.ts_tutorial, Me.ts_info_contatti})
        Me.menuicone_c.Location = New System.Drawing.Point(0, 25)
        Me.menuicone_c.Name = "menuicone_c"
        Me.menuicone_c.Size = New System.Drawing.Size(1210, 31)
        Me.menuicone_c.TabIndex = 48
        Me.menuicone_c.Text = "ToolStrip1"
        '
        'ts_nuovo
        '
        Me.ts_nuovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_nuovo.Image = CType(resources.GetObject("ts_nuovo.Image"), System.Drawing.Image)
        Me.ts_nuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_nuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_nuovo.Name = "ts_nuovo"
        Me.ts_nuovo.Size = New System.Drawing.Size(28, 28)
        Me.ts_nuovo.Text = "Nuovo"
        '
        'ts_filApri
        '
        Me.ts_filApri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_filApri.Image = CType(resources.GetObject("ts_filApri.Image"), System.Drawing.Image)
        Me.ts_filApri.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_filApri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_filApri.Name = "ts_filApri"
        Me.ts_filApri.Size = New System.Drawing.Size(28, 28)
        Me.ts_filApri.Text = "Apri file"
        '
        'ts_salva
        '
        Me.ts_salva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_salva.Image = CType(resources.GetObject("ts_salva.Image"), System.Drawing.Image)
        Me.ts_salva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_salva.Name = "ts_salva"
        Me.ts_salva.Size = New System.Drawing.Size(28, 28)
        Me.ts_salva.Text = "Salva file"
        '
        'ts_salvtutto
        '
        Me.ts_salvtutto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_salvtutto.Image = CType(resources.GetObject("ts_salvtutto.Image"), System.Drawing.Image)
        Me.ts_salvtutto.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_salvtutto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_salvtutto.Name = "ts_salvtutto"
        Me.ts_salvtutto.Size = New System.Drawing.Size(28, 28)
        Me.ts_salvtutto.Text = "Salva tutto"
        '
        'ts_SalvImmagine
        '
        Me.ts_SalvImmagine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_SalvImmagine.Image = CType(resources.GetObject("ts_SalvImmagine.Image"), System.Drawing.Image)
        Me.ts_SalvImmagine.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_SalvImmagine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_SalvImmagine.Name = "ts_SalvImmagine"
        Me.ts_SalvImmagine.Size = New System.Drawing.Size(28, 28)
        Me.ts_SalvImmagine.Text = "Salva immagine"
        '
        'ts_salva_dis
        '
        Me.ts_salva_dis.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_salva_dis.Image = CType(resources.GetObject("ts_salva_dis.Image"), System.Drawing.Image)
        Me.ts_salva_dis.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_salva_dis.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_salva_dis.Name = "ts_salva_dis"
        Me.ts_salva_dis.Size = New System.Drawing.Size(28, 28)
        Me.ts_salva_dis.Text = "Salva disegno per DolmenPlan"
        '
        'ts_filRelCreaexnovo
        '
        Me.ts_filRelCreaexnovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_filRelCreaexnovo.Image = CType(resources.GetObject("ts_filRelCreaexnovo.Image"), System.Drawing.Image)
        Me.ts_filRelCreaexnovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_filRelCreaexnovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_filRelCreaexnovo.Name = "ts_filRelCreaexnovo"
        Me.ts_filRelCreaexnovo.Size = New System.Drawing.Size(28, 28)
        Me.ts_filRelCreaexnovo.Text = "Crea relazione"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(6, 31)
        '
        'ts_materiali
        '
        Me.ts_materiali.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_materiali.Image = CType(resources.GetObject("ts_materiali.Image"), System.Drawing.Image)
        Me.ts_materiali.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_materiali.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ts_materiali.Name = "ts_materiali"
        Me.ts_materiali.Size = New System.Drawing.Size(28, 28)
        Me.ts_materiali.Text = "Materiali"
        '
        'ts_sollecitazioni
        '
        Me.ts_sollecitazioni.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_sollecitazioni.Image = CType(resources.GetObject("ts_sollecitazioni.Image"), System.Drawing.Image)
        Me.ts_sollecitazioni.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_sollecitazioni.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_sollecitazioni.Name = "ts_sollecitazioni"
        Me.ts_sollecitazioni.Size = New System.Drawing.Size(28, 28)
        Me.ts_sollecitazioni.Text = "Sollecitazioni e casi di carico"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ts_proponi
        '
        Me.ts_proponi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_proponi.Image = CType(resources.GetObject("ts_proponi.Image"), System.Drawing.Image)
        Me.ts_proponi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_proponi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_proponi.Name = "ts_proponi"
        Me.ts_proponi.Size = New System.Drawing.Size(28, 28)
        Me.ts_proponi.Text = "Proponi"
        '
        'ts_calcola
        '
        Me.ts_calcola.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_calcola.Image = CType(resources.GetObject("ts_calcola.Image"), System.Drawing.Image)
        Me.ts_calcola.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_calcola.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_calcola.Name = "ts_calcola"
        Me.ts_calcola.Size = New System.Drawing.Size(28, 28)
        Me.ts_calcola.Text = "Calcola"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ts_ottimizza
        '
        Me.ts_ottimizza.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_ottimizza.Image = CType(resources.GetObject("ts_ottimizza.Image"), System.Drawing.Image)
        Me.ts_ottimizza.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_ottimizza.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_ottimizza.Name = "ts_ottimizza"
        Me.ts_ottimizza.Size = New System.Drawing.Size(28, 28)
        Me.ts_ottimizza.Text = "Ottimizza"
        '
        'ts_zoom_in
        '
        Me.ts_zoom_in.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_zoom_in.Image = CType(resources.GetObject("ts_zoom_in.Image"), System.Drawing.Image)
        Me.ts_zoom_in.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_zoom_in.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_zoom_in.Name = "ts_zoom_in"
        Me.ts_zoom_in.Size = New System.Drawing.Size(28, 28)
        Me.ts_zoom_in.Text = "Zoom in"
        '
        'ts_zoom_out
        '
        Me.ts_zoom_out.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_zoom_out.Image = CType(resources.GetObject("ts_zoom_out.Image"), System.Drawing.Image)
        Me.ts_zoom_out.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_zoom_out.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_zoom_out.Name = "ts_zoom_out"
        Me.ts_zoom_out.Size = New System.Drawing.Size(28, 28)
        Me.ts_zoom_out.Text = "Zoom out"
        '
        'ts_sposta
        '
        Me.ts_sposta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_sposta.Image = CType(resources.GetObject("ts_sposta.Image"), System.Drawing.Image)
        Me.ts_sposta.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_sposta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_sposta.Name = "ts_sposta"
        Me.ts_sposta.Size = New System.Drawing.Size(28, 28)
        Me.ts_sposta.Text = "Sposta"
        '
        'ts_ridisegna
        '
        Me.ts_ridisegna.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_ridisegna.Image = CType(resources.GetObject("ts_ridisegna.Image"), System.Drawing.Image)
        Me.ts_ridisegna.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_ridisegna.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ts_ridisegna.Name = "ts_ridisegna"
        Me.ts_ridisegna.Size = New System.Drawing.Size(28, 28)
        Me.ts_ridisegna.Text = "Ridisegna"
        '
        'ts_vis_pre
        '
        Me.ts_vis_pre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_vis_pre.Image = CType(resources.GetObject("ts_vis_pre.Image"), System.Drawing.Image)
        Me.ts_vis_pre.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_vis_pre.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_vis_pre.Name = "ts_vis_pre"
        Me.ts_vis_pre.Size = New System.Drawing.Size(28, 28)
        Me.ts_vis_pre.Text = "Precedente"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'ts_nero_bianco
        '
        Me.ts_nero_bianco.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_nero_bianco.Image = CType(resources.GetObject("ts_nero_bianco.Image"), System.Drawing.Image)
        Me.ts_nero_bianco.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_nero_bianco.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_nero_bianco.Name = "ts_nero_bianco"
        Me.ts_nero_bianco.Size = New System.Drawing.Size(28, 28)
        Me.ts_nero_bianco.Text = "Nero/bianco"
        '
        'ts_parametri
        '
        Me.ts_parametri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_parametri.Image = CType(resources.GetObject("ts_parametri.Image"), System.Drawing.Image)
        Me.ts_parametri.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_parametri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_parametri.Name = "ts_parametri"
        Me.ts_parametri.Size = New System.Drawing.Size(28, 28)
        Me.ts_parametri.Text = "Gestione parametri"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'ts_schema_nodo
        '
        Me.ts_schema_nodo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_schema_nodo.Image = CType(resources.GetObject("ts_schema_nodo.Image"), System.Drawing.Image)
        Me.ts_schema_nodo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_schema_nodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_schema_nodo.Name = "ts_schema_nodo"
        Me.ts_schema_nodo.Size = New System.Drawing.Size(28, 28)
        Me.ts_schema_nodo.Text = "Schema nodo"
        '
        'ts_3D_nodo
        '
        Me.ts_3D_nodo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_3D_nodo.Image = CType(resources.GetObject("ts_3D_nodo.Image"), System.Drawing.Image)
        Me.ts_3D_nodo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_3D_nodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_3D_nodo.Name = "ts_3D_nodo"
        Me.ts_3D_nodo.Size = New System.Drawing.Size(28, 28)
        Me.ts_3D_nodo.Text = "Vista 3D"
        '
        'ts_convenzioni_assi
        '
        Me.ts_convenzioni_assi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_convenzioni_assi.Image = CType(resources.GetObject("ts_convenzioni_assi.Image"), System.Drawing.Image)
        Me.ts_convenzioni_assi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_convenzioni_assi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_convenzioni_assi.Name = "ts_convenzioni_assi"
        Me.ts_convenzioni_assi.Size = New System.Drawing.Size(28, 28)
        Me.ts_convenzioni_assi.Text = "Convenzioni assi"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'ts_manuale
        '
        Me.ts_manuale.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_manuale.Image = CType(resources.GetObject("ts_manuale.Image"), System.Drawing.Image)
        Me.ts_manuale.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_manuale.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_manuale.Name = "ts_manuale"
        Me.ts_manuale.Size = New System.Drawing.Size(28, 28)
        Me.ts_manuale.Text = "Manuale"
        '
        'ts_tutorial
        '
        Me.ts_tutorial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_tutorial.Image = CType(resources.GetObject("ts_tutorial.Image"), System.Drawing.Image)
        Me.ts_tutorial.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_tutorial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_tutorial.Name = "ts_tutorial"
        Me.ts_tutorial.Size = New System.Drawing.Size(28, 28)
        Me.ts_tutorial.Text = "Tutorial"
        '
        'ts_info_contatti
        '
        Me.ts_info_contatti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_info_contatti.Image = CType(resources.GetObject("ts_info_contatti.Image"), System.Drawing.Image)
        Me.ts_info_contatti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_info_contatti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_info_contatti.Name = "ts_info_contatti"
        Me.ts_info_contatti.Size = New System.Drawing.Size(28, 28)
        Me.ts_info_contatti.Text = "Info e Contatti"
        '
        'rigacomando_c
        '
        Me.rigacomando_c.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.azione_c})
        Me.rigacomando_c.Location = New System.Drawing.Point(0, 56)
        Me.rigacomando_c.Name = "rigacomando_c"
        Me.rigacomando_c.Size = New System.Drawing.Size(1210, 25)
        Me.rigacomando_c.TabIndex = 50
        Me.rigacomando_c.Text = "ToolStrip3"
        '
        'azione_c
        '
        Me.azione_c.Name = "azione_c"
        Me.azione_c.Size = New System.Drawing.Size(120, 22)
        Me.azione_c.Text = "Inserisci un comando"
        '
        'inptast_c
        '
        Me.inptast_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.inptast_c.Location = New System.Drawing.Point(908, 59)
        Me.inptast_c.Name = "inptast_c"
        Me.inptast_c.Size = New System.Drawing.Size(294, 20)
        Me.inptast_c.TabIndex = 51
        '
        'PanelBasso_c
        '
        Me.PanelBasso_c.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelBasso_c.Controls.Add(Me.infomat_c)
        Me.PanelBasso_c.Controls.Add(Me.informa_c)
        Me.PanelBasso_c.Controls.Add(Me.aiuto_c)
        Me.PanelBasso_c.Controls.Add(Me.coordinate_c)
        Me.PanelBasso_c.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBasso_c.Location = New System.Drawing.Point(0, 752)
        Me.PanelBasso_c.Name = "PanelBasso_c"
        Me.PanelBasso_c.Size = New System.Drawing.Size(1210, 23)
        Me.PanelBasso_c.TabIndex = 52
        '
        'infomat_c
        '
        Me.infomat_c.Dock = System.Windows.Forms.DockStyle.Left
        Me.infomat_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.informa_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.informa_c.ForeColor = System.Drawing.Color.Black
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
        Me.aiuto_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.coordinate_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.coordinate_c.Location = New System.Drawing.Point(1054, 0)
        Me.coordinate_c.Name = "coordinate_c"
        Me.coordinate_c.Size = New System.Drawing.Size(152, 19)
        Me.coordinate_c.TabIndex = 1
        Me.coordinate_c.Text = "Z=0 Y=0"
        Me.coordinate_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "tasto_giu1")
        Me.ImageList1.Images.SetKeyName(1, "tasto_su1")
        Me.ImageList1.Images.SetKeyName(2, "tasto_giu")
        Me.ImageList1.Images.SetKeyName(3, "tasto_su")
        '
        'findis_c
        '
        Me.findis_c.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.findis_c.BackColor = System.Drawing.Color.Black
        Me.findis_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.findis_c.Location = New System.Drawing.Point(1, 84)
        Me.findis_c.Name = "findis_c"
        Me.findis_c.Size = New System.Drawing.Size(770, 667)
        Me.findis_c.TabIndex = 58
        Me.findis_c.TabStop = False
        '
        'cmStrip
        '
        Me.cmStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cms_0, Me.cms_1, Me.cms_2, Me.cms_3, Me.cms_4, Me.cms_5, Me.cms_6, Me.cms_7, Me.cms_8, Me.cms_9})
        Me.cmStrip.Name = "cmStrip"
        Me.cmStrip.Size = New System.Drawing.Size(108, 224)
        '
        'cms_0
        '
        Me.cms_0.Name = "cms_0"
        Me.cms_0.Size = New System.Drawing.Size(107, 22)
        Me.cms_0.Text = "cms_0"
        '
        'cms_1
        '
        Me.cms_1.Name = "cms_1"
        Me.cms_1.Size = New System.Drawing.Size(107, 22)
        Me.cms_1.Text = "cms_1"
        '
        'cms_2
        '
        Me.cms_2.Name = "cms_2"
        Me.cms_2.Size = New System.Drawing.Size(107, 22)
        Me.cms_2.Text = "cms_2"
        '
        'cms_3
        '
        Me.cms_3.Name = "cms_3"
        Me.cms_3.Size = New System.Drawing.Size(107, 22)
        Me.cms_3.Text = "cms_3"
        '
        'cms_4
        '
        Me.cms_4.Name = "cms_4"
        Me.cms_4.Size = New System.Drawing.Size(107, 22)
        Me.cms_4.Text = "cms_4"
        '
        'cms_5
        '
        Me.cms_5.Name = "cms_5"
        Me.cms_5.Size = New System.Drawing.Size(107, 22)
        Me.cms_5.Text = "cms_5"
        '
        'cms_6
        '
        Me.cms_6.Name = "cms_6"
        Me.cms_6.Size = New System.Drawing.Size(107, 22)
        Me.cms_6.Text = "cms_6"
        '
        'cms_7
        '
        Me.cms_7.Name = "cms_7"
        Me.cms_7.Size = New System.Drawing.Size(107, 22)
        Me.cms_7.Text = "cms_7"
        '
        'cms_8
        '
        Me.cms_8.Name = "cms_8"
        Me.cms_8.Size = New System.Drawing.Size(107, 22)
        Me.cms_8.Text = "cms_8"
        '
        'cms_9
        '
        Me.cms_9.Name = "cms_9"
        Me.cms_9.Size = New System.Drawing.Size(107, 22)
        Me.cms_9.Text = "cms_9"
        '
        'pannellobase_c
        '
        Me.pannellobase_c.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pannellobase_c.AutoScroll = True
        Me.pannellobase_c.BackColor = System.Drawing.Color.Transparent
        Me.pannellobase_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pannellobase_c.Controls.Add(Me.GB_contr_geometria_c)
        Me.pannellobase_c.Controls.Add(Me.GB_saldature_c)
        Me.pannellobase_c.Controls.Add(Me.GB_bulloni_c)
        Me.pannellobase_c.Controls.Add(Me.GB_nervature_c)
        Me.pannellobase_c.Controls.Add(Me.GB_piastra_c)
        Me.pannellobase_c.Controls.Add(Me.GB_fazzoletti_c)
        Me.pannellobase_c.Controls.Add(Me.GB_profili_c)
        Me.pannellobase_c.Location = New System.Drawing.Point(770, 274)
        Me.pannellobase_c.Name = "pannellobase_c"
        Me.pannellobase_c.Size = New System.Drawing.Size(440, 472)
        Me.pannellobase_c.TabIndex = 60
        '
        'GB_contr_geometria_c
        '
        Me.GB_contr_geometria_c.BackColor = System.Drawing.Color.LemonChiffon
        Me.GB_contr_geometria_c.BackgroundImage = CType(resources.GetObject("GB_contr_geometria_c.BackgroundImage"), System.Drawing.Image)
        Me.GB_contr_geometria_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GB_contr_geometria_c.Controls.Add(Me.TB_contr_geometria_c)
        Me.GB_contr_geometria_c.Controls.Add(Me.Bt_contr_geometria_c)
        Me.GB_contr_geometria_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_contr_geometria_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_contr_geometria_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GB_contr_geometria_c.Location = New System.Drawing.Point(0, 1159)
        Me.GB_contr_geometria_c.Name = "GB_contr_geometria_c"
        Me.GB_contr_geometria_c.Size = New System.Drawing.Size(421, 300)
        Me.GB_contr_geometria_c.TabIndex = 69
        Me.GB_contr_geometria_c.TabStop = False
        Me.GB_contr_geometria_c.Text = "Controlli geometrici [mm]"
        '
        'TB_contr_geometria_c
        '
        Me.TB_contr_geometria_c.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_contr_geometria_c.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.TB_contr_geometria_c.Location = New System.Drawing.Point(6, 22)
        Me.TB_contr_geometria_c.Multiline = True
        Me.TB_contr_geometria_c.Name = "TB_contr_geometria_c"
        Me.TB_contr_geometria_c.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB_contr_geometria_c.Size = New System.Drawing.Size(412, 272)
        Me.TB_contr_geometria_c.TabIndex = 225
        '
        'Bt_contr_geometria_c
        '
        Me.Bt_contr_geometria_c.BackgroundImage = CType(resources.GetObject("Bt_contr_geometria_c.BackgroundImage"), System.Drawing.Image)
        Me.Bt_contr_geometria_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bt_contr_geometria_c.Location = New System.Drawing.Point(400, 0)
        Me.Bt_contr_geometria_c.Name = "Bt_contr_geometria_c"
        Me.Bt_contr_geometria_c.Size = New System.Drawing.Size(20, 20)
        Me.Bt_contr_geometria_c.TabIndex = 51
        Me.Bt_contr_geometria_c.UseVisualStyleBackColor = True
        '
        'GB_saldature_c
        '
        Me.GB_saldature_c.BackColor = System.Drawing.Color.LemonChiffon
        Me.GB_saldature_c.BackgroundImage = CType(resources.GetObject("GB_saldature_c.BackgroundImage"), System.Drawing.Image)
        Me.GB_saldature_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GB_saldature_c.Controls.Add(Me.Bt_saldature_c)
        Me.GB_saldature_c.Controls.Add(Me.sald_s_c)
        Me.GB_saldature_c.Controls.Add(Me.sald_a2_c)
        Me.GB_saldature_c.Controls.Add(Me.Label38)
        Me.GB_saldature_c.Controls.Add(Me.Label36)
        Me.GB_saldature_c.Controls.Add(Me.sald_a1_c)
        Me.GB_saldature_c.Controls.Add(Me.Label32)
        Me.GB_saldature_c.Controls.Add(Me.PictureBox8)
        Me.GB_saldature_c.Controls.Add(Me.Label34)
        Me.GB_saldature_c.Controls.Add(Me.Label33)
        Me.GB_saldature_c.Controls.Add(Me.PictureBox7)
        Me.GB_saldature_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_saldature_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_saldature_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GB_saldature_c.Location = New System.Drawing.Point(0, 964)
        Me.GB_saldature_c.Name = "GB_saldature_c"
        Me.GB_saldature_c.Size = New System.Drawing.Size(421, 195)
        Me.GB_saldature_c.TabIndex = 68
        Me.GB_saldature_c.TabStop = False
        Me.GB_saldature_c.Text = "Saldature [mm]"
        '
        'Bt_saldature_c
        '
        Me.Bt_saldature_c.BackgroundImage = CType(resources.GetObject("Bt_saldature_c.BackgroundImage"), System.Drawing.Image)
        Me.Bt_saldature_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bt_saldature_c.Location = New System.Drawing.Point(400, 0)
        Me.Bt_saldature_c.Name = "Bt_saldature_c"
        Me.Bt_saldature_c.Size = New System.Drawing.Size(20, 20)
        Me.Bt_saldature_c.TabIndex = 51
        Me.Bt_saldature_c.UseVisualStyleBackColor = True
        '
        'sald_s_c
        '
        Me.sald_s_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sald_s_c.Location = New System.Drawing.Point(269, 105)
        Me.sald_s_c.Name = "sald_s_c"
        Me.sald_s_c.Size = New System.Drawing.Size(40, 22)
        Me.sald_s_c.TabIndex = 40
        Me.sald_s_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sald_a2_c
        '
        Me.sald_a2_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sald_a2_c.Location = New System.Drawing.Point(269, 65)
        Me.sald_a2_c.Name = "sald_a2_c"
        Me.sald_a2_c.Size = New System.Drawing.Size(40, 22)
        Me.sald_a2_c.TabIndex = 38
        Me.sald_a2_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(223, 109)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 15)
        Me.Label38.TabIndex = 37
        Me.Label38.Text = "s:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(215, 68)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(49, 15)
        Me.Label36.TabIndex = 35
        Me.Label36.Text = "lato 2:"
        '
        'sald_a1_c
        '
        Me.sald_a1_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sald_a1_c.Location = New System.Drawing.Point(84, 135)
        Me.sald_a1_c.Name = "sald_a1_c"
        Me.sald_a1_c.Size = New System.Drawing.Size(40, 22)
        Me.sald_a1_c.TabIndex = 33
        Me.sald_a1_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(28, 140)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(47, 15)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "lato 1:"
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.White
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(314, 22)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(70, 169)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox8.TabIndex = 30
        Me.PictureBox8.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(215, 19)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(69, 15)
        Me.Label34.TabIndex = 29
        Me.Label34.Text = "Nervatura"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(8, 54)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 15)
        Me.Label33.TabIndex = 28
        Me.Label33.Text = "Fazzoletto"
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.White
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(84, 43)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(97, 75)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 29
        Me.PictureBox7.TabStop = False
        '
        'GB_bulloni_c
        '
        Me.GB_bulloni_c.BackColor = System.Drawing.Color.Honeydew
        Me.GB_bulloni_c.BackgroundImage = CType(resources.GetObject("GB_bulloni_c.BackgroundImage"), System.Drawing.Image)
        Me.GB_bulloni_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GB_bulloni_c.Controls.Add(Me.CB_for_auto_c)
        Me.GB_bulloni_c.Controls.Add(Me.Label21)
        Me.GB_bulloni_c.Controls.Add(Me.bul_esse_c)
        Me.GB_bulloni_c.Controls.Add(Me.Label20)
        Me.GB_bulloni_c.Controls.Add(Me.Label19)
        Me.GB_bulloni_c.Controls.Add(Me.Label18)
        Me.GB_bulloni_c.Controls.Add(Me.bul_nome_c)
        Me.GB_bulloni_c.Controls.Add(Me.bul_ares_c)
        Me.GB_bulloni_c.Controls.Add(Me.bul_diam_c)
        Me.GB_bulloni_c.Controls.Add(Me.cmb_bul_dati_c)
        Me.GB_bulloni_c.Controls.Add(Me.Bt_bulloni_c)
        Me.GB_bulloni_c.Controls.Add(Me.bul_e2_c)
        Me.GB_bulloni_c.Controls.Add(Me.Label31)
        Me.GB_bulloni_c.Controls.Add(Me.bul_e1_c)
        Me.GB_bulloni_c.Controls.Add(Me.bul_foro_c)
        Me.GB_bulloni_c.Controls.Add(Me.Label28)
        Me.GB_bulloni_c.Controls.Add(Me.Label10)
        Me.GB_bulloni_c.Controls.Add(Me.Label9)
        Me.GB_bulloni_c.Controls.Add(Me.PictureBox1)
        Me.GB_bulloni_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_bulloni_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_bulloni_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GB_bulloni_c.Location = New System.Drawing.Point(0, 709)
        Me.GB_bulloni_c.Name = "GB_bulloni_c"
        Me.GB_bulloni_c.Size = New System.Drawing.Size(421, 255)
        Me.GB_bulloni_c.TabIndex = 67
        Me.GB_bulloni_c.TabStop = False
        Me.GB_bulloni_c.Text = "Bulloni [mm]"
        '
        'CB_for_auto_c
        '
        Me.CB_for_auto_c.AutoSize = True
        Me.CB_for_auto_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_for_auto_c.Checked = True
        Me.CB_for_auto_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_for_auto_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_for_auto_c.ForeColor = System.Drawing.Color.Black
        Me.CB_for_auto_c.Location = New System.Drawing.Point(117, 170)
        Me.CB_for_auto_c.Name = "CB_for_auto_c"
        Me.CB_for_auto_c.Size = New System.Drawing.Size(96, 18)
        Me.CB_for_auto_c.TabIndex = 60
        Me.CB_for_auto_c.Text = "Automatico"
        Me.CB_for_auto_c.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(146, 115)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(15, 15)
        Me.Label21.TabIndex = 59
        Me.Label21.Text = "s:"
        '
        'bul_esse_c
        '
        Me.bul_esse_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bul_esse_c.Location = New System.Drawing.Point(164, 110)
        Me.bul_esse_c.Name = "bul_esse_c"
        Me.bul_esse_c.ReadOnly = True
        Me.bul_esse_c.Size = New System.Drawing.Size(40, 22)
        Me.bul_esse_c.TabIndex = 58
        Me.bul_esse_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(129, 81)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 15)
        Me.Label20.TabIndex = 57
        Me.Label20.Text = "sigla:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(10, 117)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(67, 15)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "A-res[cm2]:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(10, 81)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 15)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "diametro:"
        '
        'bul_nome_c
        '
        Me.bul_nome_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bul_nome_c.Location = New System.Drawing.Point(164, 78)
        Me.bul_nome_c.Name = "bul_nome_c"
        Me.bul_nome_c.ReadOnly = True
        Me.bul_nome_c.Size = New System.Drawing.Size(40, 22)
        Me.bul_nome_c.TabIndex = 54
        Me.bul_nome_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bul_ares_c
        '
        Me.bul_ares_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bul_ares_c.Location = New System.Drawing.Point(77, 112)
        Me.bul_ares_c.Name = "bul_ares_c"
        Me.bul_ares_c.ReadOnly = True
        Me.bul_ares_c.Size = New System.Drawing.Size(45, 22)
        Me.bul_ares_c.TabIndex = 53
        Me.bul_ares_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bul_diam_c
        '
        Me.bul_diam_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bul_diam_c.Location = New System.Drawing.Point(74, 78)
        Me.bul_diam_c.Name = "bul_diam_c"
        Me.bul_diam_c.ReadOnly = True
        Me.bul_diam_c.Size = New System.Drawing.Size(40, 22)
        Me.bul_diam_c.TabIndex = 52
        Me.bul_diam_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmb_bul_dati_c
        '
        Me.cmb_bul_dati_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_bul_dati_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_bul_dati_c.FormattingEnabled = True
        Me.cmb_bul_dati_c.Location = New System.Drawing.Point(125, 35)
        Me.cmb_bul_dati_c.Name = "cmb_bul_dati_c"
        Me.cmb_bul_dati_c.Size = New System.Drawing.Size(54, 22)
        Me.cmb_bul_dati_c.TabIndex = 51
        '
        'Bt_bulloni_c
        '
        Me.Bt_bulloni_c.BackgroundImage = CType(resources.GetObject("Bt_bulloni_c.BackgroundImage"), System.Drawing.Image)
        Me.Bt_bulloni_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bt_bulloni_c.Location = New System.Drawing.Point(400, 0)
        Me.Bt_bulloni_c.Name = "Bt_bulloni_c"
        Me.Bt_bulloni_c.Size = New System.Drawing.Size(20, 20)
        Me.Bt_bulloni_c.TabIndex = 50
        Me.Bt_bulloni_c.UseVisualStyleBackColor = True
        '
        'bul_e2_c
        '
        Me.bul_e2_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bul_e2_c.Location = New System.Drawing.Point(159, 201)
        Me.bul_e2_c.Name = "bul_e2_c"
        Me.bul_e2_c.Size = New System.Drawing.Size(40, 22)
        Me.bul_e2_c.TabIndex = 26
        Me.bul_e2_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(122, 206)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(27, 15)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "e2:"
        '
        'bul_e1_c
        '
        Me.bul_e1_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bul_e1_c.Location = New System.Drawing.Point(71, 201)
        Me.bul_e1_c.Name = "bul_e1_c"
        Me.bul_e1_c.Size = New System.Drawing.Size(40, 22)
        Me.bul_e1_c.TabIndex = 23
        Me.bul_e1_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bul_foro_c
        '
        Me.bul_foro_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bul_foro_c.Location = New System.Drawing.Point(71, 168)
        Me.bul_foro_c.Name = "bul_foro_c"
        Me.bul_foro_c.Size = New System.Drawing.Size(40, 22)
        Me.bul_foro_c.TabIndex = 21
        Me.bul_foro_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(40, 206)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(25, 15)
        Me.Label28.TabIndex = 20
        Me.Label28.Text = "e1:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(18, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Tipo bulloni:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(6, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 15)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Φ(foro):"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(218, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(170, 219)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'GB_nervature_c
        '
        Me.GB_nervature_c.BackColor = System.Drawing.Color.LemonChiffon
        Me.GB_nervature_c.BackgroundImage = CType(resources.GetObject("GB_nervature_c.BackgroundImage"), System.Drawing.Image)
        Me.GB_nervature_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GB_nervature_c.Controls.Add(Me.cmb_nerv_num_c)
        Me.GB_nervature_c.Controls.Add(Me.Bt_nervature_c)
        Me.GB_nervature_c.Controls.Add(Me.Label29)
        Me.GB_nervature_c.Controls.Add(Me.nerv_spe_c)
        Me.GB_nervature_c.Controls.Add(Me.Label30)
        Me.GB_nervature_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_nervature_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_nervature_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GB_nervature_c.Location = New System.Drawing.Point(0, 644)
        Me.GB_nervature_c.Name = "GB_nervature_c"
        Me.GB_nervature_c.Size = New System.Drawing.Size(421, 65)
        Me.GB_nervature_c.TabIndex = 66
        Me.GB_nervature_c.TabStop = False
        Me.GB_nervature_c.Text = "Nervature"
        '
        'cmb_nerv_num_c
        '
        Me.cmb_nerv_num_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_nerv_num_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_nerv_num_c.FormattingEnabled = True
        Me.cmb_nerv_num_c.Location = New System.Drawing.Point(315, 24)
        Me.cmb_nerv_num_c.Name = "cmb_nerv_num_c"
        Me.cmb_nerv_num_c.Size = New System.Drawing.Size(54, 22)
        Me.cmb_nerv_num_c.TabIndex = 50
        '
        'Bt_nervature_c
        '
        Me.Bt_nervature_c.BackColor = System.Drawing.Color.Transparent
        Me.Bt_nervature_c.BackgroundImage = CType(resources.GetObject("Bt_nervature_c.BackgroundImage"), System.Drawing.Image)
        Me.Bt_nervature_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bt_nervature_c.Location = New System.Drawing.Point(400, 0)
        Me.Bt_nervature_c.Name = "Bt_nervature_c"
        Me.Bt_nervature_c.Size = New System.Drawing.Size(20, 20)
        Me.Bt_nervature_c.TabIndex = 49
        Me.Bt_nervature_c.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(217, 30)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(62, 15)
        Me.Label29.TabIndex = 13
        Me.Label29.Text = "Numero:"
        '
        'nerv_spe_c
        '
        Me.nerv_spe_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nerv_spe_c.Location = New System.Drawing.Point(130, 24)
        Me.nerv_spe_c.Name = "nerv_spe_c"
        Me.nerv_spe_c.Size = New System.Drawing.Size(40, 22)
        Me.nerv_spe_c.TabIndex = 8
        Me.nerv_spe_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(33, 30)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(95, 15)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "Spessore[mm]:"
        '
        'GB_piastra_c
        '
        Me.GB_piastra_c.BackColor = System.Drawing.Color.Transparent
        Me.GB_piastra_c.BackgroundImage = CType(resources.GetObject("GB_piastra_c.BackgroundImage"), System.Drawing.Image)
        Me.GB_piastra_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GB_piastra_c.Controls.Add(Me.Bt_piastra_c)
        Me.GB_piastra_c.Controls.Add(Me.pia_alt_c)
        Me.GB_piastra_c.Controls.Add(Me.Label25)
        Me.GB_piastra_c.Controls.Add(Me.pia_larg_c)
        Me.GB_piastra_c.Controls.Add(Me.Label26)
        Me.GB_piastra_c.Controls.Add(Me.pia_spe_c)
        Me.GB_piastra_c.Controls.Add(Me.Label27)
        Me.GB_piastra_c.Controls.Add(Me.PictureBox5)
        Me.GB_piastra_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_piastra_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_piastra_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GB_piastra_c.Location = New System.Drawing.Point(0, 474)
        Me.GB_piastra_c.Name = "GB_piastra_c"
        Me.GB_piastra_c.Size = New System.Drawing.Size(421, 170)
        Me.GB_piastra_c.TabIndex = 65
        Me.GB_piastra_c.TabStop = False
        Me.GB_piastra_c.Text = "Piastra [mm]"
        '
        'Bt_piastra_c
        '
        Me.Bt_piastra_c.BackgroundImage = CType(resources.GetObject("Bt_piastra_c.BackgroundImage"), System.Drawing.Image)
        Me.Bt_piastra_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bt_piastra_c.Location = New System.Drawing.Point(400, 0)
        Me.Bt_piastra_c.Name = "Bt_piastra_c"
        Me.Bt_piastra_c.Size = New System.Drawing.Size(20, 20)
        Me.Bt_piastra_c.TabIndex = 48
        Me.Bt_piastra_c.UseVisualStyleBackColor = True
        '
        'pia_alt_c
        '
        Me.pia_alt_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pia_alt_c.Location = New System.Drawing.Point(138, 98)
        Me.pia_alt_c.Name = "pia_alt_c"
        Me.pia_alt_c.Size = New System.Drawing.Size(40, 22)
        Me.pia_alt_c.TabIndex = 16
        Me.pia_alt_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(22, 104)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 15)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "Altezza(H):"
        '
        'pia_larg_c
        '
        Me.pia_larg_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pia_larg_c.Location = New System.Drawing.Point(138, 68)
        Me.pia_larg_c.Name = "pia_larg_c"
        Me.pia_larg_c.Size = New System.Drawing.Size(40, 22)
        Me.pia_larg_c.TabIndex = 14
        Me.pia_larg_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(22, 74)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 15)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "Larghezza(B):"
        '
        'pia_spe_c
        '
        Me.pia_spe_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pia_spe_c.Location = New System.Drawing.Point(138, 38)
        Me.pia_spe_c.Name = "pia_spe_c"
        Me.pia_spe_c.Size = New System.Drawing.Size(40, 22)
        Me.pia_spe_c.TabIndex = 8
        Me.pia_spe_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(22, 44)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 15)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Spessore:"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(198, 22)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(193, 129)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 9
        Me.PictureBox5.TabStop = False
        '
        'GB_fazzoletti_c
        '
        Me.GB_fazzoletti_c.BackColor = System.Drawing.Color.LemonChiffon
        Me.GB_fazzoletti_c.BackgroundImage = CType(resources.GetObject("GB_fazzoletti_c.BackgroundImage"), System.Drawing.Image)
        Me.GB_fazzoletti_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GB_fazzoletti_c.Controls.Add(Me.faz_rientr_c)
        Me.GB_fazzoletti_c.Controls.Add(Me.Label17)
        Me.GB_fazzoletti_c.Controls.Add(Me.Bt_fazzoletti_c)
        Me.GB_fazzoletti_c.Controls.Add(Me.faz_incl_c)
        Me.GB_fazzoletti_c.Controls.Add(Me.Label39)
        Me.GB_fazzoletti_c.Controls.Add(Me.faz_alt_c)
        Me.GB_fazzoletti_c.Controls.Add(Me.Label24)
        Me.GB_fazzoletti_c.Controls.Add(Me.faz_lung_c)
        Me.GB_fazzoletti_c.Controls.Add(Me.Label14)
        Me.GB_fazzoletti_c.Controls.Add(Me.faz_spe_c)
        Me.GB_fazzoletti_c.Controls.Add(Me.Label13)
        Me.GB_fazzoletti_c.Controls.Add(Me.PictureBox4)
        Me.GB_fazzoletti_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_fazzoletti_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_fazzoletti_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GB_fazzoletti_c.Location = New System.Drawing.Point(0, 320)
        Me.GB_fazzoletti_c.Name = "GB_fazzoletti_c"
        Me.GB_fazzoletti_c.Size = New System.Drawing.Size(421, 154)
        Me.GB_fazzoletti_c.TabIndex = 64
        Me.GB_fazzoletti_c.TabStop = False
        Me.GB_fazzoletti_c.Text = "Fazzoletti [mm]"
        '
        'faz_rientr_c
        '
        Me.faz_rientr_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.faz_rientr_c.Location = New System.Drawing.Point(151, 125)
        Me.faz_rientr_c.Name = "faz_rientr_c"
        Me.faz_rientr_c.Size = New System.Drawing.Size(50, 22)
        Me.faz_rientr_c.TabIndex = 49
        Me.faz_rientr_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(38, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 15)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Rientro:"
        '
        'Bt_fazzoletti_c
        '
        Me.Bt_fazzoletti_c.BackgroundImage = CType(resources.GetObject("Bt_fazzoletti_c.BackgroundImage"), System.Drawing.Image)
        Me.Bt_fazzoletti_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bt_fazzoletti_c.Location = New System.Drawing.Point(400, 0)
        Me.Bt_fazzoletti_c.Name = "Bt_fazzoletti_c"
        Me.Bt_fazzoletti_c.Size = New System.Drawing.Size(20, 20)
        Me.Bt_fazzoletti_c.TabIndex = 47
        Me.Bt_fazzoletti_c.UseVisualStyleBackColor = True
        '
        'faz_incl_c
        '
        Me.faz_incl_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.faz_incl_c.Location = New System.Drawing.Point(151, 100)
        Me.faz_incl_c.Name = "faz_incl_c"
        Me.faz_incl_c.Size = New System.Drawing.Size(50, 22)
        Me.faz_incl_c.TabIndex = 19
        Me.faz_incl_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(38, 103)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(105, 15)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "Inclinazione(θ):"
        '
        'faz_alt_c
        '
        Me.faz_alt_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.faz_alt_c.Location = New System.Drawing.Point(151, 75)
        Me.faz_alt_c.Name = "faz_alt_c"
        Me.faz_alt_c.Size = New System.Drawing.Size(50, 22)
        Me.faz_alt_c.TabIndex = 16
        Me.faz_alt_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(38, 78)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 15)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "Altezza(h):"
        '
        'faz_lung_c
        '
        Me.faz_lung_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.faz_lung_c.Location = New System.Drawing.Point(151, 50)
        Me.faz_lung_c.Name = "faz_lung_c"
        Me.faz_lung_c.Size = New System.Drawing.Size(50, 22)
        Me.faz_lung_c.TabIndex = 14
        Me.faz_lung_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(38, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 15)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Lunghezza(L):"
        '
        'faz_spe_c
        '
        Me.faz_spe_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.faz_spe_c.Location = New System.Drawing.Point(151, 25)
        Me.faz_spe_c.Name = "faz_spe_c"
        Me.faz_spe_c.Size = New System.Drawing.Size(50, 22)
        Me.faz_spe_c.TabIndex = 8
        Me.faz_spe_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(38, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 15)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Spessore:"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(232, 28)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(159, 101)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 9
        Me.PictureBox4.TabStop = False
        '
        'GB_profili_c
        '
        Me.GB_profili_c.BackColor = System.Drawing.Color.Transparent
        Me.GB_profili_c.BackgroundImage = CType(resources.GetObject("GB_profili_c.BackgroundImage"), System.Drawing.Image)
        Me.GB_profili_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GB_profili_c.Controls.Add(Me.Bt_profili_c)
        Me.GB_profili_c.Controls.Add(Me.Label8)
        Me.GB_profili_c.Controls.Add(Me.Label11)
        Me.GB_profili_c.Controls.Add(Me.Label12)
        Me.GB_profili_c.Controls.Add(Me.Label15)
        Me.GB_profili_c.Controls.Add(Me.Label16)
        Me.GB_profili_c.Controls.Add(Me.Label6)
        Me.GB_profili_c.Controls.Add(Me.Label5)
        Me.GB_profili_c.Controls.Add(Me.Label4)
        Me.GB_profili_c.Controls.Add(Me.Label3)
        Me.GB_profili_c.Controls.Add(Me.ante_prof_c)
        Me.GB_profili_c.Controls.Add(Me.arc_e_c)
        Me.GB_profili_c.Controls.Add(Me.arc_a_c)
        Me.GB_profili_c.Controls.Add(Me.arc_r_c)
        Me.GB_profili_c.Controls.Add(Me.arc_b_c)
        Me.GB_profili_c.Controls.Add(Me.arc_h_c)
        Me.GB_profili_c.Controls.Add(Me.trv_e_c)
        Me.GB_profili_c.Controls.Add(Me.trv_a_c)
        Me.GB_profili_c.Controls.Add(Me.trv_r_c)
        Me.GB_profili_c.Controls.Add(Me.trv_b_c)
        Me.GB_profili_c.Controls.Add(Me.trv_h_c)
        Me.GB_profili_c.Controls.Add(Me.Label7)
        Me.GB_profili_c.Controls.Add(Me.Label1)
        Me.GB_profili_c.Controls.Add(Me.profiloArcareccio_c)
        Me.GB_profili_c.Controls.Add(Me.profiloTrave_c)
        Me.GB_profili_c.Controls.Add(Me.Label2)
        Me.GB_profili_c.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_profili_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_profili_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GB_profili_c.Location = New System.Drawing.Point(0, 0)
        Me.GB_profili_c.Name = "GB_profili_c"
        Me.GB_profili_c.Size = New System.Drawing.Size(421, 320)
        Me.GB_profili_c.TabIndex = 63
        Me.GB_profili_c.TabStop = False
        Me.GB_profili_c.Text = "Profili [mm]"
        '
        'Bt_profili_c
        '
        Me.Bt_profili_c.BackgroundImage = CType(resources.GetObject("Bt_profili_c.BackgroundImage"), System.Drawing.Image)
        Me.Bt_profili_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bt_profili_c.ImageKey = "(nessuno)"
        Me.Bt_profili_c.ImageList = Me.ImageList1
        Me.Bt_profili_c.Location = New System.Drawing.Point(400, 0)
        Me.Bt_profili_c.Name = "Bt_profili_c"
        Me.Bt_profili_c.Size = New System.Drawing.Size(20, 20)
        Me.Bt_profili_c.TabIndex = 46
        Me.Bt_profili_c.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(80, 255)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 14)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "e:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(10, 255)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 14)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "a:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(150, 226)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 14)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "r:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(80, 226)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 14)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "b:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(10, 226)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 14)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "h:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(80, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 14)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "e:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(10, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 14)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "a:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(150, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 14)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "r:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(80, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 14)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "b:"
        '
        'ante_prof_c
        '
        Me.ante_prof_c.BackColor = System.Drawing.Color.GhostWhite
        Me.ante_prof_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ante_prof_c.Location = New System.Drawing.Point(218, 22)
        Me.ante_prof_c.Name = "ante_prof_c"
        Me.ante_prof_c.Size = New System.Drawing.Size(173, 281)
        Me.ante_prof_c.TabIndex = 13
        Me.ante_prof_c.TabStop = False
        '
        'arc_e_c
        '
        Me.arc_e_c.BackColor = System.Drawing.SystemColors.Control
        Me.arc_e_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.arc_e_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arc_e_c.Location = New System.Drawing.Point(102, 253)
        Me.arc_e_c.Name = "arc_e_c"
        Me.arc_e_c.ReadOnly = True
        Me.arc_e_c.Size = New System.Drawing.Size(40, 22)
        Me.arc_e_c.TabIndex = 35
        Me.arc_e_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'arc_a_c
        '
        Me.arc_a_c.BackColor = System.Drawing.SystemColors.Control
        Me.arc_a_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.arc_a_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arc_a_c.Location = New System.Drawing.Point(32, 253)
        Me.arc_a_c.Name = "arc_a_c"
        Me.arc_a_c.ReadOnly = True
        Me.arc_a_c.Size = New System.Drawing.Size(40, 22)
        Me.arc_a_c.TabIndex = 34
        Me.arc_a_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'arc_r_c
        '
        Me.arc_r_c.BackColor = System.Drawing.SystemColors.Control
        Me.arc_r_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.arc_r_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arc_r_c.Location = New System.Drawing.Point(172, 223)
        Me.arc_r_c.Name = "arc_r_c"
        Me.arc_r_c.ReadOnly = True
        Me.arc_r_c.Size = New System.Drawing.Size(40, 22)
        Me.arc_r_c.TabIndex = 33
        Me.arc_r_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'arc_b_c
        '
        Me.arc_b_c.BackColor = System.Drawing.SystemColors.Control
        Me.arc_b_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.arc_b_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arc_b_c.Location = New System.Drawing.Point(102, 223)
        Me.arc_b_c.Name = "arc_b_c"
        Me.arc_b_c.ReadOnly = True
        Me.arc_b_c.Size = New System.Drawing.Size(40, 22)
        Me.arc_b_c.TabIndex = 32
        Me.arc_b_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'arc_h_c
        '
        Me.arc_h_c.BackColor = System.Drawing.SystemColors.Control
        Me.arc_h_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.arc_h_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arc_h_c.Location = New System.Drawing.Point(32, 223)
        Me.arc_h_c.Name = "arc_h_c"
        Me.arc_h_c.ReadOnly = True
        Me.arc_h_c.Size = New System.Drawing.Size(40, 22)
        Me.arc_h_c.TabIndex = 31
        Me.arc_h_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'trv_e_c
        '
        Me.trv_e_c.BackColor = System.Drawing.SystemColors.Control
        Me.trv_e_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trv_e_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trv_e_c.Location = New System.Drawing.Point(102, 117)
        Me.trv_e_c.Name = "trv_e_c"
        Me.trv_e_c.ReadOnly = True
        Me.trv_e_c.Size = New System.Drawing.Size(40, 22)
        Me.trv_e_c.TabIndex = 30
        Me.trv_e_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'trv_a_c
        '
        Me.trv_a_c.BackColor = System.Drawing.SystemColors.Control
        Me.trv_a_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trv_a_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trv_a_c.Location = New System.Drawing.Point(32, 117)
        Me.trv_a_c.Name = "trv_a_c"
        Me.trv_a_c.ReadOnly = True
        Me.trv_a_c.Size = New System.Drawing.Size(40, 22)
        Me.trv_a_c.TabIndex = 29
        Me.trv_a_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'trv_r_c
        '
        Me.trv_r_c.BackColor = System.Drawing.SystemColors.Control
        Me.trv_r_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trv_r_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trv_r_c.Location = New System.Drawing.Point(172, 87)
        Me.trv_r_c.Name = "trv_r_c"
        Me.trv_r_c.ReadOnly = True
        Me.trv_r_c.Size = New System.Drawing.Size(40, 22)
        Me.trv_r_c.TabIndex = 28
        Me.trv_r_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'trv_b_c
        '
        Me.trv_b_c.BackColor = System.Drawing.SystemColors.Control
        Me.trv_b_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trv_b_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trv_b_c.Location = New System.Drawing.Point(102, 87)
        Me.trv_b_c.Name = "trv_b_c"
        Me.trv_b_c.ReadOnly = True
        Me.trv_b_c.Size = New System.Drawing.Size(40, 22)
        Me.trv_b_c.TabIndex = 27
        Me.trv_b_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'trv_h_c
        '
        Me.trv_h_c.BackColor = System.Drawing.SystemColors.Control
        Me.trv_h_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trv_h_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trv_h_c.Location = New System.Drawing.Point(32, 87)
        Me.trv_h_c.Name = "trv_h_c"
        Me.trv_h_c.ReadOnly = True
        Me.trv_h_c.Size = New System.Drawing.Size(40, 22)
        Me.trv_h_c.TabIndex = 26
        Me.trv_h_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(32, 156)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Trave secondaria:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Maiandra GD", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(32, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Trave principale:"
        '
        'profiloArcareccio_c
        '
        Me.profiloArcareccio_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.profiloArcareccio_c.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.profiloArcareccio_c.FormattingEnabled = True
        Me.profiloArcareccio_c.Location = New System.Drawing.Point(32, 181)
        Me.profiloArcareccio_c.Name = "profiloArcareccio_c"
        Me.profiloArcareccio_c.Size = New System.Drawing.Size(146, 24)
        Me.profiloArcareccio_c.TabIndex = 4
        '
        'profiloTrave_c
        '
        Me.profiloTrave_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.profiloTrave_c.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.profiloTrave_c.FormattingEnabled = True
        Me.profiloTrave_c.Location = New System.Drawing.Point(32, 45)
        Me.profiloTrave_c.Name = "profiloTrave_c"
        Me.profiloTrave_c.Size = New System.Drawing.Size(146, 24)
        Me.profiloTrave_c.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(10, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 14)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "h:"
        '
        'GB_pannelli_c
        '
        Me.GB_pannelli_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_pannelli_c.BackColor = System.Drawing.Color.Transparent
        Me.GB_pannelli_c.BackgroundImage = CType(resources.GetObject("GB_pannelli_c.BackgroundImage"), System.Drawing.Image)
        Me.GB_pannelli_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GB_pannelli_c.Controls.Add(Me.uno_contr_geometria_c)
        Me.GB_pannelli_c.Controls.Add(Me.uno_saldature_c)
        Me.GB_pannelli_c.Controls.Add(Me.uno_bulloni_c)
        Me.GB_pannelli_c.Controls.Add(Me.uno_nervature_c)
        Me.GB_pannelli_c.Controls.Add(Me.uno_piastra_c)
        Me.GB_pannelli_c.Controls.Add(Me.uno_fazzoletti_c)
        Me.GB_pannelli_c.Controls.Add(Me.uno_profili_c)
        Me.GB_pannelli_c.Controls.Add(Me.betatest_c)
        Me.GB_pannelli_c.Controls.Add(Me.CB_contr_geometria_c)
        Me.GB_pannelli_c.Controls.Add(Me.CB_nervature_c)
        Me.GB_pannelli_c.Controls.Add(Me.CB_bulloni_c)
        Me.GB_pannelli_c.Controls.Add(Me.CB_saldature_c)
        Me.GB_pannelli_c.Controls.Add(Me.CB_piastra_c)
        Me.GB_pannelli_c.Controls.Add(Me.CB_fazzoletti_c)
        Me.GB_pannelli_c.Controls.Add(Me.CB_profili_c)
        Me.GB_pannelli_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_pannelli_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GB_pannelli_c.Location = New System.Drawing.Point(770, 85)
        Me.GB_pannelli_c.Name = "GB_pannelli_c"
        Me.GB_pannelli_c.Size = New System.Drawing.Size(440, 78)
        Me.GB_pannelli_c.TabIndex = 63
        Me.GB_pannelli_c.TabStop = False
        Me.GB_pannelli_c.Text = "Pannelli"
        '
        'uno_contr_geometria_c
        '
        Me.uno_contr_geometria_c.Font = New System.Drawing.Font("Agency FB", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uno_contr_geometria_c.Image = CType(resources.GetObject("uno_contr_geometria_c.Image"), System.Drawing.Image)
        Me.uno_contr_geometria_c.Location = New System.Drawing.Point(7, 58)
        Me.uno_contr_geometria_c.Name = "uno_contr_geometria_c"
        Me.uno_contr_geometria_c.Size = New System.Drawing.Size(16, 16)
        Me.uno_contr_geometria_c.TabIndex = 77
        Me.uno_contr_geometria_c.UseVisualStyleBackColor = True
        '
        'uno_saldature_c
        '
        Me.uno_saldature_c.Font = New System.Drawing.Font("Agency FB", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uno_saldature_c.Image = CType(resources.GetObject("uno_saldature_c.Image"), System.Drawing.Image)
        Me.uno_saldature_c.Location = New System.Drawing.Point(277, 39)
        Me.uno_saldature_c.Name = "uno_saldature_c"
        Me.uno_saldature_c.Size = New System.Drawing.Size(16, 16)
        Me.uno_saldature_c.TabIndex = 76
        Me.uno_saldature_c.UseVisualStyleBackColor = True
        '
        'uno_bulloni_c
        '
        Me.uno_bulloni_c.Font = New System.Drawing.Font("Agency FB", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uno_bulloni_c.Image = CType(resources.GetObject("uno_bulloni_c.Image"), System.Drawing.Image)
        Me.uno_bulloni_c.Location = New System.Drawing.Point(278, 19)
        Me.uno_bulloni_c.Name = "uno_bulloni_c"
        Me.uno_bulloni_c.Size = New System.Drawing.Size(16, 16)
        Me.uno_bulloni_c.TabIndex = 75
        Me.uno_bulloni_c.UseVisualStyleBackColor = True
        '
        'uno_nervature_c
        '
        Me.uno_nervature_c.Font = New System.Drawing.Font("Agency FB", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uno_nervature_c.Image = CType(resources.GetObject("uno_nervature_c.Image"), System.Drawing.Image)
        Me.uno_nervature_c.Location = New System.Drawing.Point(166, 39)
        Me.uno_nervature_c.Name = "uno_nervature_c"
        Me.uno_nervature_c.Size = New System.Drawing.Size(16, 16)
        Me.uno_nervature_c.TabIndex = 74
        Me.uno_nervature_c.UseVisualStyleBackColor = True
        '
        'uno_piastra_c
        '
        Me.uno_piastra_c.Font = New System.Drawing.Font("Agency FB", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uno_piastra_c.Image = CType(resources.GetObject("uno_piastra_c.Image"), System.Drawing.Image)
        Me.uno_piastra_c.Location = New System.Drawing.Point(167, 19)
        Me.uno_piastra_c.Name = "uno_piastra_c"
        Me.uno_piastra_c.Size = New System.Drawing.Size(16, 16)
        Me.uno_piastra_c.TabIndex = 73
        Me.uno_piastra_c.UseVisualStyleBackColor = True
        '
        'uno_fazzoletti_c
        '
        Me.uno_fazzoletti_c.Font = New System.Drawing.Font("Agency FB", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uno_fazzoletti_c.Image = CType(resources.GetObject("uno_fazzoletti_c.Image"), System.Drawing.Image)
        Me.uno_fazzoletti_c.Location = New System.Drawing.Point(7, 38)
        Me.uno_fazzoletti_c.Name = "uno_fazzoletti_c"
        Me.uno_fazzoletti_c.Size = New System.Drawing.Size(16, 16)
        Me.uno_fazzoletti_c.TabIndex = 72
        Me.uno_fazzoletti_c.UseVisualStyleBackColor = True
        '
        'uno_profili_c
        '
        Me.uno_profili_c.Font = New System.Drawing.Font("Agency FB", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uno_profili_c.Image = CType(resources.GetObject("uno_profili_c.Image"), System.Drawing.Image)
        Me.uno_profili_c.Location = New System.Drawing.Point(7, 18)
        Me.uno_profili_c.Name = "uno_profili_c"
        Me.uno_profili_c.Size = New System.Drawing.Size(16, 16)
        Me.uno_profili_c.TabIndex = 71
        Me.uno_profili_c.UseVisualStyleBackColor = True
        '
        'betatest_c
        '
        Me.betatest_c.AutoSize = True
        Me.betatest_c.BackColor = System.Drawing.Color.Black
        Me.betatest_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.betatest_c.ForeColor = System.Drawing.Color.Red
        Me.betatest_c.Location = New System.Drawing.Point(345, 57)
        Me.betatest_c.Name = "betatest_c"
        Me.betatest_c.Size = New System.Drawing.Size(83, 16)
        Me.betatest_c.TabIndex = 69
        Me.betatest_c.Text = "BETA TEST"
        '
        'CB_contr_geometria_c
        '
        Me.CB_contr_geometria_c.AutoSize = True
        Me.CB_contr_geometria_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_contr_geometria_c.Checked = True
        Me.CB_contr_geometria_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_contr_geometria_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_contr_geometria_c.ForeColor = System.Drawing.Color.Black
        Me.CB_contr_geometria_c.Location = New System.Drawing.Point(23, 57)
        Me.CB_contr_geometria_c.Name = "CB_contr_geometria_c"
        Me.CB_contr_geometria_c.Size = New System.Drawing.Size(148, 18)
        Me.CB_contr_geometria_c.TabIndex = 69
        Me.CB_contr_geometria_c.Text = "Controlli Geometrici"
        Me.CB_contr_geometria_c.UseVisualStyleBackColor = False
        '
        'CB_nervature_c
        '
        Me.CB_nervature_c.AutoSize = True
        Me.CB_nervature_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_nervature_c.Checked = True
        Me.CB_nervature_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_nervature_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_nervature_c.ForeColor = System.Drawing.Color.Black
        Me.CB_nervature_c.Location = New System.Drawing.Point(182, 38)
        Me.CB_nervature_c.Name = "CB_nervature_c"
        Me.CB_nervature_c.Size = New System.Drawing.Size(89, 18)
        Me.CB_nervature_c.TabIndex = 4
        Me.CB_nervature_c.Text = "Nervature"
        Me.CB_nervature_c.UseVisualStyleBackColor = False
        '
        'CB_bulloni_c
        '
        Me.CB_bulloni_c.AutoSize = True
        Me.CB_bulloni_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_bulloni_c.Checked = True
        Me.CB_bulloni_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_bulloni_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_bulloni_c.ForeColor = System.Drawing.Color.Black
        Me.CB_bulloni_c.Location = New System.Drawing.Point(294, 18)
        Me.CB_bulloni_c.Name = "CB_bulloni_c"
        Me.CB_bulloni_c.Size = New System.Drawing.Size(67, 18)
        Me.CB_bulloni_c.TabIndex = 5
        Me.CB_bulloni_c.Text = "Bulloni"
        Me.CB_bulloni_c.UseVisualStyleBackColor = False
        '
        'CB_saldature_c
        '
        Me.CB_saldature_c.AutoSize = True
        Me.CB_saldature_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_saldature_c.Checked = True
        Me.CB_saldature_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_saldature_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_saldature_c.ForeColor = System.Drawing.Color.Black
        Me.CB_saldature_c.Location = New System.Drawing.Point(294, 38)
        Me.CB_saldature_c.Name = "CB_saldature_c"
        Me.CB_saldature_c.Size = New System.Drawing.Size(87, 18)
        Me.CB_saldature_c.TabIndex = 3
        Me.CB_saldature_c.Text = "Saldature"
        Me.CB_saldature_c.UseVisualStyleBackColor = False
        '
        'CB_piastra_c
        '
        Me.CB_piastra_c.AutoSize = True
        Me.CB_piastra_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_piastra_c.Checked = True
        Me.CB_piastra_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_piastra_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_piastra_c.ForeColor = System.Drawing.Color.Black
        Me.CB_piastra_c.Location = New System.Drawing.Point(183, 18)
        Me.CB_piastra_c.Name = "CB_piastra_c"
        Me.CB_piastra_c.Size = New System.Drawing.Size(70, 18)
        Me.CB_piastra_c.TabIndex = 2
        Me.CB_piastra_c.Text = "Piastra"
        Me.CB_piastra_c.UseVisualStyleBackColor = False
        '
        'CB_fazzoletti_c
        '
        Me.CB_fazzoletti_c.AutoSize = True
        Me.CB_fazzoletti_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_fazzoletti_c.Checked = True
        Me.CB_fazzoletti_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_fazzoletti_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_fazzoletti_c.ForeColor = System.Drawing.Color.Black
        Me.CB_fazzoletti_c.Location = New System.Drawing.Point(24, 37)
        Me.CB_fazzoletti_c.Name = "CB_fazzoletti_c"
        Me.CB_fazzoletti_c.Size = New System.Drawing.Size(86, 18)
        Me.CB_fazzoletti_c.TabIndex = 1
        Me.CB_fazzoletti_c.Text = "Fazzoletti"
        Me.CB_fazzoletti_c.UseVisualStyleBackColor = False
        '
        'CB_profili_c
        '
        Me.CB_profili_c.AutoSize = True
        Me.CB_profili_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_profili_c.Checked = True
        Me.CB_profili_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_profili_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_profili_c.ForeColor = System.Drawing.Color.Black
        Me.CB_profili_c.Location = New System.Drawing.Point(24, 17)
        Me.CB_profili_c.Name = "CB_profili_c"
        Me.CB_profili_c.Size = New System.Drawing.Size(60, 18)
        Me.CB_profili_c.TabIndex = 0
        Me.CB_profili_c.Text = "Profili"
        Me.CB_profili_c.UseVisualStyleBackColor = False
        '
        'GB_imp_verifiche_c
        '
        Me.GB_imp_verifiche_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_imp_verifiche_c.BackColor = System.Drawing.Color.Transparent
        Me.GB_imp_verifiche_c.BackgroundImage = CType(resources.GetObject("GB_imp_verifiche_c.BackgroundImage"), System.Drawing.Image)
        Me.GB_imp_verifiche_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GB_imp_verifiche_c.Controls.Add(Me.Bt_crea_rel)
        Me.GB_imp_verifiche_c.Controls.Add(Me.CK_relazione_estesa_c)
        Me.GB_imp_verifiche_c.Controls.Add(Me.Label35)
        Me.GB_imp_verifiche_c.Controls.Add(Me.CK_relazione_commentata_c)
        Me.GB_imp_verifiche_c.Controls.Add(Me.CB_tstub_finetrave_c)
        Me.GB_imp_verifiche_c.Controls.Add(Me.cmb_fla_tstub_cont_c)
        Me.GB_imp_verifiche_c.Controls.Add(Me.Label22)
        Me.GB_imp_verifiche_c.Controls.Add(Me.Label23)
        Me.GB_imp_verifiche_c.Controls.Add(Me.cmb_sal_tipover_c)
        Me.GB_imp_verifiche_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_imp_verifiche_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GB_imp_verifiche_c.Location = New System.Drawing.Point(770, 163)
        Me.GB_imp_verifiche_c.Name = "GB_imp_verifiche_c"
        Me.GB_imp_verifiche_c.Size = New System.Drawing.Size(440, 110)
        Me.GB_imp_verifiche_c.TabIndex = 69
        Me.GB_imp_verifiche_c.TabStop = False
        Me.GB_imp_verifiche_c.Text = "Impostazioni"
        '
        'Bt_crea_rel
        '
        Me.Bt_crea_rel.AutoSize = True
        Me.Bt_crea_rel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_crea_rel.Image = CType(resources.GetObject("Bt_crea_rel.Image"), System.Drawing.Image)
        Me.Bt_crea_rel.Location = New System.Drawing.Point(316, 71)
        Me.Bt_crea_rel.Name = "Bt_crea_rel"
        Me.Bt_crea_rel.Size = New System.Drawing.Size(30, 30)
        Me.Bt_crea_rel.TabIndex = 78
        Me.Bt_crea_rel.UseVisualStyleBackColor = True
        '
        'CK_relazione_estesa_c
        '
        Me.CK_relazione_estesa_c.AutoSize = True
        Me.CK_relazione_estesa_c.BackColor = System.Drawing.Color.Transparent
        Me.CK_relazione_estesa_c.Checked = True
        Me.CK_relazione_estesa_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CK_relazione_estesa_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CK_relazione_estesa_c.ForeColor = System.Drawing.Color.Black
        Me.CK_relazione_estesa_c.Location = New System.Drawing.Point(227, 79)
        Me.CK_relazione_estesa_c.Name = "CK_relazione_estesa_c"
        Me.CK_relazione_estesa_c.Size = New System.Drawing.Size(69, 18)
        Me.CK_relazione_estesa_c.TabIndex = 77
        Me.CK_relazione_estesa_c.Text = "Estesa"
        Me.CK_relazione_estesa_c.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(11, 79)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 16)
        Me.Label35.TabIndex = 76
        Me.Label35.Text = "Relazione:"
        '
        'CK_relazione_commentata_c
        '
        Me.CK_relazione_commentata_c.AutoSize = True
        Me.CK_relazione_commentata_c.BackColor = System.Drawing.Color.Transparent
        Me.CK_relazione_commentata_c.Checked = True
        Me.CK_relazione_commentata_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CK_relazione_commentata_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CK_relazione_commentata_c.ForeColor = System.Drawing.Color.Black
        Me.CK_relazione_commentata_c.Location = New System.Drawing.Point(118, 79)
        Me.CK_relazione_commentata_c.Name = "CK_relazione_commentata_c"
        Me.CK_relazione_commentata_c.Size = New System.Drawing.Size(107, 18)
        Me.CK_relazione_commentata_c.TabIndex = 75
        Me.CK_relazione_commentata_c.Text = "Commentata"
        Me.CK_relazione_commentata_c.UseVisualStyleBackColor = False
        '
        'CB_tstub_finetrave_c
        '
        Me.CB_tstub_finetrave_c.AutoSize = True
        Me.CB_tstub_finetrave_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_tstub_finetrave_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_tstub_finetrave_c.ForeColor = System.Drawing.Color.Black
        Me.CB_tstub_finetrave_c.Location = New System.Drawing.Point(316, 47)
        Me.CB_tstub_finetrave_c.Name = "CB_tstub_finetrave_c"
        Me.CB_tstub_finetrave_c.Size = New System.Drawing.Size(89, 18)
        Me.CB_tstub_finetrave_c.TabIndex = 74
        Me.CB_tstub_finetrave_c.Text = "Fine trave"
        Me.CB_tstub_finetrave_c.UseVisualStyleBackColor = False
        '
        'cmb_fla_tstub_cont_c
        '
        Me.cmb_fla_tstub_cont_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_fla_tstub_cont_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_fla_tstub_cont_c.FormattingEnabled = True
        Me.cmb_fla_tstub_cont_c.Location = New System.Drawing.Point(117, 46)
        Me.cmb_fla_tstub_cont_c.Name = "cmb_fla_tstub_cont_c"
        Me.cmb_fla_tstub_cont_c.Size = New System.Drawing.Size(186, 21)
        Me.cmb_fla_tstub_cont_c.TabIndex = 73
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(9, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(107, 16)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "Verifica saldature:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(11, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 16)
        Me.Label23.TabIndex = 72
        Me.Label23.Text = "T-Stub:"
        '
        'cmb_sal_tipover_c
        '
        Me.cmb_sal_tipover_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_sal_tipover_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_sal_tipover_c.FormattingEnabled = True
        Me.cmb_sal_tipover_c.Location = New System.Drawing.Point(117, 24)
        Me.cmb_sal_tipover_c.Name = "cmb_sal_tipover_c"
        Me.cmb_sal_tipover_c.Size = New System.Drawing.Size(186, 21)
        Me.cmb_sal_tipover_c.TabIndex = 71
        '
        'NA1_00_principale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1210, 775)
        Me.Controls.Add(Me.findis_c)
        Me.Controls.Add(Me.GB_imp_verifiche_c)
        Me.Controls.Add(Me.GB_pannelli_c)
        Me.Controls.Add(Me.pannellobase_c)
        Me.Controls.Add(Me.PanelBasso_c)
        Me.Controls.Add(Me.inptast_c)
        Me.Controls.Add(Me.rigacomando_c)
        Me.Controls.Add(Me.menuicone_c)
        Me.Controls.Add(Me.Menutendina_c)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.Menutendina_c
        Me.Name = "NA1_00_principale"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Menutendina_c.ResumeLayout(False)
        Me.Menutendina_c.PerformLayout()
        Me.menuicone_c.ResumeLayout(False)
        Me.menuicone_c.PerformLayout()
        Me.rigacomando_c.ResumeLayout(False)
        Me.rigacomando_c.PerformLayout()
        Me.PanelBasso_c.ResumeLayout(False)
        CType(Me.findis_c, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmStrip.ResumeLayout(False)
        Me.pannellobase_c.ResumeLayout(False)
        Me.GB_contr_geometria_c.ResumeLayout(False)
        Me.GB_contr_geometria_c.PerformLayout()
        Me.GB_saldature_c.ResumeLayout(False)
        Me.GB_saldature_c.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_bulloni_c.ResumeLayout(False)
        Me.GB_bulloni_c.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_nervature_c.ResumeLayout(False)
        Me.GB_nervature_c.PerformLayout()
        Me.GB_piastra_c.ResumeLayout(False)
        Me.GB_piastra_c.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_fazzoletti_c.ResumeLayout(False)
        Me.GB_fazzoletti_c.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_profili_c.ResumeLayout(False)
        Me.GB_profili_c.PerformLayout()
        CType(Me.ante_prof_c, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_pannelli_c.ResumeLayout(False)
        Me.GB_pannelli_c.PerformLayout()
        Me.GB_imp_verifiche_c.ResumeLayout(False)
        Me.GB_imp_verifiche_c.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
