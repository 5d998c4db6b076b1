Partial Class FormSezioni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSezioni))
        Me.c_splcon0 = New System.Windows.Forms.SplitContainer()
        Me.c_splcon2 = New System.Windows.Forms.SplitContainer()
        Me.c_lstsez = New System.Windows.Forms.ListBox()
        Me.c_dessez = New System.Windows.Forms.TextBox()
        Me.c_bt_dup = New System.Windows.Forms.Button()
        Me.c_bt_eli = New System.Windows.Forms.Button()
        Me.c_cb_tipo = New System.Windows.Forms.ComboBox()
        Me.c_bt_agg = New System.Windows.Forms.Button()
        Me.c_splcon1 = New System.Windows.Forms.SplitContainer()
        Me.c_tab = New System.Windows.Forms.TabControl()
        Me.c_tab_rett = New System.Windows.Forms.TabPage()
        Me.c_img_rett = New MideVan.CtrPanMappaImmagine()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_rett_b = New MideVan.CtrNumero()
        Me.c_rett_a = New MideVan.CtrNumero()
        Me.c_tab_tsi = New System.Windows.Forms.TabPage()
        Me.c_img_tsi = New MideVan.CtrPanMappaImmagine()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.c_tsi_e = New MideVan.CtrNumero()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_tsi_d = New MideVan.CtrNumero()
        Me.c_tsi_c = New MideVan.CtrNumero()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c_tsi_b = New MideVan.CtrNumero()
        Me.c_tsi_a = New MideVan.CtrNumero()
        Me.c_tab_trosi = New System.Windows.Forms.TabPage()
        Me.c_img_trosi = New MideVan.CtrPanMappaImmagine()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.c_trosi_e = New MideVan.CtrNumero()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.c_trosi_d = New MideVan.CtrNumero()
        Me.c_trosi_c = New MideVan.CtrNumero()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.c_trosi_b = New MideVan.CtrNumero()
        Me.c_trosi_a = New MideVan.CtrNumero()
        Me.c_tab_tdosi = New System.Windows.Forms.TabPage()
        Me.c_img_tdosi = New MideVan.CtrPanMappaImmagine()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.c_tdosi_h = New MideVan.CtrNumero()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.c_tdosi_g = New MideVan.CtrNumero()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.c_tdosi_f = New MideVan.CtrNumero()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.c_tdosi_e = New MideVan.CtrNumero()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.c_tdosi_d = New MideVan.CtrNumero()
        Me.c_tdosi_c = New MideVan.CtrNumero()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.c_tdosi_b = New MideVan.CtrNumero()
        Me.c_tdosi_a = New MideVan.CtrNumero()
        Me.c_tab_poli = New System.Windows.Forms.TabPage()
        Me.c_bw_sug = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.c_poli_bw = New MideVan.CtrNumero()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.c_poli_ver_eli = New System.Windows.Forms.Button()
        Me.c_poli_ver_agg = New System.Windows.Forms.Button()
        Me.c_poli_con_eli = New System.Windows.Forms.Button()
        Me.c_poli_con_agg = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_poli_con = New System.Windows.Forms.ListBox()
        Me.c_poli_ver = New MideVan.CtrGriStringhe()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_cad = New MideVan.CtrMiniCad()
        Me.c_cmcad = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.c_cmcad_ott = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_cen = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_rid = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_cmcad_zoomin = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_zoomout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_cmcad_tra = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_cmcad_gri = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_grix = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmcad_griy = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmcad_grix0 = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmcad_griy0 = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmd_coda = New MideVan.AppCodaComandi(Me.components)
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.c_status = New System.Windows.Forms.StatusStrip()
        Me.c_status_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_cmdtitolo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_cmdtesto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_xy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_menu = New System.Windows.Forms.MenuStrip()
        Me.m_stru = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru_calcola = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_stru_cmdannult = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru_cmdanntut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_stru_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sez = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sez_allsup = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sez_allinf = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_sez_trasez = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_sez_orisez = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_sez_dxfin = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_tool = New System.Windows.Forms.ToolStrip()
        Me.c_tool_dxfin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_allsup = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_allinf = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_trasez = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_orisez = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_esci = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_inp = New System.Windows.Forms.ToolStrip()
        Me.c_tool_inp_lab = New System.Windows.Forms.ToolStripLabel()
        Me.c_tool_inp_txt = New System.Windows.Forms.ToolStripTextBox()
        Me.c_aprifile = New System.Windows.Forms.OpenFileDialog()
        Me.c_tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.c_splcon0.Panel1.SuspendLayout()
        Me.c_splcon0.Panel2.SuspendLayout()
        Me.c_splcon0.SuspendLayout()
        Me.c_splcon2.Panel1.SuspendLayout()
        Me.c_splcon2.Panel2.SuspendLayout()
        Me.c_splcon2.SuspendLayout()
        Me.c_splcon1.Panel1.SuspendLayout()
        Me.c_splcon1.Panel2.SuspendLayout()
        Me.c_splcon1.SuspendLayout()
        Me.c_tab.SuspendLayout()
        Me.c_tab_rett.SuspendLayout()
        Me.c_tab_tsi.SuspendLayout()
        Me.c_tab_trosi.SuspendLayout()
        Me.c_tab_tdosi.SuspendLayout()
        Me.c_tab_poli.SuspendLayout()
        CType(Me.c_cad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_cmcad.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.c_status.SuspendLayout()
        Me.c_menu.SuspendLayout()
        Me.c_tool.SuspendLayout()
        Me.c_tool_inp.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_splcon0
        '
        Me.c_splcon0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_splcon0.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.c_splcon0.Location = New System.Drawing.Point(0, 0)
        Me.c_splcon0.Name = "c_splcon0"
        '
        'c_splcon0.Panel1
        '
        Me.c_splcon0.Panel1.Controls.Add(Me.c_splcon2)
        '
        'c_splcon0.Panel2
        '
        Me.c_splcon0.Panel2.Controls.Add(Me.c_splcon1)
        Me.c_splcon0.Size = New System.Drawing.Size(888, 571)
        Me.c_splcon0.SplitterDistance = 217
        Me.c_splcon0.TabIndex = 0
        '
        'c_splcon2
        '
        Me.c_splcon2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_splcon2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.c_splcon2.Location = New System.Drawing.Point(0, 0)
        Me.c_splcon2.Name = "c_splcon2"
        Me.c_splcon2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'c_splcon2.Panel1
        '
        Me.c_splcon2.Panel1.Controls.Add(Me.c_lstsez)
        Me.c_splcon2.Panel1.Controls.Add(Me.c_dessez)
        '
        'c_splcon2.Panel2
        '
        Me.c_splcon2.Panel2.Controls.Add(Me.c_bt_dup)
        Me.c_splcon2.Panel2.Controls.Add(Me.c_bt_eli)
        Me.c_splcon2.Panel2.Controls.Add(Me.c_cb_tipo)
        Me.c_splcon2.Panel2.Controls.Add(Me.c_bt_agg)
        Me.c_splcon2.Size = New System.Drawing.Size(217, 571)
        Me.c_splcon2.SplitterDistance = 450
        Me.c_splcon2.TabIndex = 0
        '
        'c_lstsez
        '
        Me.c_lstsez.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_lstsez.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.c_lstsez.FormattingEnabled = True
        Me.c_lstsez.ItemHeight = 150
        Me.c_lstsez.Location = New System.Drawing.Point(0, 0)
        Me.c_lstsez.Name = "c_lstsez"
        Me.c_lstsez.Size = New System.Drawing.Size(217, 304)
        Me.c_lstsez.TabIndex = 0
        Me.c_tip.SetToolTip(Me.c_lstsez, "Sezione attualmente selezionata")
        '
        'c_dessez
        '
        Me.c_dessez.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.c_dessez.Location = New System.Drawing.Point(0, 430)
        Me.c_dessez.Name = "c_dessez"
        Me.c_dessez.Size = New System.Drawing.Size(217, 20)
        Me.c_dessez.TabIndex = 1
        Me.c_dessez.Text = "Descrizione della sezione attualmente selezionata"
        '
        'c_bt_dup
        '
        Me.c_bt_dup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_dup.Image = CType(resources.GetObject("c_bt_dup.Image"), System.Drawing.Image)
        Me.c_bt_dup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_dup.Location = New System.Drawing.Point(3, 59)
        Me.c_bt_dup.Name = "c_bt_dup"
        Me.c_bt_dup.Size = New System.Drawing.Size(211, 23)
        Me.c_bt_dup.TabIndex = 4
        Me.c_bt_dup.Text = "Duplica sezione"
        Me.c_tip.SetToolTip(Me.c_bt_dup, "Effettua una copia della sezione attualmente selezionata")
        Me.c_bt_dup.UseVisualStyleBackColor = True
        '
        'c_bt_eli
        '
        Me.c_bt_eli.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_eli.Image = CType(resources.GetObject("c_bt_eli.Image"), System.Drawing.Image)
        Me.c_bt_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_eli.Location = New System.Drawing.Point(3, 88)
        Me.c_bt_eli.Name = "c_bt_eli"
        Me.c_bt_eli.Size = New System.Drawing.Size(211, 23)
        Me.c_bt_eli.TabIndex = 3
        Me.c_bt_eli.Text = "Elimina sezione"
        Me.c_tip.SetToolTip(Me.c_bt_eli, "Elimina la sezione attualmente selezionata")
        Me.c_bt_eli.UseVisualStyleBackColor = True
        '
        'c_cb_tipo
        '
        Me.c_cb_tipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cb_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_cb_tipo.FormattingEnabled = True
        Me.c_cb_tipo.Location = New System.Drawing.Point(3, 3)
        Me.c_cb_tipo.Name = "c_cb_tipo"
        Me.c_cb_tipo.Size = New System.Drawing.Size(211, 21)
        Me.c_cb_tipo.TabIndex = 2
        Me.c_tip.SetToolTip(Me.c_cb_tipo, "Tipo della sezione attualmente selezionata")
        '
        'c_bt_agg
        '
        Me.c_bt_agg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_agg.Image = CType(resources.GetObject("c_bt_agg.Image"), System.Drawing.Image)
        Me.c_bt_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_agg.Location = New System.Drawing.Point(3, 30)
        Me.c_bt_agg.Name = "c_bt_agg"
        Me.c_bt_agg.Size = New System.Drawing.Size(211, 23)
        Me.c_bt_agg.TabIndex = 1
        Me.c_bt_agg.Text = "Aggiungi sezione"
        Me.c_tip.SetToolTip(Me.c_bt_agg, "Aggiunge una nuova sezione, del tipo selezionato")
        Me.c_bt_agg.UseVisualStyleBackColor = True
        '
        'c_splcon1
        '
        Me.c_splcon1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_splcon1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.c_splcon1.Location = New System.Drawing.Point(0, 0)
        Me.c_splcon1.Name = "c_splcon1"
        Me.c_splcon1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'c_splcon1.Panel1
        '
        Me.c_splcon1.Panel1.Controls.Add(Me.c_tab)
        '
        'c_splcon1.Panel2
        '
        Me.c_splcon1.Panel2.Controls.Add(Me.Label4)
        Me.c_splcon1.Panel2.Controls.Add(Me.Label3)
        Me.c_splcon1.Panel2.Controls.Add(Me.c_cad)
        Me.c_splcon1.Size = New System.Drawing.Size(667, 571)
        Me.c_splcon1.SplitterDistance = 237
        Me.c_splcon1.TabIndex = 1
        '
        'c_tab
        '
        Me.c_tab.Controls.Add(Me.c_tab_rett)
        Me.c_tab.Controls.Add(Me.c_tab_tsi)
        Me.c_tab.Controls.Add(Me.c_tab_trosi)
        Me.c_tab.Controls.Add(Me.c_tab_tdosi)
        Me.c_tab.Controls.Add(Me.c_tab_poli)
        Me.c_tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tab.Location = New System.Drawing.Point(0, 0)
        Me.c_tab.Name = "c_tab"
        Me.c_tab.SelectedIndex = 0
        Me.c_tab.Size = New System.Drawing.Size(667, 237)
        Me.c_tab.TabIndex = 0
        '
        'c_tab_rett
        '
        Me.c_tab_rett.BackgroundImage = CType(resources.GetObject("c_tab_rett.BackgroundImage"), System.Drawing.Image)
        Me.c_tab_rett.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.c_tab_rett.Controls.Add(Me.c_img_rett)
        Me.c_tab_rett.Controls.Add(Me.Label2)
        Me.c_tab_rett.Controls.Add(Me.Label1)
        Me.c_tab_rett.Controls.Add(Me.c_rett_b)
        Me.c_tab_rett.Controls.Add(Me.c_rett_a)
        Me.c_tab_rett.Location = New System.Drawing.Point(4, 22)
        Me.c_tab_rett.Name = "c_tab_rett"
        Me.c_tab_rett.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tab_rett.Size = New System.Drawing.Size(659, 211)
        Me.c_tab_rett.TabIndex = 0
        Me.c_tab_rett.Text = "Rettangolare"
        Me.c_tab_rett.UseVisualStyleBackColor = True
        '
        'c_img_rett
        '
        Me.c_img_rett.BackgroundImage = CType(resources.GetObject("c_img_rett.BackgroundImage"), System.Drawing.Image)
        Me.c_img_rett.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.c_img_rett.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.c_img_rett.Location = New System.Drawing.Point(3, 15)
        Me.c_img_rett.Name = "c_img_rett"
        Me.c_img_rett.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(112, 108), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "A", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_rett.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(216, 178), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "B", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_rett.Size = New System.Drawing.Size(330, 180)
        Me.c_img_rett.TabIndex = 5
        Me.c_tip.SetToolTip(Me.c_img_rett, "Rappresentazione della sezione. Click col mouse sulle quote cerchiate per modific" & _
                "are il valore.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(339, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "B ="
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(339, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "A ="
        '
        'c_rett_b
        '
        Me.c_rett_b.Location = New System.Drawing.Point(368, 108)
        Me.c_rett_b.Name = "c_rett_b"
        Me.c_rett_b.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_rett_b.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_rett_b.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_rett_b.Size = New System.Drawing.Size(136, 20)
        Me.c_rett_b.TabIndex = 2
        '
        'c_rett_a
        '
        Me.c_rett_a.Location = New System.Drawing.Point(368, 82)
        Me.c_rett_a.Name = "c_rett_a"
        Me.c_rett_a.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_rett_a.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_rett_a.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_rett_a.Size = New System.Drawing.Size(136, 20)
        Me.c_rett_a.TabIndex = 1
        '
        'c_tab_tsi
        '
        Me.c_tab_tsi.BackgroundImage = CType(resources.GetObject("c_tab_tsi.BackgroundImage"), System.Drawing.Image)
        Me.c_tab_tsi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.c_tab_tsi.Controls.Add(Me.c_img_tsi)
        Me.c_tab_tsi.Controls.Add(Me.Label11)
        Me.c_tab_tsi.Controls.Add(Me.c_tsi_e)
        Me.c_tab_tsi.Controls.Add(Me.Label7)
        Me.c_tab_tsi.Controls.Add(Me.Label8)
        Me.c_tab_tsi.Controls.Add(Me.c_tsi_d)
        Me.c_tab_tsi.Controls.Add(Me.c_tsi_c)
        Me.c_tab_tsi.Controls.Add(Me.Label9)
        Me.c_tab_tsi.Controls.Add(Me.Label10)
        Me.c_tab_tsi.Controls.Add(Me.c_tsi_b)
        Me.c_tab_tsi.Controls.Add(Me.c_tsi_a)
        Me.c_tab_tsi.Location = New System.Drawing.Point(4, 22)
        Me.c_tab_tsi.Name = "c_tab_tsi"
        Me.c_tab_tsi.Size = New System.Drawing.Size(659, 211)
        Me.c_tab_tsi.TabIndex = 2
        Me.c_tab_tsi.Text = "T Simmetrica"
        Me.c_tab_tsi.UseVisualStyleBackColor = True
        '
        'c_img_tsi
        '
        Me.c_img_tsi.BackgroundImage = CType(resources.GetObject("c_img_tsi.BackgroundImage"), System.Drawing.Image)
        Me.c_img_tsi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.c_img_tsi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.c_img_tsi.Location = New System.Drawing.Point(3, 15)
        Me.c_img_tsi.Name = "c_img_tsi"
        Me.c_img_tsi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(95, 90), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "A", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tsi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(204, 55), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "B", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tsi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(310, 119), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "C", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tsi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(207, 188), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "D", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tsi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(91, 143), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "E", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tsi.Size = New System.Drawing.Size(330, 180)
        Me.c_img_tsi.TabIndex = 23
        Me.c_tip.SetToolTip(Me.c_img_tsi, "Rappresentazione della sezione. Click col mouse sulle quote cerchiate per modific" & _
                "are il valore.")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(339, 154)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "E ="
        '
        'c_tsi_e
        '
        Me.c_tsi_e.Location = New System.Drawing.Point(368, 147)
        Me.c_tsi_e.Name = "c_tsi_e"
        Me.c_tsi_e.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tsi_e.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tsi_e.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tsi_e.Size = New System.Drawing.Size(136, 20)
        Me.c_tsi_e.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(339, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "D ="
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(339, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "C ="
        '
        'c_tsi_d
        '
        Me.c_tsi_d.Location = New System.Drawing.Point(368, 121)
        Me.c_tsi_d.Name = "c_tsi_d"
        Me.c_tsi_d.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tsi_d.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tsi_d.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tsi_d.Size = New System.Drawing.Size(136, 20)
        Me.c_tsi_d.TabIndex = 18
        '
        'c_tsi_c
        '
        Me.c_tsi_c.Location = New System.Drawing.Point(368, 95)
        Me.c_tsi_c.Name = "c_tsi_c"
        Me.c_tsi_c.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tsi_c.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tsi_c.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tsi_c.Size = New System.Drawing.Size(136, 20)
        Me.c_tsi_c.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(339, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "B ="
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(339, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "A ="
        '
        'c_tsi_b
        '
        Me.c_tsi_b.Location = New System.Drawing.Point(368, 69)
        Me.c_tsi_b.Name = "c_tsi_b"
        Me.c_tsi_b.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tsi_b.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tsi_b.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tsi_b.Size = New System.Drawing.Size(136, 20)
        Me.c_tsi_b.TabIndex = 14
        '
        'c_tsi_a
        '
        Me.c_tsi_a.Location = New System.Drawing.Point(368, 43)
        Me.c_tsi_a.Name = "c_tsi_a"
        Me.c_tsi_a.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tsi_a.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tsi_a.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tsi_a.Size = New System.Drawing.Size(136, 20)
        Me.c_tsi_a.TabIndex = 13
        '
        'c_tab_trosi
        '
        Me.c_tab_trosi.BackgroundImage = CType(resources.GetObject("c_tab_trosi.BackgroundImage"), System.Drawing.Image)
        Me.c_tab_trosi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.c_tab_trosi.Controls.Add(Me.c_img_trosi)
        Me.c_tab_trosi.Controls.Add(Me.Label16)
        Me.c_tab_trosi.Controls.Add(Me.c_trosi_e)
        Me.c_tab_trosi.Controls.Add(Me.Label17)
        Me.c_tab_trosi.Controls.Add(Me.Label18)
        Me.c_tab_trosi.Controls.Add(Me.c_trosi_d)
        Me.c_tab_trosi.Controls.Add(Me.c_trosi_c)
        Me.c_tab_trosi.Controls.Add(Me.Label19)
        Me.c_tab_trosi.Controls.Add(Me.Label20)
        Me.c_tab_trosi.Controls.Add(Me.c_trosi_b)
        Me.c_tab_trosi.Controls.Add(Me.c_trosi_a)
        Me.c_tab_trosi.Location = New System.Drawing.Point(4, 22)
        Me.c_tab_trosi.Name = "c_tab_trosi"
        Me.c_tab_trosi.Size = New System.Drawing.Size(659, 211)
        Me.c_tab_trosi.TabIndex = 4
        Me.c_tab_trosi.Text = "T Rovescia Simmetrica"
        Me.c_tab_trosi.UseVisualStyleBackColor = True
        '
        'c_img_trosi
        '
        Me.c_img_trosi.BackgroundImage = CType(resources.GetObject("c_img_trosi.BackgroundImage"), System.Drawing.Image)
        Me.c_img_trosi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.c_img_trosi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.c_img_trosi.Location = New System.Drawing.Point(3, 15)
        Me.c_img_trosi.Name = "c_img_trosi"
        Me.c_img_trosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(98, 143), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "A", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_trosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(205, 176), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "B", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_trosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(310, 113), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "C", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_trosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(205, 50), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "D", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_trosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(88, 113), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "E", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_trosi.Size = New System.Drawing.Size(330, 180)
        Me.c_img_trosi.TabIndex = 33
        Me.c_tip.SetToolTip(Me.c_img_trosi, "Rappresentazione della sezione. Click col mouse sulle quote cerchiate per modific" & _
                "are il valore.")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(339, 154)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 13)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "E ="
        '
        'c_trosi_e
        '
        Me.c_trosi_e.Location = New System.Drawing.Point(368, 147)
        Me.c_trosi_e.Name = "c_trosi_e"
        Me.c_trosi_e.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_trosi_e.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_trosi_e.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_trosi_e.Size = New System.Drawing.Size(136, 20)
        Me.c_trosi_e.TabIndex = 31
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(339, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "D ="
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(339, 102)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "C ="
        '
        'c_trosi_d
        '
        Me.c_trosi_d.Location = New System.Drawing.Point(368, 121)
        Me.c_trosi_d.Name = "c_trosi_d"
        Me.c_trosi_d.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_trosi_d.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_trosi_d.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_trosi_d.Size = New System.Drawing.Size(136, 20)
        Me.c_trosi_d.TabIndex = 28
        '
        'c_trosi_c
        '
        Me.c_trosi_c.Location = New System.Drawing.Point(368, 95)
        Me.c_trosi_c.Name = "c_trosi_c"
        Me.c_trosi_c.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_trosi_c.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_trosi_c.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_trosi_c.Size = New System.Drawing.Size(136, 20)
        Me.c_trosi_c.TabIndex = 27
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(339, 76)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 13)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "B ="
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(339, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 13)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "A ="
        '
        'c_trosi_b
        '
        Me.c_trosi_b.Location = New System.Drawing.Point(368, 69)
        Me.c_trosi_b.Name = "c_trosi_b"
        Me.c_trosi_b.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_trosi_b.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_trosi_b.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_trosi_b.Size = New System.Drawing.Size(136, 20)
        Me.c_trosi_b.TabIndex = 24
        '
        'c_trosi_a
        '
        Me.c_trosi_a.Location = New System.Drawing.Point(368, 43)
        Me.c_trosi_a.Name = "c_trosi_a"
        Me.c_trosi_a.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_trosi_a.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_trosi_a.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_trosi_a.Size = New System.Drawing.Size(136, 20)
        Me.c_trosi_a.TabIndex = 23
        '
        'c_tab_tdosi
        '
        Me.c_tab_tdosi.BackgroundImage = CType(resources.GetObject("c_tab_tdosi.BackgroundImage"), System.Drawing.Image)
        Me.c_tab_tdosi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.c_tab_tdosi.Controls.Add(Me.c_img_tdosi)
        Me.c_tab_tdosi.Controls.Add(Me.Label23)
        Me.c_tab_tdosi.Controls.Add(Me.c_tdosi_h)
        Me.c_tab_tdosi.Controls.Add(Me.Label25)
        Me.c_tab_tdosi.Controls.Add(Me.c_tdosi_g)
        Me.c_tab_tdosi.Controls.Add(Me.Label35)
        Me.c_tab_tdosi.Controls.Add(Me.c_tdosi_f)
        Me.c_tab_tdosi.Controls.Add(Me.Label36)
        Me.c_tab_tdosi.Controls.Add(Me.c_tdosi_e)
        Me.c_tab_tdosi.Controls.Add(Me.Label37)
        Me.c_tab_tdosi.Controls.Add(Me.Label38)
        Me.c_tab_tdosi.Controls.Add(Me.c_tdosi_d)
        Me.c_tab_tdosi.Controls.Add(Me.c_tdosi_c)
        Me.c_tab_tdosi.Controls.Add(Me.Label39)
        Me.c_tab_tdosi.Controls.Add(Me.Label40)
        Me.c_tab_tdosi.Controls.Add(Me.c_tdosi_b)
        Me.c_tab_tdosi.Controls.Add(Me.c_tdosi_a)
        Me.c_tab_tdosi.Location = New System.Drawing.Point(4, 22)
        Me.c_tab_tdosi.Name = "c_tab_tdosi"
        Me.c_tab_tdosi.Size = New System.Drawing.Size(659, 211)
        Me.c_tab_tdosi.TabIndex = 12
        Me.c_tab_tdosi.Text = "T Doppia Simmetrica"
        Me.c_tab_tdosi.UseVisualStyleBackColor = True
        '
        'c_img_tdosi
        '
        Me.c_img_tdosi.BackgroundImage = CType(resources.GetObject("c_img_tdosi.BackgroundImage"), System.Drawing.Image)
        Me.c_img_tdosi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.c_img_tdosi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.c_img_tdosi.Location = New System.Drawing.Point(3, 15)
        Me.c_img_tdosi.Name = "c_img_tdosi"
        Me.c_img_tdosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(34, 126), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "A", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tdosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(70, 91), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "B", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tdosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(65, 139), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "H", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tdosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(129, 60), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "C", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tdosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(175, 60), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "D", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tdosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(235, 34), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "E", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tdosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(160, 199), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "G", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tdosi.PanAreeCircolari.Add(New MideVan.CtrPanMappaImmagine.ACerchio(New System.Drawing.Point(175, 199), 11, System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), 1, "F", MideVan.CtrPanMappaImmagine.StatoArea.Normali))
        Me.c_img_tdosi.Size = New System.Drawing.Size(330, 180)
        Me.c_img_tdosi.TabIndex = 61
        Me.c_tip.SetToolTip(Me.c_img_tdosi, "Rappresentazione della sezione. Click col mouse sulle quote cerchiate per modific" & _
                "are il valore.")
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(339, 193)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 13)
        Me.Label23.TabIndex = 60
        Me.Label23.Text = "H ="
        '
        'c_tdosi_h
        '
        Me.c_tdosi_h.Location = New System.Drawing.Point(368, 186)
        Me.c_tdosi_h.Name = "c_tdosi_h"
        Me.c_tdosi_h.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tdosi_h.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tdosi_h.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tdosi_h.Size = New System.Drawing.Size(136, 20)
        Me.c_tdosi_h.TabIndex = 59
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(339, 167)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 13)
        Me.Label25.TabIndex = 58
        Me.Label25.Text = "G ="
        '
        'c_tdosi_g
        '
        Me.c_tdosi_g.Location = New System.Drawing.Point(368, 160)
        Me.c_tdosi_g.Name = "c_tdosi_g"
        Me.c_tdosi_g.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tdosi_g.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tdosi_g.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tdosi_g.Size = New System.Drawing.Size(136, 20)
        Me.c_tdosi_g.TabIndex = 57
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(339, 141)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(22, 13)
        Me.Label35.TabIndex = 56
        Me.Label35.Text = "F ="
        '
        'c_tdosi_f
        '
        Me.c_tdosi_f.Location = New System.Drawing.Point(368, 134)
        Me.c_tdosi_f.Name = "c_tdosi_f"
        Me.c_tdosi_f.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tdosi_f.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tdosi_f.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tdosi_f.Size = New System.Drawing.Size(136, 20)
        Me.c_tdosi_f.TabIndex = 55
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(339, 115)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(23, 13)
        Me.Label36.TabIndex = 54
        Me.Label36.Text = "E ="
        '
        'c_tdosi_e
        '
        Me.c_tdosi_e.Location = New System.Drawing.Point(368, 108)
        Me.c_tdosi_e.Name = "c_tdosi_e"
        Me.c_tdosi_e.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tdosi_e.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tdosi_e.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tdosi_e.Size = New System.Drawing.Size(136, 20)
        Me.c_tdosi_e.TabIndex = 53
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(339, 89)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(24, 13)
        Me.Label37.TabIndex = 52
        Me.Label37.Text = "D ="
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(339, 63)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(23, 13)
        Me.Label38.TabIndex = 51
        Me.Label38.Text = "C ="
        '
        'c_tdosi_d
        '
        Me.c_tdosi_d.Location = New System.Drawing.Point(368, 82)
        Me.c_tdosi_d.Name = "c_tdosi_d"
        Me.c_tdosi_d.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tdosi_d.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tdosi_d.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tdosi_d.Size = New System.Drawing.Size(136, 20)
        Me.c_tdosi_d.TabIndex = 50
        '
        'c_tdosi_c
        '
        Me.c_tdosi_c.Location = New System.Drawing.Point(368, 56)
        Me.c_tdosi_c.Name = "c_tdosi_c"
        Me.c_tdosi_c.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tdosi_c.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tdosi_c.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tdosi_c.Size = New System.Drawing.Size(136, 20)
        Me.c_tdosi_c.TabIndex = 49
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(339, 37)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(23, 13)
        Me.Label39.TabIndex = 48
        Me.Label39.Text = "B ="
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(339, 11)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(23, 13)
        Me.Label40.TabIndex = 47
        Me.Label40.Text = "A ="
        '
        'c_tdosi_b
        '
        Me.c_tdosi_b.Location = New System.Drawing.Point(368, 30)
        Me.c_tdosi_b.Name = "c_tdosi_b"
        Me.c_tdosi_b.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tdosi_b.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tdosi_b.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tdosi_b.Size = New System.Drawing.Size(136, 20)
        Me.c_tdosi_b.TabIndex = 46
        '
        'c_tdosi_a
        '
        Me.c_tdosi_a.Location = New System.Drawing.Point(368, 4)
        Me.c_tdosi_a.Name = "c_tdosi_a"
        Me.c_tdosi_a.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_tdosi_a.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_tdosi_a.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_tdosi_a.Size = New System.Drawing.Size(136, 20)
        Me.c_tdosi_a.TabIndex = 45
        '
        'c_tab_poli
        '
        Me.c_tab_poli.BackgroundImage = CType(resources.GetObject("c_tab_poli.BackgroundImage"), System.Drawing.Image)
        Me.c_tab_poli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.c_tab_poli.Controls.Add(Me.c_bw_sug)
        Me.c_tab_poli.Controls.Add(Me.Label24)
        Me.c_tab_poli.Controls.Add(Me.c_poli_bw)
        Me.c_tab_poli.Controls.Add(Me.Label12)
        Me.c_tab_poli.Controls.Add(Me.c_poli_ver_eli)
        Me.c_tab_poli.Controls.Add(Me.c_poli_ver_agg)
        Me.c_tab_poli.Controls.Add(Me.c_poli_con_eli)
        Me.c_tab_poli.Controls.Add(Me.c_poli_con_agg)
        Me.c_tab_poli.Controls.Add(Me.Label6)
        Me.c_tab_poli.Controls.Add(Me.Label5)
        Me.c_tab_poli.Controls.Add(Me.c_poli_con)
        Me.c_tab_poli.Controls.Add(Me.c_poli_ver)
        Me.c_tab_poli.Location = New System.Drawing.Point(4, 22)
        Me.c_tab_poli.Name = "c_tab_poli"
        Me.c_tab_poli.Size = New System.Drawing.Size(659, 211)
        Me.c_tab_poli.TabIndex = 10
        Me.c_tab_poli.Text = "Poligonale"
        Me.c_tab_poli.UseVisualStyleBackColor = True
        '
        'c_bw_sug
        '
        Me.c_bw_sug.Image = CType(resources.GetObject("c_bw_sug.Image"), System.Drawing.Image)
        Me.c_bw_sug.Location = New System.Drawing.Point(496, 21)
        Me.c_bw_sug.Name = "c_bw_sug"
        Me.c_bw_sug.Size = New System.Drawing.Size(23, 23)
        Me.c_bw_sug.TabIndex = 26
        Me.c_tip.SetToolTip(Me.c_bw_sug, "Calcola automaticamente la larghezza della membratura resistente a taglio (N.B.:" & _
                " questo valore va controllato dall'utente)")
        Me.c_bw_sug.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(334, 26)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 13)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "bw ="
        Me.c_tip.SetToolTip(Me.Label24, "Larghezza della membratura resistente a taglio")
        '
        'c_poli_bw
        '
        Me.c_poli_bw.Location = New System.Drawing.Point(380, 23)
        Me.c_poli_bw.Name = "c_poli_bw"
        Me.c_poli_bw.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NoDim, 1.0R)
        Me.c_poli_bw.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondamentoNumerico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisNotazione.Normale)
        Me.c_poli_bw.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloTesto
        Me.c_poli_bw.NumToolTip = "Larghezza della membratura resistente a taglio"
        Me.c_poli_bw.Size = New System.Drawing.Size(110, 20)
        Me.c_poli_bw.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(334, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Dati verifica a taglio:"
        Me.c_tip.SetToolTip(Me.Label12, "Dati specifici per la verifica al taglio")
        '
        'c_poli_ver_eli
        '
        Me.c_poli_ver_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_poli_ver_eli.Location = New System.Drawing.Point(249, 185)
        Me.c_poli_ver_eli.Name = "c_poli_ver_eli"
        Me.c_poli_ver_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_poli_ver_eli.TabIndex = 7
        Me.c_poli_ver_eli.Text = "Elimina"
        Me.c_tip.SetToolTip(Me.c_poli_ver_eli, "Elimina il vertice selezionato")
        Me.c_poli_ver_eli.UseVisualStyleBackColor = True
        '
        'c_poli_ver_agg
        '
        Me.c_poli_ver_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_poli_ver_agg.Location = New System.Drawing.Point(168, 185)
        Me.c_poli_ver_agg.Name = "c_poli_ver_agg"
        Me.c_poli_ver_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_poli_ver_agg.TabIndex = 6
        Me.c_poli_ver_agg.Text = "Aggiungi"
        Me.c_tip.SetToolTip(Me.c_poli_ver_agg, "Aggiunge un nuovo vertice al contorno selezionato")
        Me.c_poli_ver_agg.UseVisualStyleBackColor = True
        '
        'c_poli_con_eli
        '
        Me.c_poli_con_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_poli_con_eli.Location = New System.Drawing.Point(87, 185)
        Me.c_poli_con_eli.Name = "c_poli_con_eli"
        Me.c_poli_con_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_poli_con_eli.TabIndex = 5
        Me.c_poli_con_eli.Text = "Elimina"
        Me.c_tip.SetToolTip(Me.c_poli_con_eli, "Elimina il contorno selezionato")
        Me.c_poli_con_eli.UseVisualStyleBackColor = True
        '
        'c_poli_con_agg
        '
        Me.c_poli_con_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_poli_con_agg.Location = New System.Drawing.Point(6, 185)
        Me.c_poli_con_agg.Name = "c_poli_con_agg"
        Me.c_poli_con_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_poli_con_agg.TabIndex = 4
        Me.c_poli_con_agg.Text = "Aggiungi"
        Me.c_tip.SetToolTip(Me.c_poli_con_agg, "Aggiunge un nuovo contorno alla sezione")
        Me.c_poli_con_agg.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(165, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Coordinate dei vertici:"
        Me.c_tip.SetToolTip(Me.Label6, "Coordinate dei vertici del contorno attualmente selezionato")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Contorni definiti:"
        Me.c_tip.SetToolTip(Me.Label5, "Elenco dei contorni che compongono la sezione")
        '
        'c_poli_con
        '
        Me.c_poli_con.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_poli_con.FormattingEnabled = True
        Me.c_poli_con.Location = New System.Drawing.Point(6, 20)
        Me.c_poli_con.Name = "c_poli_con"
        Me.c_poli_con.Size = New System.Drawing.Size(156, 160)
        Me.c_poli_con.TabIndex = 1
        Me.c_tip.SetToolTip(Me.c_poli_con, "Elenco dei contorni che compongono la sezione")
        '
        'c_poli_ver
        '
        Me.c_poli_ver.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_poli_ver.AutoScroll = True
        Me.c_poli_ver.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_poli_ver.BackColor = System.Drawing.SystemColors.Window
        Me.c_poli_ver.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_poli_ver.GriAttivaCSV = True
        Me.c_poli_ver.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.SoloTesto
        Me.c_poli_ver.GriSelezioneMultipla = True
        Me.c_poli_ver.Location = New System.Drawing.Point(168, 20)
        Me.c_poli_ver.Name = "c_poli_ver"
        Me.c_poli_ver.Size = New System.Drawing.Size(156, 159)
        Me.c_poli_ver.TabIndex = 0
        Me.c_tip.SetToolTip(Me.c_poli_ver, "Coordinate dei vertici del contorno attualmente selezionato")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 14)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Valle"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 301)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Monte"
        '
        'c_cad
        '
        Me.c_cad.BackColor = System.Drawing.SystemColors.Window
        Me.c_cad.CadDisegnaLimiti = True
        Me.c_cad.CadMarginiColoreSfondo = System.Drawing.SystemColors.ControlLight
        Me.c_cad.CadMarginiDisegnoPixel = 8
        Me.c_cad.CadMarginiPixel = 12
        Me.c_cad.CadMarginiTestoPixel = 10
        Me.c_cad.CadModoMargini = MideVan.CtrMiniCad.ModoMargini.Nessuno
        Me.c_cad.CadNodiAttivi = True
        Me.c_cad.CadSoloLimitiTZ = False
        Me.c_cad.CadTrappolaAttiva = True
        Me.c_cad.ContextMenuStrip = Me.c_cmcad
        Me.c_cad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_cad.Location = New System.Drawing.Point(0, 0)
        Me.c_cad.Name = "c_cad"
        Me.c_cad.Size = New System.Drawing.Size(667, 330)
        Me.c_cad.TabIndex = 0
        '
        'c_cmcad
        '
        Me.c_cmcad.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_cmcad_ott, Me.c_cmcad_cen, Me.c_cmcad_rid, Me.ToolStripSeparator2, Me.c_cmcad_zoomin, Me.c_cmcad_zoomout, Me.ToolStripSeparator1, Me.c_cmcad_tra, Me.ToolStripSeparator3, Me.c_cmcad_gri, Me.c_cmcad_grix, Me.c_cmcad_griy, Me.c_cmcad_grix0, Me.c_cmcad_griy0})
        Me.c_cmcad.Name = "m_cm"
        Me.c_cmcad.Size = New System.Drawing.Size(173, 268)
        '
        'c_cmcad_ott
        '
        Me.c_cmcad_ott.Image = CType(resources.GetObject("c_cmcad_ott.Image"), System.Drawing.Image)
        Me.c_cmcad_ott.Name = "c_cmcad_ott"
        Me.c_cmcad_ott.Size = New System.Drawing.Size(172, 22)
        Me.c_cmcad_ott.Text = "Ottimizza"
        '
        'c_cmcad_cen
        '
        Me.c_cmcad_cen.Name = "c_cmcad_cen"
        Me.c_cmcad_cen.Size = New System.Drawing.Size(172, 22)
        Me.c_cmcad_cen.Text = "Centra"
        '
        'c_cmcad_rid
        '
        Me.c_cmcad_rid.Image = CType(resources.GetObject("c_cmcad_rid.Image"), System.Drawing.Image)
        Me.c_cmcad_rid.Name = "c_cmcad_rid"
        Me.c_cmcad_rid.Size = New System.Drawing.Size(172, 22)
        Me.c_cmcad_rid.Text = "Ridisegna"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        'c_cmcad_zoomin
        '
        Me.c_cmcad_zoomin.Image = CType(resources.GetObject("c_cmcad_zoomin.Image"), System.Drawing.Image)
        Me.c_cmcad_zoomin.Name = "c_cmcad_zoomin"
        Me.c_cmcad_zoomin.Size = New System.Drawing.Size(172, 22)
        Me.c_cmcad_zoomin.Text = "Zoom Finestra (+)"
        '
        'c_cmcad_zoomout
        '
        Me.c_cmcad_zoomout.Image = CType(resources.GetObject("c_cmcad_zoomout.Image"), System.Drawing.Image)
        Me.c_cmcad_zoomout.Name = "c_cmcad_zoomout"
        Me.c_cmcad_zoomout.Size = New System.Drawing.Size(172, 22)
        Me.c_cmcad_zoomout.Text = "Zoom Finestra (-)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'c_cmcad_tra
        '
        Me.c_cmcad_tra.Image = CType(resources.GetObject("c_cmcad_tra.Image"), System.Drawing.Image)
        Me.c_cmcad_tra.Name = "c_cmcad_tra"
        Me.c_cmcad_tra.Size = New System.Drawing.Size(172, 22)
        Me.c_cmcad_tra.Text = "Trasla"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(169, 6)
        '
        'c_cmcad_gri
        '
        Me.c_cmcad_gri.Checked = True
        Me.c_cmcad_gri.CheckOnClick = True
        Me.c_cmcad_gri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_cmcad_gri.Image = CType(resources.GetObject("c_cmcad_gri.Image"), System.Drawing.Image)
        Me.c_cmcad_gri.Name = "c_cmcad_gri"
        Me.c_cmcad_gri.Size = New System.Drawing.Size(172, 22)
        Me.c_cmcad_gri.Text = "Attiva griglia"
        '
        'c_cmcad_grix
        '
        Me.c_cmcad_grix.Name = "c_cmcad_grix"
        Me.c_cmcad_grix.Size = New System.Drawing.Size(100, 21)
        Me.c_cmcad_grix.ToolTipText = "Passo della griglia, asse x"
        '
        'c_cmcad_griy
        '
        Me.c_cmcad_griy.Name = "c_cmcad_griy"
        Me.c_cmcad_griy.Size = New System.Drawing.Size(100, 21)
        Me.c_cmcad_griy.ToolTipText = "Passo della griglia, asse y"
        '
        'c_cmcad_grix0
        '
        Me.c_cmcad_grix0.Name = "c_cmcad_grix0"
        Me.c_cmcad_grix0.Size = New System.Drawing.Size(100, 21)
        Me.c_cmcad_grix0.ToolTipText = "Origine della griglia, asse x"
        '
        'c_cmcad_griy0
        '
        Me.c_cmcad_griy0.Name = "c_cmcad_griy0"
        Me.c_cmcad_griy0.Size = New System.Drawing.Size(100, 21)
        Me.c_cmcad_griy0.ToolTipText = "Origine della griglia, asse y"
        '
        'c_cmd_coda
        '
        Me.c_cmd_coda.NumeroMax = 2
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
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.c_splcon0)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(888, 571)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(888, 667)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.c_menu)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.c_tool)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.c_tool_inp)
        '
        'c_status
        '
        Me.c_status.Dock = System.Windows.Forms.DockStyle.None
        Me.c_status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_status_txt, Me.c_status_cmdtitolo, Me.c_status_cmdtesto, Me.c_status_xy})
        Me.c_status.Location = New System.Drawing.Point(0, 0)
        Me.c_status.Name = "c_status"
        Me.c_status.Size = New System.Drawing.Size(888, 22)
        Me.c_status.TabIndex = 3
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
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stru, Me.m_sez})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(888, 24)
        Me.c_menu.TabIndex = 4
        Me.c_menu.Text = "MenuStrip1"
        '
        'm_stru
        '
        Me.m_stru.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stru_calcola, Me.ToolStripSeparator7, Me.m_stru_cmdannult, Me.m_stru_cmdanntut, Me.ToolStripSeparator8, Me.m_stru_esci})
        Me.m_stru.Name = "m_stru"
        Me.m_stru.Size = New System.Drawing.Size(65, 20)
        Me.m_stru.Text = "Strumenti"
        '
        'm_stru_calcola
        '
        Me.m_stru_calcola.Image = CType(resources.GetObject("m_stru_calcola.Image"), System.Drawing.Image)
        Me.m_stru_calcola.Name = "m_stru_calcola"
        Me.m_stru_calcola.Size = New System.Drawing.Size(166, 22)
        Me.m_stru_calcola.Text = "Calcola"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(163, 6)
        '
        'm_stru_cmdannult
        '
        Me.m_stru_cmdannult.Image = CType(resources.GetObject("m_stru_cmdannult.Image"), System.Drawing.Image)
        Me.m_stru_cmdannult.Name = "m_stru_cmdannult"
        Me.m_stru_cmdannult.Size = New System.Drawing.Size(166, 22)
        Me.m_stru_cmdannult.Text = "Interrompi ultimo"
        '
        'm_stru_cmdanntut
        '
        Me.m_stru_cmdanntut.Image = CType(resources.GetObject("m_stru_cmdanntut.Image"), System.Drawing.Image)
        Me.m_stru_cmdanntut.Name = "m_stru_cmdanntut"
        Me.m_stru_cmdanntut.Size = New System.Drawing.Size(166, 22)
        Me.m_stru_cmdanntut.Text = "Interrompi tutti"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(163, 6)
        '
        'm_stru_esci
        '
        Me.m_stru_esci.Image = CType(resources.GetObject("m_stru_esci.Image"), System.Drawing.Image)
        Me.m_stru_esci.Name = "m_stru_esci"
        Me.m_stru_esci.Size = New System.Drawing.Size(166, 22)
        Me.m_stru_esci.Text = "Esci"
        '
        'm_sez
        '
        Me.m_sez.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_sez_allsup, Me.m_sez_allinf, Me.ToolStripSeparator9, Me.m_sez_trasez, Me.m_sez_orisez, Me.ToolStripSeparator10, Me.m_sez_dxfin})
        Me.m_sez.Name = "m_sez"
        Me.m_sez.Size = New System.Drawing.Size(56, 20)
        Me.m_sez.Text = "Sezione"
        '
        'm_sez_allsup
        '
        Me.m_sez_allsup.Image = CType(resources.GetObject("m_sez_allsup.Image"), System.Drawing.Image)
        Me.m_sez_allsup.Name = "m_sez_allsup"
        Me.m_sez_allsup.Size = New System.Drawing.Size(196, 22)
        Me.m_sez_allsup.Text = "Allinea estradosso sup."
        '
        'm_sez_allinf
        '
        Me.m_sez_allinf.Image = CType(resources.GetObject("m_sez_allinf.Image"), System.Drawing.Image)
        Me.m_sez_allinf.Name = "m_sez_allinf"
        Me.m_sez_allinf.Size = New System.Drawing.Size(196, 22)
        Me.m_sez_allinf.Text = "Allinea estradosso inf."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(193, 6)
        '
        'm_sez_trasez
        '
        Me.m_sez_trasez.Image = CType(resources.GetObject("m_sez_trasez.Image"), System.Drawing.Image)
        Me.m_sez_trasez.Name = "m_sez_trasez"
        Me.m_sez_trasez.Size = New System.Drawing.Size(196, 22)
        Me.m_sez_trasez.Text = "Trasla"
        '
        'm_sez_orisez
        '
        Me.m_sez_orisez.Image = CType(resources.GetObject("m_sez_orisez.Image"), System.Drawing.Image)
        Me.m_sez_orisez.Name = "m_sez_orisez"
        Me.m_sez_orisez.Size = New System.Drawing.Size(196, 22)
        Me.m_sez_orisez.Text = "Imposta origine"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(193, 6)
        '
        'm_sez_dxfin
        '
        Me.m_sez_dxfin.Image = CType(resources.GetObject("m_sez_dxfin.Image"), System.Drawing.Image)
        Me.m_sez_dxfin.Name = "m_sez_dxfin"
        Me.m_sez_dxfin.Size = New System.Drawing.Size(196, 22)
        Me.m_sez_dxfin.Text = "Importa"
        Me.m_sez_dxfin.Visible = False
        '
        'c_tool
        '
        Me.c_tool.Dock = System.Windows.Forms.DockStyle.None
        Me.c_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_tool_dxfin, Me.ToolStripSeparator5, Me.c_tool_allsup, Me.c_tool_allinf, Me.c_tool_trasez, Me.c_tool_orisez, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator11, Me.c_tool_esci})
        Me.c_tool.Location = New System.Drawing.Point(3, 24)
        Me.c_tool.Name = "c_tool"
        Me.c_tool.Size = New System.Drawing.Size(191, 25)
        Me.c_tool.TabIndex = 3
        '
        'c_tool_dxfin
        '
        Me.c_tool_dxfin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_dxfin.Image = CType(resources.GetObject("c_tool_dxfin.Image"), System.Drawing.Image)
        Me.c_tool_dxfin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_dxfin.Name = "c_tool_dxfin"
        Me.c_tool_dxfin.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_dxfin.Text = "Importa sezione da DXF"
        Me.c_tool_dxfin.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_allsup
        '
        Me.c_tool_allsup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_allsup.Image = CType(resources.GetObject("c_tool_allsup.Image"), System.Drawing.Image)
        Me.c_tool_allsup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_allsup.Name = "c_tool_allsup"
        Me.c_tool_allsup.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_allsup.Text = "Allinea estradosso superiore a quota"
        '
        'c_tool_allinf
        '
        Me.c_tool_allinf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_allinf.Image = CType(resources.GetObject("c_tool_allinf.Image"), System.Drawing.Image)
        Me.c_tool_allinf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_allinf.Name = "c_tool_allinf"
        Me.c_tool_allinf.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_allinf.Text = "Allinea estradosso inferiore a quota"
        '
        'c_tool_trasez
        '
        Me.c_tool_trasez.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_trasez.Image = CType(resources.GetObject("c_tool_trasez.Image"), System.Drawing.Image)
        Me.c_tool_trasez.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_trasez.Name = "c_tool_trasez"
        Me.c_tool_trasez.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_trasez.Text = "Trasla sezione"
        '
        'c_tool_orisez
        '
        Me.c_tool_orisez.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_orisez.Image = CType(resources.GetObject("c_tool_orisez.Image"), System.Drawing.Image)
        Me.c_tool_orisez.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_orisez.Name = "c_tool_orisez"
        Me.c_tool_orisez.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_orisez.Text = "Imposta origine sezione"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Elimina sezioni non utilizzate"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "Elimina sezioni doppie"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_esci
        '
        Me.c_tool_esci.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_esci.Image = CType(resources.GetObject("c_tool_esci.Image"), System.Drawing.Image)
        Me.c_tool_esci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_esci.Name = "c_tool_esci"
        Me.c_tool_esci.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_esci.Text = "Esci"
        '
        'c_tool_inp
        '
        Me.c_tool_inp.Dock = System.Windows.Forms.DockStyle.None
        Me.c_tool_inp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_tool_inp_lab, Me.c_tool_inp_txt})
        Me.c_tool_inp.Location = New System.Drawing.Point(3, 49)
        Me.c_tool_inp.Name = "c_tool_inp"
        Me.c_tool_inp.Size = New System.Drawing.Size(237, 25)
        Me.c_tool_inp.TabIndex = 2
        '
        'c_tool_inp_lab
        '
        Me.c_tool_inp_lab.Name = "c_tool_inp_lab"
        Me.c_tool_inp_lab.Size = New System.Drawing.Size(123, 22)
        Me.c_tool_inp_lab.Text = "Nessun comando attivo."
        '
        'c_tool_inp_txt
        '
        Me.c_tool_inp_txt.Name = "c_tool_inp_txt"
        Me.c_tool_inp_txt.Size = New System.Drawing.Size(100, 25)
        '
        'c_aprifile
        '
        Me.c_aprifile.FileName = "OpenFileDialog1"
        '
        'FormSezioni
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(888, 667)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.KeyPreview = True
        Me.Name = "FormSezioni"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Sezioni"
        Me.c_splcon0.Panel1.ResumeLayout(False)
        Me.c_splcon0.Panel2.ResumeLayout(False)
        Me.c_splcon0.ResumeLayout(False)
        Me.c_splcon2.Panel1.ResumeLayout(False)
        Me.c_splcon2.Panel1.PerformLayout()
        Me.c_splcon2.Panel2.ResumeLayout(False)
        Me.c_splcon2.ResumeLayout(False)
        Me.c_splcon1.Panel1.ResumeLayout(False)
        Me.c_splcon1.Panel2.ResumeLayout(False)
        Me.c_splcon1.Panel2.PerformLayout()
        Me.c_splcon1.ResumeLayout(False)
        Me.c_tab.ResumeLayout(False)
        Me.c_tab_rett.ResumeLayout(False)
        Me.c_tab_rett.PerformLayout()
        Me.c_tab_tsi.ResumeLayout(False)
        Me.c_tab_tsi.PerformLayout()
        Me.c_tab_trosi.ResumeLayout(False)
        Me.c_tab_trosi.PerformLayout()
        Me.c_tab_tdosi.ResumeLayout(False)
        Me.c_tab_tdosi.PerformLayout()
        Me.c_tab_poli.ResumeLayout(False)
        Me.c_tab_poli.PerformLayout()
        CType(Me.c_cad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_cmcad.ResumeLayout(False)
        Me.c_cmcad.PerformLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.c_status.ResumeLayout(False)
        Me.c_status.PerformLayout()
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.c_tool_inp.ResumeLayout(False)
        Me.c_tool_inp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
