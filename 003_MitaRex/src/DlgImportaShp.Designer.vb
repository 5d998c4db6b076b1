Partial Class DlgImportaShp
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgImportaShp))
        Me.c_bt_canc = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.c_spl1 = New System.Windows.Forms.SplitContainer()
        Me.c_spl2 = New System.Windows.Forms.SplitContainer()
        Me.c_cad = New MideVan.CtrMiniCad()
        Me.c_pol = New MideVan.CtrGriStringhe()
        Me.c_pan1 = New System.Windows.Forms.Panel()
        Me.c_shp_svu = New System.Windows.Forms.Button()
        Me.c_shp_eli = New System.Windows.Forms.Button()
        Me.c_pan0 = New System.Windows.Forms.Panel()
        Me.c_bt_leggi = New System.Windows.Forms.Button()
        Me.c_nf = New System.Windows.Forms.TextBox()
        Me.c_coe_m_txt = New System.Windows.Forms.Label()
        Me.c_coe_m = New MideVan.CtrNumero()
        Me.c_apri_carcam = New System.Windows.Forms.CheckBox()
        Me.c_apri_shp = New System.Windows.Forms.Button()
        Me.c_tab1 = New System.Windows.Forms.TabControl()
        Me.c_tab1_a2d = New System.Windows.Forms.TabPage()
        Me.c_tab1pan1 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_tab1_a2dsvuter = New System.Windows.Forms.CheckBox()
        Me.c_tab1_a2dcamrt_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcamsr = New System.Windows.Forms.TextBox()
        Me.c_tab1_a2dcamrt = New System.Windows.Forms.TextBox()
        Me.c_tab1_a2dcamsr_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcamdrt_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcamdmu = New System.Windows.Forms.TextBox()
        Me.c_tab1_a2dcamdrt = New System.Windows.Forms.TextBox()
        Me.c_tab1_a2dcamdmu_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcamrn_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcammu = New System.Windows.Forms.TextBox()
        Me.c_tab1_a2dcamrn = New System.Windows.Forms.TextBox()
        Me.c_tab1_a2dcammu_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcamdrn_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcamdde = New System.Windows.Forms.TextBox()
        Me.c_tab1_a2dcamdrn = New System.Windows.Forms.TextBox()
        Me.c_tab1_a2dcamdde_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcamde_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcamde = New System.Windows.Forms.TextBox()
        Me.c_tab1pan1_top = New System.Windows.Forms.Panel()
        Me.c_tab1_a2dcamnom_txt = New System.Windows.Forms.Label()
        Me.c_tab1_a2dcamnom = New System.Windows.Forms.TextBox()
        Me.c_tab1_a2dimpter = New System.Windows.Forms.CheckBox()
        Me.c_tab1_zd = New System.Windows.Forms.TabPage()
        Me.c_tab1pan2 = New System.Windows.Forms.Panel()
        Me.c_tab1_zdidvy0_coe = New MideVan.CtrNumero()
        Me.c_tab1_zdivy0_coe = New MideVan.CtrNumero()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.c_tab1_zdidvy0_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdidvy0 = New System.Windows.Forms.TextBox()
        Me.c_tab1_zdivy0_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdivy0 = New System.Windows.Forms.TextBox()
        Me.c_tab1_zdidvx0_coe = New MideVan.CtrNumero()
        Me.c_tab1_zdivx0_coe = New MideVan.CtrNumero()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.c_tab1_zdidvx0_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdidvx0 = New System.Windows.Forms.TextBox()
        Me.c_tab1_zdivx0_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdivx0 = New System.Windows.Forms.TextBox()
        Me.c_tab1_zdt_coe = New MideVan.CtrNumero()
        Me.c_tab1_zdr_coe = New MideVan.CtrNumero()
        Me.c_tab1_zddipv_coe = New MideVan.CtrNumero()
        Me.c_tab1_zdddid_coe = New MideVan.CtrNumero()
        Me.c_tab1_zddid_coe = New MideVan.CtrNumero()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.c_tab1_zdatt_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdatt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_tab1_zdt_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdt = New System.Windows.Forms.TextBox()
        Me.c_tab1_zdsvudat = New System.Windows.Forms.CheckBox()
        Me.c_tab1_zdtip_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdtip = New System.Windows.Forms.TextBox()
        Me.c_tab1_zdddid_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdddid = New System.Windows.Forms.TextBox()
        Me.c_tab1_zddipv_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zddipv = New System.Windows.Forms.TextBox()
        Me.c_tab1_zddinro_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zddinro = New System.Windows.Forms.TextBox()
        Me.c_tab1_zddid_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zddid = New System.Windows.Forms.TextBox()
        Me.c_tab1_zdr_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdr = New System.Windows.Forms.TextBox()
        Me.c_tab1pan2_top = New System.Windows.Forms.Panel()
        Me.c_tab1_zdproz_dz = New MideVan.CtrNumero()
        Me.c_tab1_zdproz = New System.Windows.Forms.CheckBox()
        Me.c_tab1_zdcamnom_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdcamcod = New System.Windows.Forms.TextBox()
        Me.c_tab1_zdcamnom = New System.Windows.Forms.TextBox()
        Me.c_tab1_zdcamcod_txt = New System.Windows.Forms.Label()
        Me.c_tab1_zdimpdat = New System.Windows.Forms.CheckBox()
        Me.c_tab1_ba = New System.Windows.Forms.TabPage()
        Me.c_tab1pan3 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.c_tab1_bamel_txt = New System.Windows.Forms.Label()
        Me.c_tab1_bamel = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.c_tab1_basel_txt = New System.Windows.Forms.Label()
        Me.c_tab1_basel = New System.Windows.Forms.TextBox()
        Me.c_tab1_bahi_coe = New MideVan.CtrNumero()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.c_tab1_baatt_txt = New System.Windows.Forms.Label()
        Me.c_tab1_baatt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.c_tab1_basvudat = New System.Windows.Forms.CheckBox()
        Me.c_tab1_bahi_txt = New System.Windows.Forms.Label()
        Me.c_tab1_bahi = New System.Windows.Forms.TextBox()
        Me.c_tab1_baib_txt = New System.Windows.Forms.Label()
        Me.c_tab1_baib = New System.Windows.Forms.TextBox()
        Me.c_tab1pan3_top = New System.Windows.Forms.Panel()
        Me.c_tab1_bacamcod = New System.Windows.Forms.TextBox()
        Me.c_tab1_bacamcod_txt = New System.Windows.Forms.Label()
        Me.c_tab1_bacamnom_txt = New System.Windows.Forms.Label()
        Me.c_tab1_bacamnom = New System.Windows.Forms.TextBox()
        Me.c_tab1_baimpdat = New System.Windows.Forms.CheckBox()
        Me.c_tab1_rp = New System.Windows.Forms.TabPage()
        Me.c_tab1pan4 = New System.Windows.Forms.Panel()
        Me.c_tab1_rpusaims = New System.Windows.Forms.CheckBox()
        Me.c_tab1_rpinv_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpinv = New System.Windows.Forms.TextBox()
        Me.c_tab1_rpfda_coe = New MideVan.CtrNumero()
        Me.c_tab1_rpflb_coe = New MideVan.CtrNumero()
        Me.c_tab1_rpfht_coe = New MideVan.CtrNumero()
        Me.c_tab1_rprda_coe = New MideVan.CtrNumero()
        Me.c_tab1_rprls_coe = New MideVan.CtrNumero()
        Me.c_tab1_rprht_coe = New MideVan.CtrNumero()
        Me.c_tab1_rpnroims = New System.Windows.Forms.NumericUpDown()
        Me.c_tab1_rpappter = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.c_tab1_rpfda_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpfda = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.c_tab1_rprda_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rprda = New System.Windows.Forms.TextBox()
        Me.c_tab1_rpfnt_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpfnt = New System.Windows.Forms.TextBox()
        Me.c_tab1_rprnt_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rprnt = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.c_tab1_rpfi1_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpfi1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.c_tab1_rpfi0_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpfi0 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.c_tab1_rpflb_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpflb = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.c_tab1_rpfht_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpfht = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.c_tab1_rpri1_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpri1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.c_tab1_rpri0_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpri0 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.c_tab1_rprls_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rprls = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.c_tab1_rpsvudat = New System.Windows.Forms.CheckBox()
        Me.c_tab1_rprht_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rprht = New System.Windows.Forms.TextBox()
        Me.c_tab1pan4_top = New System.Windows.Forms.Panel()
        Me.c_tab1_rpcamnom_txt = New System.Windows.Forms.Label()
        Me.c_tab1_rpcamnom = New System.Windows.Forms.TextBox()
        Me.c_tab1_rpimpdat = New System.Windows.Forms.CheckBox()
        Me.c_tab1_rpproz = New System.Windows.Forms.CheckBox()
        Me.c_pan2 = New System.Windows.Forms.Panel()
        Me.c_aprifile = New System.Windows.Forms.OpenFileDialog()
        Me.c_tab1_a2dsvusel = New System.Windows.Forms.CheckBox()
        CType(Me.c_spl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_spl1.Panel1.SuspendLayout()
        Me.c_spl1.Panel2.SuspendLayout()
        Me.c_spl1.SuspendLayout()
        CType(Me.c_spl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_spl2.Panel1.SuspendLayout()
        Me.c_spl2.Panel2.SuspendLayout()
        Me.c_spl2.SuspendLayout()
        CType(Me.c_cad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_pan1.SuspendLayout()
        Me.c_pan0.SuspendLayout()
        Me.c_tab1.SuspendLayout()
        Me.c_tab1_a2d.SuspendLayout()
        Me.c_tab1pan1.SuspendLayout()
        Me.c_tab1pan1_top.SuspendLayout()
        Me.c_tab1_zd.SuspendLayout()
        Me.c_tab1pan2.SuspendLayout()
        Me.c_tab1pan2_top.SuspendLayout()
        Me.c_tab1_ba.SuspendLayout()
        Me.c_tab1pan3.SuspendLayout()
        Me.c_tab1pan3_top.SuspendLayout()
        Me.c_tab1_rp.SuspendLayout()
        Me.c_tab1pan4.SuspendLayout()
        CType(Me.c_tab1_rpnroims, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_tab1pan4_top.SuspendLayout()
        Me.c_pan2.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(263, 7)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 16
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(182, 7)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 15
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_spl1
        '
        Me.c_spl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_spl1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.c_spl1.Location = New System.Drawing.Point(0, 0)
        Me.c_spl1.Name = "c_spl1"
        '
        'c_spl1.Panel1
        '
        Me.c_spl1.Panel1.Controls.Add(Me.c_spl2)
        Me.c_spl1.Panel1.Controls.Add(Me.c_pan0)
        '
        'c_spl1.Panel2
        '
        Me.c_spl1.Panel2.Controls.Add(Me.c_tab1)
        Me.c_spl1.Panel2.Controls.Add(Me.c_pan2)
        Me.c_spl1.Size = New System.Drawing.Size(944, 821)
        Me.c_spl1.SplitterDistance = 590
        Me.c_spl1.TabIndex = 17
        '
        'c_spl2
        '
        Me.c_spl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_spl2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.c_spl2.Location = New System.Drawing.Point(0, 32)
        Me.c_spl2.Name = "c_spl2"
        Me.c_spl2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'c_spl2.Panel1
        '
        Me.c_spl2.Panel1.Controls.Add(Me.c_cad)
        '
        'c_spl2.Panel2
        '
        Me.c_spl2.Panel2.Controls.Add(Me.c_pol)
        Me.c_spl2.Panel2.Controls.Add(Me.c_pan1)
        Me.c_spl2.Size = New System.Drawing.Size(590, 789)
        Me.c_spl2.SplitterDistance = 641
        Me.c_spl2.TabIndex = 5
        '
        'c_cad
        '
        Me.c_cad.BackColor = System.Drawing.SystemColors.Window
        Me.c_cad.CadMarginiColoreSfondo = System.Drawing.Color.BurlyWood
        Me.c_cad.CadMarginiDisegnoPixel = 8
        Me.c_cad.CadMarginiPixel = 12
        Me.c_cad.CadMarginiTestoPixel = 10
        Me.c_cad.CadModoMargini = MideVan.CtrMiniCad.ModoMargini.Tutti
        Me.c_cad.CadNodiAttivi = True
        Me.c_cad.CadNodiDistanza = 15
        Me.c_cad.CadSoloLimitiTZ = False
        Me.c_cad.CadTrappolaAttiva = True
        Me.c_cad.CadTrappolaDistanza = 15
        Me.c_cad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_cad.Location = New System.Drawing.Point(0, 0)
        Me.c_cad.Name = "c_cad"
        Me.c_cad.Size = New System.Drawing.Size(590, 641)
        Me.c_cad.TabIndex = 4
        '
        'c_pol
        '
        Me.c_pol.AutoScroll = True
        Me.c_pol.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_pol.BackColor = System.Drawing.SystemColors.Window
        Me.c_pol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_pol.GriAttivaCSV = True
        Me.c_pol.GriBloccaIntestazione = True
        Me.c_pol.GriStessaUnita = True
        Me.c_pol.GriTooltipMouse = False
        Me.c_pol.Location = New System.Drawing.Point(0, 0)
        Me.c_pol.Name = "c_pol"
        Me.c_pol.Size = New System.Drawing.Size(510, 144)
        Me.c_pol.TabIndex = 15
        '
        'c_pan1
        '
        Me.c_pan1.Controls.Add(Me.c_shp_svu)
        Me.c_pan1.Controls.Add(Me.c_shp_eli)
        Me.c_pan1.Dock = System.Windows.Forms.DockStyle.Right
        Me.c_pan1.Location = New System.Drawing.Point(510, 0)
        Me.c_pan1.Name = "c_pan1"
        Me.c_pan1.Size = New System.Drawing.Size(80, 144)
        Me.c_pan1.TabIndex = 17
        '
        'c_shp_svu
        '
        Me.c_shp_svu.Image = CType(resources.GetObject("c_shp_svu.Image"), System.Drawing.Image)
        Me.c_shp_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_shp_svu.Location = New System.Drawing.Point(3, 115)
        Me.c_shp_svu.Name = "c_shp_svu"
        Me.c_shp_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_shp_svu.TabIndex = 92
        Me.c_shp_svu.Text = "    Svuota"
        Me.c_shp_svu.UseVisualStyleBackColor = True
        '
        'c_shp_eli
        '
        Me.c_shp_eli.Image = CType(resources.GetObject("c_shp_eli.Image"), System.Drawing.Image)
        Me.c_shp_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_shp_eli.Location = New System.Drawing.Point(3, 86)
        Me.c_shp_eli.Name = "c_shp_eli"
        Me.c_shp_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_shp_eli.TabIndex = 91
        Me.c_shp_eli.Text = "    Elimina"
        Me.c_shp_eli.UseVisualStyleBackColor = True
        '
        'c_pan0
        '
        Me.c_pan0.Controls.Add(Me.c_bt_leggi)
        Me.c_pan0.Controls.Add(Me.c_nf)
        Me.c_pan0.Controls.Add(Me.c_coe_m_txt)
        Me.c_pan0.Controls.Add(Me.c_coe_m)
        Me.c_pan0.Controls.Add(Me.c_apri_carcam)
        Me.c_pan0.Controls.Add(Me.c_apri_shp)
        Me.c_pan0.Dock = System.Windows.Forms.DockStyle.Top
        Me.c_pan0.Location = New System.Drawing.Point(0, 0)
        Me.c_pan0.Name = "c_pan0"
        Me.c_pan0.Size = New System.Drawing.Size(590, 32)
        Me.c_pan0.TabIndex = 18
        '
        'c_bt_leggi
        '
        Me.c_bt_leggi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_leggi.Image = CType(resources.GetObject("c_bt_leggi.Image"), System.Drawing.Image)
        Me.c_bt_leggi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_leggi.Location = New System.Drawing.Point(258, 3)
        Me.c_bt_leggi.Name = "c_bt_leggi"
        Me.c_bt_leggi.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_leggi.TabIndex = 55
        Me.c_bt_leggi.Text = "    Carica"
        Me.c_bt_leggi.UseVisualStyleBackColor = True
        '
        'c_nf
        '
        Me.c_nf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_nf.Location = New System.Drawing.Point(3, 5)
        Me.c_nf.Name = "c_nf"
        Me.c_nf.Size = New System.Drawing.Size(160, 20)
        Me.c_nf.TabIndex = 54
        '
        'c_coe_m_txt
        '
        Me.c_coe_m_txt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_coe_m_txt.AutoSize = True
        Me.c_coe_m_txt.Location = New System.Drawing.Point(444, 8)
        Me.c_coe_m_txt.Name = "c_coe_m_txt"
        Me.c_coe_m_txt.Size = New System.Drawing.Size(73, 13)
        Me.c_coe_m_txt.TabIndex = 53
        Me.c_coe_m_txt.Text = "Scala in metri:"
        '
        'c_coe_m
        '
        Me.c_coe_m.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_coe_m.Location = New System.Drawing.Point(537, 5)
        Me.c_coe_m.Name = "c_coe_m"
        Me.c_coe_m.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_coe_m.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_coe_m.Size = New System.Drawing.Size(50, 20)
        Me.c_coe_m.TabIndex = 52
        '
        'c_apri_carcam
        '
        Me.c_apri_carcam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_apri_carcam.AutoSize = True
        Me.c_apri_carcam.Location = New System.Drawing.Point(339, 7)
        Me.c_apri_carcam.Name = "c_apri_carcam"
        Me.c_apri_carcam.Size = New System.Drawing.Size(87, 17)
        Me.c_apri_carcam.TabIndex = 18
        Me.c_apri_carcam.Text = "Carica campi"
        Me.c_apri_carcam.UseVisualStyleBackColor = True
        '
        'c_apri_shp
        '
        Me.c_apri_shp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_apri_shp.Image = CType(resources.GetObject("c_apri_shp.Image"), System.Drawing.Image)
        Me.c_apri_shp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_apri_shp.Location = New System.Drawing.Point(177, 3)
        Me.c_apri_shp.Name = "c_apri_shp"
        Me.c_apri_shp.Size = New System.Drawing.Size(75, 23)
        Me.c_apri_shp.TabIndex = 17
        Me.c_apri_shp.Text = "    Apri ..."
        Me.c_apri_shp.UseVisualStyleBackColor = True
        '
        'c_tab1
        '
        Me.c_tab1.Controls.Add(Me.c_tab1_a2d)
        Me.c_tab1.Controls.Add(Me.c_tab1_zd)
        Me.c_tab1.Controls.Add(Me.c_tab1_ba)
        Me.c_tab1.Controls.Add(Me.c_tab1_rp)
        Me.c_tab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tab1.Location = New System.Drawing.Point(0, 0)
        Me.c_tab1.Multiline = True
        Me.c_tab1.Name = "c_tab1"
        Me.c_tab1.SelectedIndex = 0
        Me.c_tab1.Size = New System.Drawing.Size(350, 779)
        Me.c_tab1.TabIndex = 0
        '
        'c_tab1_a2d
        '
        Me.c_tab1_a2d.Controls.Add(Me.c_tab1pan1)
        Me.c_tab1_a2d.Controls.Add(Me.c_tab1pan1_top)
        Me.c_tab1_a2d.Location = New System.Drawing.Point(4, 40)
        Me.c_tab1_a2d.Name = "c_tab1_a2d"
        Me.c_tab1_a2d.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tab1_a2d.Size = New System.Drawing.Size(342, 735)
        Me.c_tab1_a2d.TabIndex = 0
        Me.c_tab1_a2d.Text = "Importa Selezioni"
        Me.c_tab1_a2d.UseVisualStyleBackColor = True
        '
        'c_tab1pan1
        '
        Me.c_tab1pan1.AutoScroll = True
        Me.c_tab1pan1.Controls.Add(Me.Label16)
        Me.c_tab1pan1.Controls.Add(Me.Label15)
        Me.c_tab1pan1.Controls.Add(Me.Label14)
        Me.c_tab1pan1.Controls.Add(Me.Label13)
        Me.c_tab1pan1.Controls.Add(Me.Label12)
        Me.c_tab1pan1.Controls.Add(Me.Label11)
        Me.c_tab1pan1.Controls.Add(Me.Label10)
        Me.c_tab1pan1.Controls.Add(Me.Label9)
        Me.c_tab1pan1.Controls.Add(Me.Label8)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dsvuter)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamrt_txt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamsr)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamrt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamsr_txt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamdrt_txt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamdmu)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamdrt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamdmu_txt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamrn_txt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcammu)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamrn)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcammu_txt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamdrn_txt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamdde)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamdrn)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamdde_txt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamde_txt)
        Me.c_tab1pan1.Controls.Add(Me.c_tab1_a2dcamde)
        Me.c_tab1pan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tab1pan1.Location = New System.Drawing.Point(3, 100)
        Me.c_tab1pan1.Name = "c_tab1pan1"
        Me.c_tab1pan1.Size = New System.Drawing.Size(336, 632)
        Me.c_tab1pan1.TabIndex = 38
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(303, 350)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "[cm]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(311, 310)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 13)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "[-]"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(311, 270)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "[-]"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(311, 230)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 13)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "[°]"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(311, 189)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 13)
        Me.Label12.TabIndex = 47
        Me.Label12.Text = "[°]"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(311, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "[-]"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(311, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "[-]"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(311, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "[-]"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(311, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "[-]"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_a2dsvuter
        '
        Me.c_tab1_a2dsvuter.AutoSize = True
        Me.c_tab1_a2dsvuter.Location = New System.Drawing.Point(3, 6)
        Me.c_tab1_a2dsvuter.Name = "c_tab1_a2dsvuter"
        Me.c_tab1_a2dsvuter.Size = New System.Drawing.Size(228, 17)
        Me.c_tab1_a2dsvuter.TabIndex = 38
        Me.c_tab1_a2dsvuter.Text = "Elimina i terreni esistenti nel lavoro corrente"
        Me.c_tab1_a2dsvuter.UseVisualStyleBackColor = True
        '
        'c_tab1_a2dcamrt_txt
        '
        Me.c_tab1_a2dcamrt_txt.AutoSize = True
        Me.c_tab1_a2dcamrt_txt.Location = New System.Drawing.Point(3, 28)
        Me.c_tab1_a2dcamrt_txt.Name = "c_tab1_a2dcamrt_txt"
        Me.c_tab1_a2dcamrt_txt.Size = New System.Drawing.Size(119, 13)
        Me.c_tab1_a2dcamrt_txt.TabIndex = 19
        Me.c_tab1_a2dcamrt_txt.Text = "Nome del campo per Rt"
        '
        'c_tab1_a2dcamsr
        '
        Me.c_tab1_a2dcamsr.Location = New System.Drawing.Point(3, 368)
        Me.c_tab1_a2dcamsr.Name = "c_tab1_a2dcamsr"
        Me.c_tab1_a2dcamsr.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcamsr.TabIndex = 37
        '
        'c_tab1_a2dcamrt
        '
        Me.c_tab1_a2dcamrt.Location = New System.Drawing.Point(3, 45)
        Me.c_tab1_a2dcamrt.Name = "c_tab1_a2dcamrt"
        Me.c_tab1_a2dcamrt.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcamrt.TabIndex = 20
        '
        'c_tab1_a2dcamsr_txt
        '
        Me.c_tab1_a2dcamsr_txt.AutoSize = True
        Me.c_tab1_a2dcamsr_txt.Location = New System.Drawing.Point(3, 349)
        Me.c_tab1_a2dcamsr_txt.Name = "c_tab1_a2dcamsr_txt"
        Me.c_tab1_a2dcamsr_txt.Size = New System.Drawing.Size(118, 13)
        Me.c_tab1_a2dcamsr_txt.TabIndex = 36
        Me.c_tab1_a2dcamsr_txt.Text = "Nome del campo per Sr"
        '
        'c_tab1_a2dcamdrt_txt
        '
        Me.c_tab1_a2dcamdrt_txt.AutoSize = True
        Me.c_tab1_a2dcamdrt_txt.Location = New System.Drawing.Point(3, 68)
        Me.c_tab1_a2dcamdrt_txt.Name = "c_tab1_a2dcamdrt_txt"
        Me.c_tab1_a2dcamdrt_txt.Size = New System.Drawing.Size(126, 13)
        Me.c_tab1_a2dcamdrt_txt.TabIndex = 22
        Me.c_tab1_a2dcamdrt_txt.Text = "Nome del campo per ΔRt"
        '
        'c_tab1_a2dcamdmu
        '
        Me.c_tab1_a2dcamdmu.Location = New System.Drawing.Point(3, 328)
        Me.c_tab1_a2dcamdmu.Name = "c_tab1_a2dcamdmu"
        Me.c_tab1_a2dcamdmu.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcamdmu.TabIndex = 35
        '
        'c_tab1_a2dcamdrt
        '
        Me.c_tab1_a2dcamdrt.Location = New System.Drawing.Point(3, 85)
        Me.c_tab1_a2dcamdrt.Name = "c_tab1_a2dcamdrt"
        Me.c_tab1_a2dcamdrt.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcamdrt.TabIndex = 23
        '
        'c_tab1_a2dcamdmu_txt
        '
        Me.c_tab1_a2dcamdmu_txt.AutoSize = True
        Me.c_tab1_a2dcamdmu_txt.Location = New System.Drawing.Point(3, 310)
        Me.c_tab1_a2dcamdmu_txt.Name = "c_tab1_a2dcamdmu_txt"
        Me.c_tab1_a2dcamdmu_txt.Size = New System.Drawing.Size(121, 13)
        Me.c_tab1_a2dcamdmu_txt.TabIndex = 34
        Me.c_tab1_a2dcamdmu_txt.Text = "Nome del campo per Δμ"
        '
        'c_tab1_a2dcamrn_txt
        '
        Me.c_tab1_a2dcamrn_txt.AutoSize = True
        Me.c_tab1_a2dcamrn_txt.Location = New System.Drawing.Point(3, 109)
        Me.c_tab1_a2dcamrn_txt.Name = "c_tab1_a2dcamrn_txt"
        Me.c_tab1_a2dcamrn_txt.Size = New System.Drawing.Size(122, 13)
        Me.c_tab1_a2dcamrn_txt.TabIndex = 24
        Me.c_tab1_a2dcamrn_txt.Text = "Nome del campo per Rn"
        '
        'c_tab1_a2dcammu
        '
        Me.c_tab1_a2dcammu.Location = New System.Drawing.Point(3, 288)
        Me.c_tab1_a2dcammu.Name = "c_tab1_a2dcammu"
        Me.c_tab1_a2dcammu.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcammu.TabIndex = 33
        '
        'c_tab1_a2dcamrn
        '
        Me.c_tab1_a2dcamrn.Location = New System.Drawing.Point(3, 126)
        Me.c_tab1_a2dcamrn.Name = "c_tab1_a2dcamrn"
        Me.c_tab1_a2dcamrn.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcamrn.TabIndex = 25
        '
        'c_tab1_a2dcammu_txt
        '
        Me.c_tab1_a2dcammu_txt.AutoSize = True
        Me.c_tab1_a2dcammu_txt.Location = New System.Drawing.Point(3, 269)
        Me.c_tab1_a2dcammu_txt.Name = "c_tab1_a2dcammu_txt"
        Me.c_tab1_a2dcammu_txt.Size = New System.Drawing.Size(114, 13)
        Me.c_tab1_a2dcammu_txt.TabIndex = 32
        Me.c_tab1_a2dcammu_txt.Text = "Nome del campo per μ"
        '
        'c_tab1_a2dcamdrn_txt
        '
        Me.c_tab1_a2dcamdrn_txt.AutoSize = True
        Me.c_tab1_a2dcamdrn_txt.Location = New System.Drawing.Point(3, 149)
        Me.c_tab1_a2dcamdrn_txt.Name = "c_tab1_a2dcamdrn_txt"
        Me.c_tab1_a2dcamdrn_txt.Size = New System.Drawing.Size(129, 13)
        Me.c_tab1_a2dcamdrn_txt.TabIndex = 26
        Me.c_tab1_a2dcamdrn_txt.Text = "Nome del campo per ΔRn"
        '
        'c_tab1_a2dcamdde
        '
        Me.c_tab1_a2dcamdde.Location = New System.Drawing.Point(3, 247)
        Me.c_tab1_a2dcamdde.Name = "c_tab1_a2dcamdde"
        Me.c_tab1_a2dcamdde.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcamdde.TabIndex = 31
        '
        'c_tab1_a2dcamdrn
        '
        Me.c_tab1_a2dcamdrn.Location = New System.Drawing.Point(3, 166)
        Me.c_tab1_a2dcamdrn.Name = "c_tab1_a2dcamdrn"
        Me.c_tab1_a2dcamdrn.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcamdrn.TabIndex = 27
        '
        'c_tab1_a2dcamdde_txt
        '
        Me.c_tab1_a2dcamdde_txt.AutoSize = True
        Me.c_tab1_a2dcamdde_txt.Location = New System.Drawing.Point(3, 230)
        Me.c_tab1_a2dcamdde_txt.Name = "c_tab1_a2dcamdde_txt"
        Me.c_tab1_a2dcamdde_txt.Size = New System.Drawing.Size(121, 13)
        Me.c_tab1_a2dcamdde_txt.TabIndex = 30
        Me.c_tab1_a2dcamdde_txt.Text = "Nome del campo per Δδ"
        '
        'c_tab1_a2dcamde_txt
        '
        Me.c_tab1_a2dcamde_txt.AutoSize = True
        Me.c_tab1_a2dcamde_txt.Location = New System.Drawing.Point(3, 189)
        Me.c_tab1_a2dcamde_txt.Name = "c_tab1_a2dcamde_txt"
        Me.c_tab1_a2dcamde_txt.Size = New System.Drawing.Size(114, 13)
        Me.c_tab1_a2dcamde_txt.TabIndex = 28
        Me.c_tab1_a2dcamde_txt.Text = "Nome del campo per δ"
        '
        'c_tab1_a2dcamde
        '
        Me.c_tab1_a2dcamde.Location = New System.Drawing.Point(3, 207)
        Me.c_tab1_a2dcamde.Name = "c_tab1_a2dcamde"
        Me.c_tab1_a2dcamde.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcamde.TabIndex = 29
        '
        'c_tab1pan1_top
        '
        Me.c_tab1pan1_top.AutoScroll = True
        Me.c_tab1pan1_top.Controls.Add(Me.c_tab1_a2dsvusel)
        Me.c_tab1pan1_top.Controls.Add(Me.c_tab1_a2dcamnom_txt)
        Me.c_tab1pan1_top.Controls.Add(Me.c_tab1_a2dcamnom)
        Me.c_tab1pan1_top.Controls.Add(Me.c_tab1_a2dimpter)
        Me.c_tab1pan1_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.c_tab1pan1_top.Location = New System.Drawing.Point(3, 3)
        Me.c_tab1pan1_top.Name = "c_tab1pan1_top"
        Me.c_tab1pan1_top.Size = New System.Drawing.Size(336, 97)
        Me.c_tab1pan1_top.TabIndex = 39
        '
        'c_tab1_a2dcamnom_txt
        '
        Me.c_tab1_a2dcamnom_txt.AutoSize = True
        Me.c_tab1_a2dcamnom_txt.Location = New System.Drawing.Point(3, 7)
        Me.c_tab1_a2dcamnom_txt.Name = "c_tab1_a2dcamnom_txt"
        Me.c_tab1_a2dcamnom_txt.Size = New System.Drawing.Size(163, 13)
        Me.c_tab1_a2dcamnom_txt.TabIndex = 17
        Me.c_tab1_a2dcamnom_txt.Text = "Nome del campo per Descrizione"
        '
        'c_tab1_a2dcamnom
        '
        Me.c_tab1_a2dcamnom.Location = New System.Drawing.Point(3, 25)
        Me.c_tab1_a2dcamnom.Name = "c_tab1_a2dcamnom"
        Me.c_tab1_a2dcamnom.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_a2dcamnom.TabIndex = 18
        '
        'c_tab1_a2dimpter
        '
        Me.c_tab1_a2dimpter.AutoSize = True
        Me.c_tab1_a2dimpter.Location = New System.Drawing.Point(3, 74)
        Me.c_tab1_a2dimpter.Name = "c_tab1_a2dimpter"
        Me.c_tab1_a2dimpter.Size = New System.Drawing.Size(170, 17)
        Me.c_tab1_a2dimpter.TabIndex = 21
        Me.c_tab1_a2dimpter.Text = "Importa ed applica i tipi terreno"
        Me.c_tab1_a2dimpter.UseVisualStyleBackColor = True
        '
        'c_tab1_zd
        '
        Me.c_tab1_zd.Controls.Add(Me.c_tab1pan2)
        Me.c_tab1_zd.Controls.Add(Me.c_tab1pan2_top)
        Me.c_tab1_zd.Location = New System.Drawing.Point(4, 40)
        Me.c_tab1_zd.Name = "c_tab1_zd"
        Me.c_tab1_zd.Size = New System.Drawing.Size(342, 735)
        Me.c_tab1_zd.TabIndex = 2
        Me.c_tab1_zd.Text = "Importa Distacco"
        Me.c_tab1_zd.UseVisualStyleBackColor = True
        '
        'c_tab1pan2
        '
        Me.c_tab1pan2.AutoScroll = True
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdidvy0_coe)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdivy0_coe)
        Me.c_tab1pan2.Controls.Add(Me.Label35)
        Me.c_tab1pan2.Controls.Add(Me.Label36)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdidvy0_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdidvy0)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdivy0_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdivy0)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdidvx0_coe)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdivx0_coe)
        Me.c_tab1pan2.Controls.Add(Me.Label25)
        Me.c_tab1pan2.Controls.Add(Me.Label29)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdidvx0_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdidvx0)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdivx0_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdivx0)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdt_coe)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdr_coe)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zddipv_coe)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdddid_coe)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zddid_coe)
        Me.c_tab1pan2.Controls.Add(Me.Label19)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdatt_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdatt)
        Me.c_tab1pan2.Controls.Add(Me.Label7)
        Me.c_tab1pan2.Controls.Add(Me.Label6)
        Me.c_tab1pan2.Controls.Add(Me.Label5)
        Me.c_tab1pan2.Controls.Add(Me.Label4)
        Me.c_tab1pan2.Controls.Add(Me.Label3)
        Me.c_tab1pan2.Controls.Add(Me.Label2)
        Me.c_tab1pan2.Controls.Add(Me.Label1)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdt_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdsvudat)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdtip_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdtip)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdddid_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdddid)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zddipv_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zddipv)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zddinro_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zddinro)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zddid_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zddid)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdr_txt)
        Me.c_tab1pan2.Controls.Add(Me.c_tab1_zdr)
        Me.c_tab1pan2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tab1pan2.Location = New System.Drawing.Point(0, 136)
        Me.c_tab1pan2.Name = "c_tab1pan2"
        Me.c_tab1pan2.Size = New System.Drawing.Size(342, 599)
        Me.c_tab1pan2.TabIndex = 23
        '
        'c_tab1_zdidvy0_coe
        '
        Me.c_tab1_zdidvy0_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zdidvy0_coe.Location = New System.Drawing.Point(277, 496)
        Me.c_tab1_zdidvy0_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zdidvy0_coe.Name = "c_tab1_zdidvy0_coe"
        Me.c_tab1_zdidvy0_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zdidvy0_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zdidvy0_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_zdidvy0_coe.TabIndex = 132
        '
        'c_tab1_zdivy0_coe
        '
        Me.c_tab1_zdivy0_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zdivy0_coe.Location = New System.Drawing.Point(277, 455)
        Me.c_tab1_zdivy0_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zdivy0_coe.Name = "c_tab1_zdivy0_coe"
        Me.c_tab1_zdivy0_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zdivy0_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zdivy0_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_zdivy0_coe.TabIndex = 131
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(304, 479)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 13)
        Me.Label35.TabIndex = 130
        Me.Label35.Text = "[m/s]"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(305, 438)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(31, 13)
        Me.Label36.TabIndex = 129
        Me.Label36.Text = "[m/s]"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_zdidvy0_txt
        '
        Me.c_tab1_zdidvy0_txt.AutoSize = True
        Me.c_tab1_zdidvy0_txt.Location = New System.Drawing.Point(4, 479)
        Me.c_tab1_zdidvy0_txt.Name = "c_tab1_zdidvy0_txt"
        Me.c_tab1_zdidvy0_txt.Size = New System.Drawing.Size(200, 13)
        Me.c_tab1_zdidvy0_txt.TabIndex = 127
        Me.c_tab1_zdidvy0_txt.Text = "Nome del campo per Δ Velocità iniziale Y"
        '
        'c_tab1_zdidvy0
        '
        Me.c_tab1_zdidvy0.Location = New System.Drawing.Point(4, 496)
        Me.c_tab1_zdidvy0.Name = "c_tab1_zdidvy0"
        Me.c_tab1_zdidvy0.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_zdidvy0.TabIndex = 128
        '
        'c_tab1_zdivy0_txt
        '
        Me.c_tab1_zdivy0_txt.AutoSize = True
        Me.c_tab1_zdivy0_txt.Location = New System.Drawing.Point(4, 438)
        Me.c_tab1_zdivy0_txt.Name = "c_tab1_zdivy0_txt"
        Me.c_tab1_zdivy0_txt.Size = New System.Drawing.Size(190, 13)
        Me.c_tab1_zdivy0_txt.TabIndex = 125
        Me.c_tab1_zdivy0_txt.Text = "Nome del campo per Velocità iniziale Y"
        '
        'c_tab1_zdivy0
        '
        Me.c_tab1_zdivy0.Location = New System.Drawing.Point(4, 455)
        Me.c_tab1_zdivy0.Name = "c_tab1_zdivy0"
        Me.c_tab1_zdivy0.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_zdivy0.TabIndex = 126
        '
        'c_tab1_zdidvx0_coe
        '
        Me.c_tab1_zdidvx0_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zdidvx0_coe.Location = New System.Drawing.Point(277, 413)
        Me.c_tab1_zdidvx0_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zdidvx0_coe.Name = "c_tab1_zdidvx0_coe"
        Me.c_tab1_zdidvx0_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zdidvx0_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zdidvx0_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_zdidvx0_coe.TabIndex = 124
        '
        'c_tab1_zdivx0_coe
        '
        Me.c_tab1_zdivx0_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zdivx0_coe.Location = New System.Drawing.Point(277, 372)
        Me.c_tab1_zdivx0_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zdivx0_coe.Name = "c_tab1_zdivx0_coe"
        Me.c_tab1_zdivx0_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zdivx0_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zdivx0_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_zdivx0_coe.TabIndex = 123
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(304, 396)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 13)
        Me.Label25.TabIndex = 122
        Me.Label25.Text = "[m/s]"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(305, 355)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 13)
        Me.Label29.TabIndex = 121
        Me.Label29.Text = "[m/s]"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_zdidvx0_txt
        '
        Me.c_tab1_zdidvx0_txt.AutoSize = True
        Me.c_tab1_zdidvx0_txt.Location = New System.Drawing.Point(4, 396)
        Me.c_tab1_zdidvx0_txt.Name = "c_tab1_zdidvx0_txt"
        Me.c_tab1_zdidvx0_txt.Size = New System.Drawing.Size(200, 13)
        Me.c_tab1_zdidvx0_txt.TabIndex = 119
        Me.c_tab1_zdidvx0_txt.Text = "Nome del campo per Δ Velocità iniziale X"
        '
        'c_tab1_zdidvx0
        '
        Me.c_tab1_zdidvx0.Location = New System.Drawing.Point(4, 413)
        Me.c_tab1_zdidvx0.Name = "c_tab1_zdidvx0"
        Me.c_tab1_zdidvx0.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_zdidvx0.TabIndex = 120
        '
        'c_tab1_zdivx0_txt
        '
        Me.c_tab1_zdivx0_txt.AutoSize = True
        Me.c_tab1_zdivx0_txt.Location = New System.Drawing.Point(4, 355)
        Me.c_tab1_zdivx0_txt.Name = "c_tab1_zdivx0_txt"
        Me.c_tab1_zdivx0_txt.Size = New System.Drawing.Size(190, 13)
        Me.c_tab1_zdivx0_txt.TabIndex = 117
        Me.c_tab1_zdivx0_txt.Text = "Nome del campo per Velocità iniziale X"
        '
        'c_tab1_zdivx0
        '
        Me.c_tab1_zdivx0.Location = New System.Drawing.Point(4, 372)
        Me.c_tab1_zdivx0.Name = "c_tab1_zdivx0"
        Me.c_tab1_zdivx0.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_zdivx0.TabIndex = 118
        '
        'c_tab1_zdt_coe
        '
        Me.c_tab1_zdt_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zdt_coe.Location = New System.Drawing.Point(276, 330)
        Me.c_tab1_zdt_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zdt_coe.Name = "c_tab1_zdt_coe"
        Me.c_tab1_zdt_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zdt_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zdt_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_zdt_coe.TabIndex = 116
        '
        'c_tab1_zdr_coe
        '
        Me.c_tab1_zdr_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zdr_coe.Location = New System.Drawing.Point(276, 289)
        Me.c_tab1_zdr_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zdr_coe.Name = "c_tab1_zdr_coe"
        Me.c_tab1_zdr_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zdr_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zdr_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_zdr_coe.TabIndex = 115
        '
        'c_tab1_zddipv_coe
        '
        Me.c_tab1_zddipv_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zddipv_coe.Location = New System.Drawing.Point(276, 248)
        Me.c_tab1_zddipv_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zddipv_coe.Name = "c_tab1_zddipv_coe"
        Me.c_tab1_zddipv_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zddipv_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zddipv_coe.NumToolTip = "o"
        Me.c_tab1_zddipv_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_zddipv_coe.TabIndex = 114
        '
        'c_tab1_zdddid_coe
        '
        Me.c_tab1_zdddid_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zdddid_coe.Location = New System.Drawing.Point(276, 207)
        Me.c_tab1_zdddid_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zdddid_coe.Name = "c_tab1_zdddid_coe"
        Me.c_tab1_zdddid_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zdddid_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zdddid_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_zdddid_coe.TabIndex = 113
        '
        'c_tab1_zddid_coe
        '
        Me.c_tab1_zddid_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zddid_coe.Location = New System.Drawing.Point(276, 166)
        Me.c_tab1_zddid_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zddid_coe.Name = "c_tab1_zddid_coe"
        Me.c_tab1_zddid_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zddid_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zddid_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_zddid_coe.TabIndex = 112
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(317, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 13)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "[-]"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_zdatt_txt
        '
        Me.c_tab1_zdatt_txt.AutoSize = True
        Me.c_tab1_zdatt_txt.Location = New System.Drawing.Point(3, 28)
        Me.c_tab1_zdatt_txt.Name = "c_tab1_zdatt_txt"
        Me.c_tab1_zdatt_txt.Size = New System.Drawing.Size(160, 13)
        Me.c_tab1_zdatt_txt.TabIndex = 49
        Me.c_tab1_zdatt_txt.Text = "Nome del campo per Attivazione"
        '
        'c_tab1_zdatt
        '
        Me.c_tab1_zdatt.Location = New System.Drawing.Point(3, 45)
        Me.c_tab1_zdatt.Name = "c_tab1_zdatt"
        Me.c_tab1_zdatt.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_zdatt.TabIndex = 50
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(317, 313)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "[°]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(314, 272)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "[m]"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(289, 231)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "[kN/m3]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(312, 190)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "[m]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(313, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "[m]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(317, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "[-]"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(317, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "[-]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_zdt_txt
        '
        Me.c_tab1_zdt_txt.AutoSize = True
        Me.c_tab1_zdt_txt.Location = New System.Drawing.Point(3, 313)
        Me.c_tab1_zdt_txt.Name = "c_tab1_zdt_txt"
        Me.c_tab1_zdt_txt.Size = New System.Drawing.Size(224, 13)
        Me.c_tab1_zdt_txt.TabIndex = 40
        Me.c_tab1_zdt_txt.Text = "Nome del campo per Angolo di rotazione zona"
        '
        'c_tab1_zdt
        '
        Me.c_tab1_zdt.Location = New System.Drawing.Point(3, 330)
        Me.c_tab1_zdt.Name = "c_tab1_zdt"
        Me.c_tab1_zdt.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_zdt.TabIndex = 41
        '
        'c_tab1_zdsvudat
        '
        Me.c_tab1_zdsvudat.AutoSize = True
        Me.c_tab1_zdsvudat.Location = New System.Drawing.Point(3, 3)
        Me.c_tab1_zdsvudat.Name = "c_tab1_zdsvudat"
        Me.c_tab1_zdsvudat.Size = New System.Drawing.Size(228, 17)
        Me.c_tab1_zdsvudat.TabIndex = 39
        Me.c_tab1_zdsvudat.Text = "Elimina le zone esistenti nel lavoro corrente"
        Me.c_tab1_zdsvudat.UseVisualStyleBackColor = True
        '
        'c_tab1_zdtip_txt
        '
        Me.c_tab1_zdtip_txt.AutoSize = True
        Me.c_tab1_zdtip_txt.Location = New System.Drawing.Point(3, 68)
        Me.c_tab1_zdtip_txt.Name = "c_tab1_zdtip_txt"
        Me.c_tab1_zdtip_txt.Size = New System.Drawing.Size(155, 13)
        Me.c_tab1_zdtip_txt.TabIndex = 36
        Me.c_tab1_zdtip_txt.Text = "Nome del campo per Tipo zona"
        '
        'c_tab1_zdtip
        '
        Me.c_tab1_zdtip.Location = New System.Drawing.Point(3, 85)
        Me.c_tab1_zdtip.Name = "c_tab1_zdtip"
        Me.c_tab1_zdtip.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_zdtip.TabIndex = 37
        '
        'c_tab1_zdddid_txt
        '
        Me.c_tab1_zdddid_txt.AutoSize = True
        Me.c_tab1_zdddid_txt.Location = New System.Drawing.Point(3, 190)
        Me.c_tab1_zdddid_txt.Name = "c_tab1_zdddid_txt"
        Me.c_tab1_zdddid_txt.Size = New System.Drawing.Size(189, 13)
        Me.c_tab1_zdddid_txt.TabIndex = 34
        Me.c_tab1_zdddid_txt.Text = "Nome del campo per Δ Diametro massi"
        '
        'c_tab1_zdddid
        '
        Me.c_tab1_zdddid.Location = New System.Drawing.Point(3, 207)
        Me.c_tab1_zdddid.Name = "c_tab1_zdddid"
        Me.c_tab1_zdddid.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_zdddid.TabIndex = 35
        '
        'c_tab1_zddipv_txt
        '
        Me.c_tab1_zddipv_txt.AutoSize = True
        Me.c_tab1_zddipv_txt.Location = New System.Drawing.Point(3, 231)
        Me.c_tab1_zddipv_txt.Name = "c_tab1_zddipv_txt"
        Me.c_tab1_zddipv_txt.Size = New System.Drawing.Size(180, 13)
        Me.c_tab1_zddipv_txt.TabIndex = 32
        Me.c_tab1_zddipv_txt.Text = "Nome del campo per Peso di volume"
        '
        'c_tab1_zddipv
        '
        Me.c_tab1_zddipv.Location = New System.Drawing.Point(3, 248)
        Me.c_tab1_zddipv.Name = "c_tab1_zddipv"
        Me.c_tab1_zddipv.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_zddipv.TabIndex = 33
        '
        'c_tab1_zddinro_txt
        '
        Me.c_tab1_zddinro_txt.AutoSize = True
        Me.c_tab1_zddinro_txt.Location = New System.Drawing.Point(3, 109)
        Me.c_tab1_zddinro_txt.Name = "c_tab1_zddinro_txt"
        Me.c_tab1_zddinro_txt.Size = New System.Drawing.Size(147, 13)
        Me.c_tab1_zddinro_txt.TabIndex = 26
        Me.c_tab1_zddinro_txt.Text = "Nome del campo per n° massi"
        '
        'c_tab1_zddinro
        '
        Me.c_tab1_zddinro.Location = New System.Drawing.Point(3, 126)
        Me.c_tab1_zddinro.Name = "c_tab1_zddinro"
        Me.c_tab1_zddinro.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_zddinro.TabIndex = 27
        '
        'c_tab1_zddid_txt
        '
        Me.c_tab1_zddid_txt.AutoSize = True
        Me.c_tab1_zddid_txt.Location = New System.Drawing.Point(3, 149)
        Me.c_tab1_zddid_txt.Name = "c_tab1_zddid_txt"
        Me.c_tab1_zddid_txt.Size = New System.Drawing.Size(179, 13)
        Me.c_tab1_zddid_txt.TabIndex = 28
        Me.c_tab1_zddid_txt.Text = "Nome del campo per Diametro massi"
        '
        'c_tab1_zddid
        '
        Me.c_tab1_zddid.Location = New System.Drawing.Point(3, 166)
        Me.c_tab1_zddid.Name = "c_tab1_zddid"
        Me.c_tab1_zddid.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_zddid.TabIndex = 29
        '
        'c_tab1_zdr_txt
        '
        Me.c_tab1_zdr_txt.AutoSize = True
        Me.c_tab1_zdr_txt.Location = New System.Drawing.Point(3, 272)
        Me.c_tab1_zdr_txt.Name = "c_tab1_zdr_txt"
        Me.c_tab1_zdr_txt.Size = New System.Drawing.Size(168, 13)
        Me.c_tab1_zdr_txt.TabIndex = 30
        Me.c_tab1_zdr_txt.Text = "Nome del campo per Raggio zona"
        '
        'c_tab1_zdr
        '
        Me.c_tab1_zdr.Location = New System.Drawing.Point(3, 289)
        Me.c_tab1_zdr.Name = "c_tab1_zdr"
        Me.c_tab1_zdr.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_zdr.TabIndex = 31
        '
        'c_tab1pan2_top
        '
        Me.c_tab1pan2_top.AutoScroll = True
        Me.c_tab1pan2_top.Controls.Add(Me.c_tab1_zdproz_dz)
        Me.c_tab1pan2_top.Controls.Add(Me.c_tab1_zdproz)
        Me.c_tab1pan2_top.Controls.Add(Me.c_tab1_zdcamnom_txt)
        Me.c_tab1pan2_top.Controls.Add(Me.c_tab1_zdcamcod)
        Me.c_tab1pan2_top.Controls.Add(Me.c_tab1_zdcamnom)
        Me.c_tab1pan2_top.Controls.Add(Me.c_tab1_zdcamcod_txt)
        Me.c_tab1pan2_top.Controls.Add(Me.c_tab1_zdimpdat)
        Me.c_tab1pan2_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.c_tab1pan2_top.Location = New System.Drawing.Point(0, 0)
        Me.c_tab1pan2_top.Name = "c_tab1pan2_top"
        Me.c_tab1pan2_top.Size = New System.Drawing.Size(342, 136)
        Me.c_tab1pan2_top.TabIndex = 26
        '
        'c_tab1_zdproz_dz
        '
        Me.c_tab1_zdproz_dz.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_zdproz_dz.Location = New System.Drawing.Point(296, 89)
        Me.c_tab1_zdproz_dz.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_zdproz_dz.Name = "c_tab1_zdproz_dz"
        Me.c_tab1_zdproz_dz.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_zdproz_dz.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_zdproz_dz.Size = New System.Drawing.Size(40, 20)
        Me.c_tab1_zdproz_dz.TabIndex = 113
        '
        'c_tab1_zdproz
        '
        Me.c_tab1_zdproz.AutoSize = True
        Me.c_tab1_zdproz.Location = New System.Drawing.Point(3, 89)
        Me.c_tab1_zdproz.Name = "c_tab1_zdproz"
        Me.c_tab1_zdproz.Size = New System.Drawing.Size(277, 17)
        Me.c_tab1_zdproz.TabIndex = 28
        Me.c_tab1_zdproz.Text = "Proietta le quote Z sul profilo del versante, con Δz [m]"
        Me.c_tab1_zdproz.UseVisualStyleBackColor = True
        '
        'c_tab1_zdcamnom_txt
        '
        Me.c_tab1_zdcamnom_txt.AutoSize = True
        Me.c_tab1_zdcamnom_txt.Location = New System.Drawing.Point(3, 6)
        Me.c_tab1_zdcamnom_txt.Name = "c_tab1_zdcamnom_txt"
        Me.c_tab1_zdcamnom_txt.Size = New System.Drawing.Size(163, 13)
        Me.c_tab1_zdcamnom_txt.TabIndex = 19
        Me.c_tab1_zdcamnom_txt.Text = "Nome del campo per Descrizione"
        '
        'c_tab1_zdcamcod
        '
        Me.c_tab1_zdcamcod.Location = New System.Drawing.Point(3, 63)
        Me.c_tab1_zdcamcod.Name = "c_tab1_zdcamcod"
        Me.c_tab1_zdcamcod.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_zdcamcod.TabIndex = 25
        '
        'c_tab1_zdcamnom
        '
        Me.c_tab1_zdcamnom.Location = New System.Drawing.Point(3, 24)
        Me.c_tab1_zdcamnom.Name = "c_tab1_zdcamnom"
        Me.c_tab1_zdcamnom.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_zdcamnom.TabIndex = 20
        '
        'c_tab1_zdcamcod_txt
        '
        Me.c_tab1_zdcamcod_txt.AutoSize = True
        Me.c_tab1_zdcamcod_txt.Location = New System.Drawing.Point(3, 47)
        Me.c_tab1_zdcamcod_txt.Name = "c_tab1_zdcamcod_txt"
        Me.c_tab1_zdcamcod_txt.Size = New System.Drawing.Size(141, 13)
        Me.c_tab1_zdcamcod_txt.TabIndex = 24
        Me.c_tab1_zdcamcod_txt.Text = "Nome del campo per Codice"
        '
        'c_tab1_zdimpdat
        '
        Me.c_tab1_zdimpdat.AutoSize = True
        Me.c_tab1_zdimpdat.Location = New System.Drawing.Point(3, 112)
        Me.c_tab1_zdimpdat.Name = "c_tab1_zdimpdat"
        Me.c_tab1_zdimpdat.Size = New System.Drawing.Size(138, 17)
        Me.c_tab1_zdimpdat.TabIndex = 22
        Me.c_tab1_zdimpdat.Text = "Importa ed applica i dati"
        Me.c_tab1_zdimpdat.UseVisualStyleBackColor = True
        '
        'c_tab1_ba
        '
        Me.c_tab1_ba.Controls.Add(Me.c_tab1pan3)
        Me.c_tab1_ba.Controls.Add(Me.c_tab1pan3_top)
        Me.c_tab1_ba.Location = New System.Drawing.Point(4, 40)
        Me.c_tab1_ba.Name = "c_tab1_ba"
        Me.c_tab1_ba.Size = New System.Drawing.Size(342, 735)
        Me.c_tab1_ba.TabIndex = 3
        Me.c_tab1_ba.Text = "Importa barriere"
        Me.c_tab1_ba.UseVisualStyleBackColor = True
        '
        'c_tab1pan3
        '
        Me.c_tab1pan3.AutoScroll = True
        Me.c_tab1pan3.Controls.Add(Me.Label37)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_bamel_txt)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_bamel)
        Me.c_tab1pan3.Controls.Add(Me.Label31)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_basel_txt)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_basel)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_bahi_coe)
        Me.c_tab1pan3.Controls.Add(Me.Label21)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_baatt_txt)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_baatt)
        Me.c_tab1pan3.Controls.Add(Me.Label18)
        Me.c_tab1pan3.Controls.Add(Me.Label17)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_basvudat)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_bahi_txt)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_bahi)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_baib_txt)
        Me.c_tab1pan3.Controls.Add(Me.c_tab1_baib)
        Me.c_tab1pan3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tab1pan3.Location = New System.Drawing.Point(0, 118)
        Me.c_tab1pan3.Name = "c_tab1pan3"
        Me.c_tab1pan3.Size = New System.Drawing.Size(342, 617)
        Me.c_tab1pan3.TabIndex = 27
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(311, 192)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(24, 13)
        Me.Label37.TabIndex = 119
        Me.Label37.Text = "[kJ]"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_bamel_txt
        '
        Me.c_tab1_bamel_txt.AutoSize = True
        Me.c_tab1_bamel_txt.Location = New System.Drawing.Point(3, 192)
        Me.c_tab1_bamel_txt.Name = "c_tab1_bamel_txt"
        Me.c_tab1_bamel_txt.Size = New System.Drawing.Size(130, 13)
        Me.c_tab1_bamel_txt.TabIndex = 117
        Me.c_tab1_bamel_txt.Text = "Nome del campo per MEL"
        '
        'c_tab1_bamel
        '
        Me.c_tab1_bamel.Location = New System.Drawing.Point(3, 209)
        Me.c_tab1_bamel.Name = "c_tab1_bamel"
        Me.c_tab1_bamel.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_bamel.TabIndex = 118
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(311, 150)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(24, 13)
        Me.Label31.TabIndex = 116
        Me.Label31.Text = "[kJ]"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_basel_txt
        '
        Me.c_tab1_basel_txt.AutoSize = True
        Me.c_tab1_basel_txt.Location = New System.Drawing.Point(3, 150)
        Me.c_tab1_basel_txt.Name = "c_tab1_basel_txt"
        Me.c_tab1_basel_txt.Size = New System.Drawing.Size(128, 13)
        Me.c_tab1_basel_txt.TabIndex = 114
        Me.c_tab1_basel_txt.Text = "Nome del campo per SEL"
        '
        'c_tab1_basel
        '
        Me.c_tab1_basel.Location = New System.Drawing.Point(3, 167)
        Me.c_tab1_basel.Name = "c_tab1_basel"
        Me.c_tab1_basel.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_basel.TabIndex = 115
        '
        'c_tab1_bahi_coe
        '
        Me.c_tab1_bahi_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_bahi_coe.Location = New System.Drawing.Point(276, 85)
        Me.c_tab1_bahi_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_bahi_coe.Name = "c_tab1_bahi_coe"
        Me.c_tab1_bahi_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_bahi_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_bahi_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_bahi_coe.TabIndex = 113
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(317, 28)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 13)
        Me.Label21.TabIndex = 53
        Me.Label21.Text = "[-]"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_baatt_txt
        '
        Me.c_tab1_baatt_txt.AutoSize = True
        Me.c_tab1_baatt_txt.Location = New System.Drawing.Point(3, 28)
        Me.c_tab1_baatt_txt.Name = "c_tab1_baatt_txt"
        Me.c_tab1_baatt_txt.Size = New System.Drawing.Size(160, 13)
        Me.c_tab1_baatt_txt.TabIndex = 51
        Me.c_tab1_baatt_txt.Text = "Nome del campo per Attivazione"
        '
        'c_tab1_baatt
        '
        Me.c_tab1_baatt.Location = New System.Drawing.Point(3, 45)
        Me.c_tab1_baatt.Name = "c_tab1_baatt"
        Me.c_tab1_baatt.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_baatt.TabIndex = 52
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(316, 108)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 13)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "[°]"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(313, 68)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 13)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "[m]"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_basvudat
        '
        Me.c_tab1_basvudat.AutoSize = True
        Me.c_tab1_basvudat.Location = New System.Drawing.Point(3, 5)
        Me.c_tab1_basvudat.Name = "c_tab1_basvudat"
        Me.c_tab1_basvudat.Size = New System.Drawing.Size(240, 17)
        Me.c_tab1_basvudat.TabIndex = 30
        Me.c_tab1_basvudat.Text = "Elimina le barriere esistenti nel lavoro corrente"
        Me.c_tab1_basvudat.UseVisualStyleBackColor = True
        '
        'c_tab1_bahi_txt
        '
        Me.c_tab1_bahi_txt.AutoSize = True
        Me.c_tab1_bahi_txt.Location = New System.Drawing.Point(3, 68)
        Me.c_tab1_bahi_txt.Name = "c_tab1_bahi_txt"
        Me.c_tab1_bahi_txt.Size = New System.Drawing.Size(142, 13)
        Me.c_tab1_bahi_txt.TabIndex = 26
        Me.c_tab1_bahi_txt.Text = "Nome del campo per Altezza"
        '
        'c_tab1_bahi
        '
        Me.c_tab1_bahi.Location = New System.Drawing.Point(3, 85)
        Me.c_tab1_bahi.Name = "c_tab1_bahi"
        Me.c_tab1_bahi.Size = New System.Drawing.Size(267, 20)
        Me.c_tab1_bahi.TabIndex = 27
        '
        'c_tab1_baib_txt
        '
        Me.c_tab1_baib_txt.AutoSize = True
        Me.c_tab1_baib_txt.Location = New System.Drawing.Point(3, 108)
        Me.c_tab1_baib_txt.Name = "c_tab1_baib_txt"
        Me.c_tab1_baib_txt.Size = New System.Drawing.Size(156, 13)
        Me.c_tab1_baib_txt.TabIndex = 28
        Me.c_tab1_baib_txt.Text = "Nome del campo per Rotazione"
        '
        'c_tab1_baib
        '
        Me.c_tab1_baib.Location = New System.Drawing.Point(3, 125)
        Me.c_tab1_baib.Name = "c_tab1_baib"
        Me.c_tab1_baib.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_baib.TabIndex = 29
        '
        'c_tab1pan3_top
        '
        Me.c_tab1pan3_top.AutoScroll = True
        Me.c_tab1pan3_top.Controls.Add(Me.c_tab1_bacamcod)
        Me.c_tab1pan3_top.Controls.Add(Me.c_tab1_bacamcod_txt)
        Me.c_tab1pan3_top.Controls.Add(Me.c_tab1_bacamnom_txt)
        Me.c_tab1pan3_top.Controls.Add(Me.c_tab1_bacamnom)
        Me.c_tab1pan3_top.Controls.Add(Me.c_tab1_baimpdat)
        Me.c_tab1pan3_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.c_tab1pan3_top.Location = New System.Drawing.Point(0, 0)
        Me.c_tab1pan3_top.Name = "c_tab1pan3_top"
        Me.c_tab1pan3_top.Size = New System.Drawing.Size(342, 118)
        Me.c_tab1pan3_top.TabIndex = 28
        '
        'c_tab1_bacamcod
        '
        Me.c_tab1_bacamcod.Location = New System.Drawing.Point(3, 66)
        Me.c_tab1_bacamcod.Name = "c_tab1_bacamcod"
        Me.c_tab1_bacamcod.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_bacamcod.TabIndex = 28
        '
        'c_tab1_bacamcod_txt
        '
        Me.c_tab1_bacamcod_txt.AutoSize = True
        Me.c_tab1_bacamcod_txt.Location = New System.Drawing.Point(3, 49)
        Me.c_tab1_bacamcod_txt.Name = "c_tab1_bacamcod_txt"
        Me.c_tab1_bacamcod_txt.Size = New System.Drawing.Size(141, 13)
        Me.c_tab1_bacamcod_txt.TabIndex = 27
        Me.c_tab1_bacamcod_txt.Text = "Nome del campo per Codice"
        '
        'c_tab1_bacamnom_txt
        '
        Me.c_tab1_bacamnom_txt.AutoSize = True
        Me.c_tab1_bacamnom_txt.Location = New System.Drawing.Point(3, 7)
        Me.c_tab1_bacamnom_txt.Name = "c_tab1_bacamnom_txt"
        Me.c_tab1_bacamnom_txt.Size = New System.Drawing.Size(163, 13)
        Me.c_tab1_bacamnom_txt.TabIndex = 24
        Me.c_tab1_bacamnom_txt.Text = "Nome del campo per Descrizione"
        '
        'c_tab1_bacamnom
        '
        Me.c_tab1_bacamnom.Location = New System.Drawing.Point(3, 25)
        Me.c_tab1_bacamnom.Name = "c_tab1_bacamnom"
        Me.c_tab1_bacamnom.Size = New System.Drawing.Size(333, 20)
        Me.c_tab1_bacamnom.TabIndex = 25
        '
        'c_tab1_baimpdat
        '
        Me.c_tab1_baimpdat.AutoSize = True
        Me.c_tab1_baimpdat.Location = New System.Drawing.Point(3, 92)
        Me.c_tab1_baimpdat.Name = "c_tab1_baimpdat"
        Me.c_tab1_baimpdat.Size = New System.Drawing.Size(138, 17)
        Me.c_tab1_baimpdat.TabIndex = 26
        Me.c_tab1_baimpdat.Text = "Importa ed applica i dati"
        Me.c_tab1_baimpdat.UseVisualStyleBackColor = True
        '
        'c_tab1_rp
        '
        Me.c_tab1_rp.Controls.Add(Me.c_tab1pan4)
        Me.c_tab1_rp.Controls.Add(Me.c_tab1pan4_top)
        Me.c_tab1_rp.Location = New System.Drawing.Point(4, 40)
        Me.c_tab1_rp.Name = "c_tab1_rp"
        Me.c_tab1_rp.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tab1_rp.Size = New System.Drawing.Size(342, 735)
        Me.c_tab1_rp.TabIndex = 1
        Me.c_tab1_rp.Text = "Importa Rilevati"
        Me.c_tab1_rp.UseVisualStyleBackColor = True
        '
        'c_tab1pan4
        '
        Me.c_tab1pan4.AutoScroll = True
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpusaims)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpinv_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpinv)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfda_coe)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpflb_coe)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfht_coe)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprda_coe)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprls_coe)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprht_coe)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpnroims)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpappter)
        Me.c_tab1pan4.Controls.Add(Me.Label27)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfda_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfda)
        Me.c_tab1pan4.Controls.Add(Me.Label22)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprda_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprda)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfnt_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfnt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprnt_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprnt)
        Me.c_tab1pan4.Controls.Add(Me.Label28)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfi1_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfi1)
        Me.c_tab1pan4.Controls.Add(Me.Label30)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfi0_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfi0)
        Me.c_tab1pan4.Controls.Add(Me.Label32)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpflb_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpflb)
        Me.c_tab1pan4.Controls.Add(Me.Label34)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfht_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpfht)
        Me.c_tab1pan4.Controls.Add(Me.Label26)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpri1_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpri1)
        Me.c_tab1pan4.Controls.Add(Me.Label23)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpri0_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpri0)
        Me.c_tab1pan4.Controls.Add(Me.Label20)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprls_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprls)
        Me.c_tab1pan4.Controls.Add(Me.Label24)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rpsvudat)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprht_txt)
        Me.c_tab1pan4.Controls.Add(Me.c_tab1_rprht)
        Me.c_tab1pan4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tab1pan4.Location = New System.Drawing.Point(3, 99)
        Me.c_tab1pan4.Name = "c_tab1pan4"
        Me.c_tab1pan4.Size = New System.Drawing.Size(336, 633)
        Me.c_tab1pan4.TabIndex = 29
        '
        'c_tab1_rpusaims
        '
        Me.c_tab1_rpusaims.AutoSize = True
        Me.c_tab1_rpusaims.Location = New System.Drawing.Point(6, 600)
        Me.c_tab1_rpusaims.Name = "c_tab1_rpusaims"
        Me.c_tab1_rpusaims.Size = New System.Drawing.Size(170, 17)
        Me.c_tab1_rpusaims.TabIndex = 121
        Me.c_tab1_rpusaims.Text = "Modella la mesh, n° infittimenti:"
        Me.c_tab1_rpusaims.UseVisualStyleBackColor = True
        '
        'c_tab1_rpinv_txt
        '
        Me.c_tab1_rpinv_txt.AutoSize = True
        Me.c_tab1_rpinv_txt.Location = New System.Drawing.Point(6, 29)
        Me.c_tab1_rpinv_txt.Name = "c_tab1_rpinv_txt"
        Me.c_tab1_rpinv_txt.Size = New System.Drawing.Size(220, 13)
        Me.c_tab1_rpinv_txt.TabIndex = 119
        Me.c_tab1_rpinv_txt.Text = "Nome del campo per Inversione ordine vertici"
        '
        'c_tab1_rpinv
        '
        Me.c_tab1_rpinv.Location = New System.Drawing.Point(6, 46)
        Me.c_tab1_rpinv.Name = "c_tab1_rpinv"
        Me.c_tab1_rpinv.Size = New System.Drawing.Size(327, 20)
        Me.c_tab1_rpinv.TabIndex = 120
        '
        'c_tab1_rpfda_coe
        '
        Me.c_tab1_rpfda_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_rpfda_coe.Location = New System.Drawing.Point(273, 465)
        Me.c_tab1_rpfda_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_rpfda_coe.Name = "c_tab1_rpfda_coe"
        Me.c_tab1_rpfda_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_rpfda_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_rpfda_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_rpfda_coe.TabIndex = 118
        '
        'c_tab1_rpflb_coe
        '
        Me.c_tab1_rpflb_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_rpflb_coe.Location = New System.Drawing.Point(273, 339)
        Me.c_tab1_rpflb_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_rpflb_coe.Name = "c_tab1_rpflb_coe"
        Me.c_tab1_rpflb_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_rpflb_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_rpflb_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_rpflb_coe.TabIndex = 117
        '
        'c_tab1_rpfht_coe
        '
        Me.c_tab1_rpfht_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_rpfht_coe.Location = New System.Drawing.Point(273, 297)
        Me.c_tab1_rpfht_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_rpfht_coe.Name = "c_tab1_rpfht_coe"
        Me.c_tab1_rpfht_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_rpfht_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_rpfht_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_rpfht_coe.TabIndex = 116
        '
        'c_tab1_rprda_coe
        '
        Me.c_tab1_rprda_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_rprda_coe.Location = New System.Drawing.Point(273, 255)
        Me.c_tab1_rprda_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_rprda_coe.Name = "c_tab1_rprda_coe"
        Me.c_tab1_rprda_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_rprda_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_rprda_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_rprda_coe.TabIndex = 115
        '
        'c_tab1_rprls_coe
        '
        Me.c_tab1_rprls_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_rprls_coe.Location = New System.Drawing.Point(273, 129)
        Me.c_tab1_rprls_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_rprls_coe.Name = "c_tab1_rprls_coe"
        Me.c_tab1_rprls_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_rprls_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_rprls_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_rprls_coe.TabIndex = 114
        '
        'c_tab1_rprht_coe
        '
        Me.c_tab1_rprht_coe.ForeColor = System.Drawing.Color.Black
        Me.c_tab1_rprht_coe.Location = New System.Drawing.Point(273, 87)
        Me.c_tab1_rprht_coe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tab1_rprht_coe.Name = "c_tab1_rprht_coe"
        Me.c_tab1_rprht_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.empirica, 1.0R)
        Me.c_tab1_rprht_coe.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.colore
        Me.c_tab1_rprht_coe.Size = New System.Drawing.Size(60, 20)
        Me.c_tab1_rprht_coe.TabIndex = 113
        '
        'c_tab1_rpnroims
        '
        Me.c_tab1_rpnroims.Location = New System.Drawing.Point(219, 599)
        Me.c_tab1_rpnroims.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_tab1_rpnroims.Name = "c_tab1_rpnroims"
        Me.c_tab1_rpnroims.Size = New System.Drawing.Size(80, 20)
        Me.c_tab1_rpnroims.TabIndex = 76
        '
        'c_tab1_rpappter
        '
        Me.c_tab1_rpappter.AutoSize = True
        Me.c_tab1_rpappter.Location = New System.Drawing.Point(6, 576)
        Me.c_tab1_rpappter.Name = "c_tab1_rpappter"
        Me.c_tab1_rpappter.Size = New System.Drawing.Size(98, 17)
        Me.c_tab1_rpappter.TabIndex = 75
        Me.c_tab1_rpappter.Text = "Applica i terreni"
        Me.c_tab1_rpappter.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(309, 448)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 13)
        Me.Label27.TabIndex = 74
        Me.Label27.Text = "[m]"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rpfda_txt
        '
        Me.c_tab1_rpfda_txt.AutoSize = True
        Me.c_tab1_rpfda_txt.Location = New System.Drawing.Point(6, 448)
        Me.c_tab1_rpfda_txt.Name = "c_tab1_rpfda_txt"
        Me.c_tab1_rpfda_txt.Size = New System.Drawing.Size(149, 13)
        Me.c_tab1_rpfda_txt.TabIndex = 72
        Me.c_tab1_rpfda_txt.Text = "Nome del campo per Distanza"
        '
        'c_tab1_rpfda
        '
        Me.c_tab1_rpfda.Location = New System.Drawing.Point(6, 465)
        Me.c_tab1_rpfda.Name = "c_tab1_rpfda"
        Me.c_tab1_rpfda.Size = New System.Drawing.Size(261, 20)
        Me.c_tab1_rpfda.TabIndex = 73
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(309, 238)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(21, 13)
        Me.Label22.TabIndex = 71
        Me.Label22.Text = "[m]"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rprda_txt
        '
        Me.c_tab1_rprda_txt.AutoSize = True
        Me.c_tab1_rprda_txt.Location = New System.Drawing.Point(6, 238)
        Me.c_tab1_rprda_txt.Name = "c_tab1_rprda_txt"
        Me.c_tab1_rprda_txt.Size = New System.Drawing.Size(149, 13)
        Me.c_tab1_rprda_txt.TabIndex = 69
        Me.c_tab1_rprda_txt.Text = "Nome del campo per Distanza"
        '
        'c_tab1_rprda
        '
        Me.c_tab1_rprda.Location = New System.Drawing.Point(6, 255)
        Me.c_tab1_rprda.Name = "c_tab1_rprda"
        Me.c_tab1_rprda.Size = New System.Drawing.Size(261, 20)
        Me.c_tab1_rprda.TabIndex = 70
        '
        'c_tab1_rpfnt_txt
        '
        Me.c_tab1_rpfnt_txt.AutoSize = True
        Me.c_tab1_rpfnt_txt.Location = New System.Drawing.Point(6, 533)
        Me.c_tab1_rpfnt_txt.Name = "c_tab1_rpfnt_txt"
        Me.c_tab1_rpfnt_txt.Size = New System.Drawing.Size(182, 13)
        Me.c_tab1_rpfnt_txt.TabIndex = 67
        Me.c_tab1_rpfnt_txt.Text = "Nome del campo per Terreno fossato"
        '
        'c_tab1_rpfnt
        '
        Me.c_tab1_rpfnt.Location = New System.Drawing.Point(6, 550)
        Me.c_tab1_rpfnt.Name = "c_tab1_rpfnt"
        Me.c_tab1_rpfnt.Size = New System.Drawing.Size(327, 20)
        Me.c_tab1_rpfnt.TabIndex = 68
        '
        'c_tab1_rprnt_txt
        '
        Me.c_tab1_rprnt_txt.AutoSize = True
        Me.c_tab1_rprnt_txt.Location = New System.Drawing.Point(6, 491)
        Me.c_tab1_rprnt_txt.Name = "c_tab1_rprnt_txt"
        Me.c_tab1_rprnt_txt.Size = New System.Drawing.Size(182, 13)
        Me.c_tab1_rprnt_txt.TabIndex = 65
        Me.c_tab1_rprnt_txt.Text = "Nome del campo per Terreno rilevato"
        '
        'c_tab1_rprnt
        '
        Me.c_tab1_rprnt.Location = New System.Drawing.Point(6, 508)
        Me.c_tab1_rprnt.Name = "c_tab1_rprnt"
        Me.c_tab1_rprnt.Size = New System.Drawing.Size(327, 20)
        Me.c_tab1_rprnt.TabIndex = 66
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(310, 406)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 13)
        Me.Label28.TabIndex = 64
        Me.Label28.Text = "[°]"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rpfi1_txt
        '
        Me.c_tab1_rpfi1_txt.AutoSize = True
        Me.c_tab1_rpfi1_txt.Location = New System.Drawing.Point(6, 406)
        Me.c_tab1_rpfi1_txt.Name = "c_tab1_rpfi1_txt"
        Me.c_tab1_rpfi1_txt.Size = New System.Drawing.Size(205, 13)
        Me.c_tab1_rpfi1_txt.TabIndex = 62
        Me.c_tab1_rpfi1_txt.Text = "Nome del campo per Inclinazione faccia 2"
        '
        'c_tab1_rpfi1
        '
        Me.c_tab1_rpfi1.Location = New System.Drawing.Point(6, 423)
        Me.c_tab1_rpfi1.Name = "c_tab1_rpfi1"
        Me.c_tab1_rpfi1.Size = New System.Drawing.Size(327, 20)
        Me.c_tab1_rpfi1.TabIndex = 63
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(310, 364)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 13)
        Me.Label30.TabIndex = 61
        Me.Label30.Text = "[°]"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rpfi0_txt
        '
        Me.c_tab1_rpfi0_txt.AutoSize = True
        Me.c_tab1_rpfi0_txt.Location = New System.Drawing.Point(6, 364)
        Me.c_tab1_rpfi0_txt.Name = "c_tab1_rpfi0_txt"
        Me.c_tab1_rpfi0_txt.Size = New System.Drawing.Size(205, 13)
        Me.c_tab1_rpfi0_txt.TabIndex = 59
        Me.c_tab1_rpfi0_txt.Text = "Nome del campo per Inclinazione faccia 1"
        '
        'c_tab1_rpfi0
        '
        Me.c_tab1_rpfi0.Location = New System.Drawing.Point(6, 381)
        Me.c_tab1_rpfi0.Name = "c_tab1_rpfi0"
        Me.c_tab1_rpfi0.Size = New System.Drawing.Size(327, 20)
        Me.c_tab1_rpfi0.TabIndex = 60
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(309, 322)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 13)
        Me.Label32.TabIndex = 58
        Me.Label32.Text = "[m]"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rpflb_txt
        '
        Me.c_tab1_rpflb_txt.AutoSize = True
        Me.c_tab1_rpflb_txt.Location = New System.Drawing.Point(6, 322)
        Me.c_tab1_rpflb_txt.Name = "c_tab1_rpflb_txt"
        Me.c_tab1_rpflb_txt.Size = New System.Drawing.Size(183, 13)
        Me.c_tab1_rpflb_txt.TabIndex = 56
        Me.c_tab1_rpflb_txt.Text = "Nome del campo per Larghezza base"
        '
        'c_tab1_rpflb
        '
        Me.c_tab1_rpflb.Location = New System.Drawing.Point(6, 339)
        Me.c_tab1_rpflb.Name = "c_tab1_rpflb"
        Me.c_tab1_rpflb.Size = New System.Drawing.Size(261, 20)
        Me.c_tab1_rpflb.TabIndex = 57
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(309, 280)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(21, 13)
        Me.Label34.TabIndex = 55
        Me.Label34.Text = "[m]"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rpfht_txt
        '
        Me.c_tab1_rpfht_txt.AutoSize = True
        Me.c_tab1_rpfht_txt.Location = New System.Drawing.Point(6, 280)
        Me.c_tab1_rpfht_txt.Name = "c_tab1_rpfht_txt"
        Me.c_tab1_rpfht_txt.Size = New System.Drawing.Size(156, 13)
        Me.c_tab1_rpfht_txt.TabIndex = 53
        Me.c_tab1_rpfht_txt.Text = "Nome del campo per Profondità"
        '
        'c_tab1_rpfht
        '
        Me.c_tab1_rpfht.Location = New System.Drawing.Point(6, 297)
        Me.c_tab1_rpfht.Name = "c_tab1_rpfht"
        Me.c_tab1_rpfht.Size = New System.Drawing.Size(261, 20)
        Me.c_tab1_rpfht.TabIndex = 54
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(310, 196)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 13)
        Me.Label26.TabIndex = 52
        Me.Label26.Text = "[°]"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rpri1_txt
        '
        Me.c_tab1_rpri1_txt.AutoSize = True
        Me.c_tab1_rpri1_txt.Location = New System.Drawing.Point(6, 196)
        Me.c_tab1_rpri1_txt.Name = "c_tab1_rpri1_txt"
        Me.c_tab1_rpri1_txt.Size = New System.Drawing.Size(205, 13)
        Me.c_tab1_rpri1_txt.TabIndex = 50
        Me.c_tab1_rpri1_txt.Text = "Nome del campo per Inclinazione faccia 2"
        '
        'c_tab1_rpri1
        '
        Me.c_tab1_rpri1.Location = New System.Drawing.Point(6, 213)
        Me.c_tab1_rpri1.Name = "c_tab1_rpri1"
        Me.c_tab1_rpri1.Size = New System.Drawing.Size(327, 20)
        Me.c_tab1_rpri1.TabIndex = 51
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(310, 154)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 13)
        Me.Label23.TabIndex = 49
        Me.Label23.Text = "[°]"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rpri0_txt
        '
        Me.c_tab1_rpri0_txt.AutoSize = True
        Me.c_tab1_rpri0_txt.Location = New System.Drawing.Point(6, 154)
        Me.c_tab1_rpri0_txt.Name = "c_tab1_rpri0_txt"
        Me.c_tab1_rpri0_txt.Size = New System.Drawing.Size(205, 13)
        Me.c_tab1_rpri0_txt.TabIndex = 47
        Me.c_tab1_rpri0_txt.Text = "Nome del campo per Inclinazione faccia 1"
        '
        'c_tab1_rpri0
        '
        Me.c_tab1_rpri0.Location = New System.Drawing.Point(6, 171)
        Me.c_tab1_rpri0.Name = "c_tab1_rpri0"
        Me.c_tab1_rpri0.Size = New System.Drawing.Size(327, 20)
        Me.c_tab1_rpri0.TabIndex = 48
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(309, 112)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 13)
        Me.Label20.TabIndex = 46
        Me.Label20.Text = "[m]"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rprls_txt
        '
        Me.c_tab1_rprls_txt.AutoSize = True
        Me.c_tab1_rprls_txt.Location = New System.Drawing.Point(6, 112)
        Me.c_tab1_rprls_txt.Name = "c_tab1_rprls_txt"
        Me.c_tab1_rprls_txt.Size = New System.Drawing.Size(198, 13)
        Me.c_tab1_rprls_txt.TabIndex = 44
        Me.c_tab1_rprls_txt.Text = "Nome del campo per Larghezza sommità"
        '
        'c_tab1_rprls
        '
        Me.c_tab1_rprls.Location = New System.Drawing.Point(6, 129)
        Me.c_tab1_rprls.Name = "c_tab1_rprls"
        Me.c_tab1_rprls.Size = New System.Drawing.Size(261, 20)
        Me.c_tab1_rprls.TabIndex = 45
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(309, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(21, 13)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "[m]"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'c_tab1_rpsvudat
        '
        Me.c_tab1_rpsvudat.AutoSize = True
        Me.c_tab1_rpsvudat.Location = New System.Drawing.Point(3, 6)
        Me.c_tab1_rpsvudat.Name = "c_tab1_rpsvudat"
        Me.c_tab1_rpsvudat.Size = New System.Drawing.Size(229, 17)
        Me.c_tab1_rpsvudat.TabIndex = 30
        Me.c_tab1_rpsvudat.Text = "Elimina i rilevati esistenti nel lavoro corrente"
        Me.c_tab1_rpsvudat.UseVisualStyleBackColor = True
        '
        'c_tab1_rprht_txt
        '
        Me.c_tab1_rprht_txt.AutoSize = True
        Me.c_tab1_rprht_txt.Location = New System.Drawing.Point(6, 70)
        Me.c_tab1_rprht_txt.Name = "c_tab1_rprht_txt"
        Me.c_tab1_rprht_txt.Size = New System.Drawing.Size(142, 13)
        Me.c_tab1_rprht_txt.TabIndex = 26
        Me.c_tab1_rprht_txt.Text = "Nome del campo per Altezza"
        '
        'c_tab1_rprht
        '
        Me.c_tab1_rprht.Location = New System.Drawing.Point(6, 87)
        Me.c_tab1_rprht.Name = "c_tab1_rprht"
        Me.c_tab1_rprht.Size = New System.Drawing.Size(261, 20)
        Me.c_tab1_rprht.TabIndex = 27
        '
        'c_tab1pan4_top
        '
        Me.c_tab1pan4_top.AutoScroll = True
        Me.c_tab1pan4_top.Controls.Add(Me.c_tab1_rpcamnom_txt)
        Me.c_tab1pan4_top.Controls.Add(Me.c_tab1_rpcamnom)
        Me.c_tab1pan4_top.Controls.Add(Me.c_tab1_rpimpdat)
        Me.c_tab1pan4_top.Controls.Add(Me.c_tab1_rpproz)
        Me.c_tab1pan4_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.c_tab1pan4_top.Location = New System.Drawing.Point(3, 3)
        Me.c_tab1pan4_top.Name = "c_tab1pan4_top"
        Me.c_tab1pan4_top.Size = New System.Drawing.Size(336, 96)
        Me.c_tab1pan4_top.TabIndex = 30
        '
        'c_tab1_rpcamnom_txt
        '
        Me.c_tab1_rpcamnom_txt.AutoSize = True
        Me.c_tab1_rpcamnom_txt.Location = New System.Drawing.Point(3, 7)
        Me.c_tab1_rpcamnom_txt.Name = "c_tab1_rpcamnom_txt"
        Me.c_tab1_rpcamnom_txt.Size = New System.Drawing.Size(163, 13)
        Me.c_tab1_rpcamnom_txt.TabIndex = 19
        Me.c_tab1_rpcamnom_txt.Text = "Nome del campo per Descrizione"
        '
        'c_tab1_rpcamnom
        '
        Me.c_tab1_rpcamnom.Location = New System.Drawing.Point(3, 25)
        Me.c_tab1_rpcamnom.Name = "c_tab1_rpcamnom"
        Me.c_tab1_rpcamnom.Size = New System.Drawing.Size(330, 20)
        Me.c_tab1_rpcamnom.TabIndex = 20
        '
        'c_tab1_rpimpdat
        '
        Me.c_tab1_rpimpdat.AutoSize = True
        Me.c_tab1_rpimpdat.Location = New System.Drawing.Point(3, 74)
        Me.c_tab1_rpimpdat.Name = "c_tab1_rpimpdat"
        Me.c_tab1_rpimpdat.Size = New System.Drawing.Size(138, 17)
        Me.c_tab1_rpimpdat.TabIndex = 28
        Me.c_tab1_rpimpdat.Text = "Importa ed applica i dati"
        Me.c_tab1_rpimpdat.UseVisualStyleBackColor = True
        '
        'c_tab1_rpproz
        '
        Me.c_tab1_rpproz.AutoSize = True
        Me.c_tab1_rpproz.Location = New System.Drawing.Point(3, 51)
        Me.c_tab1_rpproz.Name = "c_tab1_rpproz"
        Me.c_tab1_rpproz.Size = New System.Drawing.Size(221, 17)
        Me.c_tab1_rpproz.TabIndex = 27
        Me.c_tab1_rpproz.Text = "Proietta le quote Z sul profilo del versante"
        Me.c_tab1_rpproz.UseVisualStyleBackColor = True
        '
        'c_pan2
        '
        Me.c_pan2.Controls.Add(Me.c_bt_canc)
        Me.c_pan2.Controls.Add(Me.c_bt_ok)
        Me.c_pan2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.c_pan2.Location = New System.Drawing.Point(0, 779)
        Me.c_pan2.Name = "c_pan2"
        Me.c_pan2.Size = New System.Drawing.Size(350, 42)
        Me.c_pan2.TabIndex = 1
        '
        'c_aprifile
        '
        Me.c_aprifile.FileName = "OpenFileDialog1"
        '
        'c_tab1_a2dsvusel
        '
        Me.c_tab1_a2dsvusel.AutoSize = True
        Me.c_tab1_a2dsvusel.Location = New System.Drawing.Point(3, 51)
        Me.c_tab1_a2dsvusel.Name = "c_tab1_a2dsvusel"
        Me.c_tab1_a2dsvusel.Size = New System.Drawing.Size(245, 17)
        Me.c_tab1_a2dsvusel.TabIndex = 39
        Me.c_tab1_a2dsvusel.Text = "Elimina le selezioni esistenti nel lavoro corrente"
        Me.c_tab1_a2dsvusel.UseVisualStyleBackColor = True
        '
        'DlgImportaShp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 821)
        Me.Controls.Add(Me.c_spl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgImportaShp"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Importa Shapefile"
        Me.c_spl1.Panel1.ResumeLayout(False)
        Me.c_spl1.Panel2.ResumeLayout(False)
        CType(Me.c_spl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_spl1.ResumeLayout(False)
        Me.c_spl2.Panel1.ResumeLayout(False)
        Me.c_spl2.Panel2.ResumeLayout(False)
        CType(Me.c_spl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_spl2.ResumeLayout(False)
        CType(Me.c_cad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_pan1.ResumeLayout(False)
        Me.c_pan0.ResumeLayout(False)
        Me.c_pan0.PerformLayout()
        Me.c_tab1.ResumeLayout(False)
        Me.c_tab1_a2d.ResumeLayout(False)
        Me.c_tab1pan1.ResumeLayout(False)
        Me.c_tab1pan1.PerformLayout()
        Me.c_tab1pan1_top.ResumeLayout(False)
        Me.c_tab1pan1_top.PerformLayout()
        Me.c_tab1_zd.ResumeLayout(False)
        Me.c_tab1pan2.ResumeLayout(False)
        Me.c_tab1pan2.PerformLayout()
        Me.c_tab1pan2_top.ResumeLayout(False)
        Me.c_tab1pan2_top.PerformLayout()
        Me.c_tab1_ba.ResumeLayout(False)
        Me.c_tab1pan3.ResumeLayout(False)
        Me.c_tab1pan3.PerformLayout()
        Me.c_tab1pan3_top.ResumeLayout(False)
        Me.c_tab1pan3_top.PerformLayout()
        Me.c_tab1_rp.ResumeLayout(False)
        Me.c_tab1pan4.ResumeLayout(False)
        Me.c_tab1pan4.PerformLayout()
        CType(Me.c_tab1_rpnroims, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_tab1pan4_top.ResumeLayout(False)
        Me.c_tab1pan4_top.PerformLayout()
        Me.c_pan2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
