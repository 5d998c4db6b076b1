<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Principale
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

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
        Me.c_status_fl = New System.Windows.Forms.ToolStripDropDownButton()
        Me.c_status_fl_cha = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_status_fl_sco = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_status_lin = New System.Windows.Forms.ToolStripSplitButton()
        Me.c_status_lin_it = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_status_lin_en = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_splcon0 = New System.Windows.Forms.SplitContainer()
        Me.c_tab1 = New System.Windows.Forms.TabControl()
        Me.c_tab1_jt1 = New System.Windows.Forms.TabPage()
        Me.c_pan_jt1 = New System.Windows.Forms.Panel()
        Me.c_tl2_01_nfori_sce = New System.Windows.Forms.Button()
        Me.c_tl2_01_nfori = New System.Windows.Forms.TextBox()
        Me.c_bt_jt1_exe = New System.Windows.Forms.Button()
        Me.c_tl2_01_nfori_txt = New System.Windows.Forms.Label()
        Me.c_lab_jt1 = New System.Windows.Forms.Label()
        Me.c_tab1_jt2 = New System.Windows.Forms.TabPage()
        Me.c_pan_jt2 = New System.Windows.Forms.Panel()
        Me.c_tl2_02_sazdo_1 = New System.Windows.Forms.RadioButton()
        Me.c_tl2_02_sazdo_0 = New System.Windows.Forms.RadioButton()
        Me.c_tl2_02_sariz = New System.Windows.Forms.CheckBox()
        Me.c_tl2_02_imnpx = New System.Windows.Forms.NumericUpDown()
        Me.c_tl2_02_imsav = New System.Windows.Forms.CheckBox()
        Me.c_tl2_02_imsnf = New System.Windows.Forms.TextBox()
        Me.c_tl2_02_sazdi = New System.Windows.Forms.CheckBox()
        Me.c_tl2_02_sacom = New System.Windows.Forms.CheckBox()
        Me.c_tl2_02_resav = New System.Windows.Forms.CheckBox()
        Me.c_tl2_02_resnf = New System.Windows.Forms.TextBox()
        Me.c_tl2_02_sfsav = New System.Windows.Forms.CheckBox()
        Me.c_tl2_02_sfsnf = New System.Windows.Forms.TextBox()
        Me.c_tl2_02_saric = New System.Windows.Forms.CheckBox()
        Me.c_tl2_02_outfol_sce = New System.Windows.Forms.Button()
        Me.c_tl2_02_outfol = New System.Windows.Forms.TextBox()
        Me.c_tl2_02_outfol_txt = New System.Windows.Forms.Label()
        Me.c_tl2_02_nfori_sce = New System.Windows.Forms.Button()
        Me.c_tl2_02_nfori = New System.Windows.Forms.TextBox()
        Me.c_tl2_02_nfori_txt = New System.Windows.Forms.Label()
        Me.c_bt_jt2_exe = New System.Windows.Forms.Button()
        Me.c_lab_jt2 = New System.Windows.Forms.Label()
        Me.c_iml_tablat = New System.Windows.Forms.ImageList(Me.components)
        Me.c_txt = New System.Windows.Forms.TextBox()
        Me.c_menu = New System.Windows.Forms.MenuStrip()
        Me.m_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_file_apri = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_file_salva = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_file_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_calc = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_calc_sf = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_calc_of = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_calc_calcola = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_tool = New System.Windows.Forms.ToolStrip()
        Me.c_tool_apri = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_salva = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_stampa = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_taglia = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_copia = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_incolla = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_calcola = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_info = New System.Windows.Forms.ToolStripButton()
        Me.c_tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.c_msg_box = New MideVan.AppMsgMessageBox(Me.components)
        Me.c_aprifile = New System.Windows.Forms.OpenFileDialog()
        Me.c_salvafile = New System.Windows.Forms.SaveFileDialog()
        Me.c_sceglicartella = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.c_status.SuspendLayout()
        CType(Me.c_splcon0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_splcon0.Panel1.SuspendLayout()
        Me.c_splcon0.Panel2.SuspendLayout()
        Me.c_splcon0.SuspendLayout()
        Me.c_tab1.SuspendLayout()
        Me.c_tab1_jt1.SuspendLayout()
        Me.c_pan_jt1.SuspendLayout()
        Me.c_tab1_jt2.SuspendLayout()
        Me.c_pan_jt2.SuspendLayout()
        CType(Me.c_tl2_02_imnpx, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(784, 490)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(784, 561)
        Me.ToolStripContainer1.TabIndex = 0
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
        Me.c_status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_status_txt, Me.c_status_cmdtitolo, Me.c_status_cmdtesto, Me.c_status_xy, Me.c_status_lab1, Me.c_status_fl, Me.c_status_lin})
        Me.c_status.Location = New System.Drawing.Point(0, 0)
        Me.c_status.Name = "c_status"
        Me.c_status.Size = New System.Drawing.Size(784, 22)
        Me.c_status.TabIndex = 2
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
        Me.c_status_lab1.Size = New System.Drawing.Size(708, 17)
        Me.c_status_lab1.Spring = True
        '
        'c_status_fl
        '
        Me.c_status_fl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_status_fl.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_status_fl_cha, Me.c_status_fl_sco})
        Me.c_status_fl.Image = CType(resources.GetObject("c_status_fl.Image"), System.Drawing.Image)
        Me.c_status_fl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_status_fl.Name = "c_status_fl"
        Me.c_status_fl.Size = New System.Drawing.Size(29, 20)
        Me.c_status_fl.Text = "ToolStripDropDownButton1"
        '
        'c_status_fl_cha
        '
        Me.c_status_fl_cha.CheckOnClick = True
        Me.c_status_fl_cha.Name = "c_status_fl_cha"
        Me.c_status_fl_cha.Size = New System.Drawing.Size(196, 22)
        Me.c_status_fl_cha.Text = "Chiudi a fine lavoro"
        '
        'c_status_fl_sco
        '
        Me.c_status_fl_sco.CheckOnClick = True
        Me.c_status_fl_sco.Name = "c_status_fl_sco"
        Me.c_status_fl_sco.Size = New System.Drawing.Size(196, 22)
        Me.c_status_fl_sco.Text = "Spegni PC a fine lavoro"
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
        Me.c_splcon0.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'c_splcon0.Panel1
        '
        Me.c_splcon0.Panel1.Controls.Add(Me.c_tab1)
        '
        'c_splcon0.Panel2
        '
        Me.c_splcon0.Panel2.Controls.Add(Me.c_txt)
        Me.c_splcon0.Size = New System.Drawing.Size(784, 490)
        Me.c_splcon0.SplitterDistance = 300
        Me.c_splcon0.TabIndex = 1
        '
        'c_tab1
        '
        Me.c_tab1.Controls.Add(Me.c_tab1_jt1)
        Me.c_tab1.Controls.Add(Me.c_tab1_jt2)
        Me.c_tab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tab1.ImageList = Me.c_iml_tablat
        Me.c_tab1.Location = New System.Drawing.Point(0, 0)
        Me.c_tab1.Name = "c_tab1"
        Me.c_tab1.SelectedIndex = 0
        Me.c_tab1.Size = New System.Drawing.Size(784, 300)
        Me.c_tab1.TabIndex = 0
        '
        'c_tab1_jt1
        '
        Me.c_tab1_jt1.Controls.Add(Me.c_pan_jt1)
        Me.c_tab1_jt1.Controls.Add(Me.c_lab_jt1)
        Me.c_tab1_jt1.ImageIndex = 0
        Me.c_tab1_jt1.Location = New System.Drawing.Point(4, 23)
        Me.c_tab1_jt1.Name = "c_tab1_jt1"
        Me.c_tab1_jt1.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tab1_jt1.Size = New System.Drawing.Size(776, 273)
        Me.c_tab1_jt1.TabIndex = 0
        Me.c_tab1_jt1.UseVisualStyleBackColor = True
        '
        'c_pan_jt1
        '
        Me.c_pan_jt1.Controls.Add(Me.c_tl2_01_nfori_sce)
        Me.c_pan_jt1.Controls.Add(Me.c_tl2_01_nfori)
        Me.c_pan_jt1.Controls.Add(Me.c_bt_jt1_exe)
        Me.c_pan_jt1.Controls.Add(Me.c_tl2_01_nfori_txt)
        Me.c_pan_jt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan_jt1.Location = New System.Drawing.Point(3, 16)
        Me.c_pan_jt1.Name = "c_pan_jt1"
        Me.c_pan_jt1.Size = New System.Drawing.Size(770, 254)
        Me.c_pan_jt1.TabIndex = 59
        '
        'c_tl2_01_nfori_sce
        '
        Me.c_tl2_01_nfori_sce.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_01_nfori_sce.Image = CType(resources.GetObject("c_tl2_01_nfori_sce.Image"), System.Drawing.Image)
        Me.c_tl2_01_nfori_sce.Location = New System.Drawing.Point(740, 5)
        Me.c_tl2_01_nfori_sce.Name = "c_tl2_01_nfori_sce"
        Me.c_tl2_01_nfori_sce.Size = New System.Drawing.Size(25, 25)
        Me.c_tl2_01_nfori_sce.TabIndex = 97
        Me.c_tip.SetToolTip(Me.c_tl2_01_nfori_sce, "Scegli file")
        Me.c_tl2_01_nfori_sce.UseVisualStyleBackColor = True
        '
        'c_tl2_01_nfori
        '
        Me.c_tl2_01_nfori.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_01_nfori.Location = New System.Drawing.Point(303, 7)
        Me.c_tl2_01_nfori.Name = "c_tl2_01_nfori"
        Me.c_tl2_01_nfori.Size = New System.Drawing.Size(431, 20)
        Me.c_tl2_01_nfori.TabIndex = 58
        '
        'c_bt_jt1_exe
        '
        Me.c_bt_jt1_exe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_jt1_exe.Image = CType(resources.GetObject("c_bt_jt1_exe.Image"), System.Drawing.Image)
        Me.c_bt_jt1_exe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_jt1_exe.Location = New System.Drawing.Point(690, 36)
        Me.c_bt_jt1_exe.Name = "c_bt_jt1_exe"
        Me.c_bt_jt1_exe.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_jt1_exe.TabIndex = 56
        Me.c_bt_jt1_exe.Text = "    Esegui"
        Me.c_bt_jt1_exe.UseVisualStyleBackColor = True
        '
        'c_tl2_01_nfori_txt
        '
        Me.c_tl2_01_nfori_txt.AutoSize = True
        Me.c_tl2_01_nfori_txt.Location = New System.Drawing.Point(5, 10)
        Me.c_tl2_01_nfori_txt.Name = "c_tl2_01_nfori_txt"
        Me.c_tl2_01_nfori_txt.Size = New System.Drawing.Size(113, 13)
        Me.c_tl2_01_nfori_txt.TabIndex = 57
        Me.c_tl2_01_nfori_txt.Text = "Nome del file di origine"
        '
        'c_lab_jt1
        '
        Me.c_lab_jt1.AutoSize = True
        Me.c_lab_jt1.Dock = System.Windows.Forms.DockStyle.Top
        Me.c_lab_jt1.Location = New System.Drawing.Point(3, 3)
        Me.c_lab_jt1.Name = "c_lab_jt1"
        Me.c_lab_jt1.Size = New System.Drawing.Size(309, 13)
        Me.c_lab_jt1.TabIndex = 0
        Me.c_lab_jt1.Text = "Tipo Lavoro 1: calcolo e salvataggio dei risultati di un singolo file"
        '
        'c_tab1_jt2
        '
        Me.c_tab1_jt2.Controls.Add(Me.c_pan_jt2)
        Me.c_tab1_jt2.Controls.Add(Me.c_lab_jt2)
        Me.c_tab1_jt2.ImageIndex = 1
        Me.c_tab1_jt2.Location = New System.Drawing.Point(4, 23)
        Me.c_tab1_jt2.Name = "c_tab1_jt2"
        Me.c_tab1_jt2.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tab1_jt2.Size = New System.Drawing.Size(776, 273)
        Me.c_tab1_jt2.TabIndex = 1
        Me.c_tab1_jt2.UseVisualStyleBackColor = True
        '
        'c_pan_jt2
        '
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_sazdo_1)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_sazdo_0)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_sariz)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_imnpx)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_imsav)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_imsnf)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_sazdi)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_sacom)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_resav)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_resnf)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_sfsav)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_sfsnf)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_saric)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_outfol_sce)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_outfol)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_outfol_txt)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_nfori_sce)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_nfori)
        Me.c_pan_jt2.Controls.Add(Me.c_tl2_02_nfori_txt)
        Me.c_pan_jt2.Controls.Add(Me.c_bt_jt2_exe)
        Me.c_pan_jt2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan_jt2.Location = New System.Drawing.Point(3, 16)
        Me.c_pan_jt2.Name = "c_pan_jt2"
        Me.c_pan_jt2.Size = New System.Drawing.Size(770, 254)
        Me.c_pan_jt2.TabIndex = 58
        '
        'c_tl2_02_sazdo_1
        '
        Me.c_tl2_02_sazdo_1.AutoSize = True
        Me.c_tl2_02_sazdo_1.Location = New System.Drawing.Point(622, 119)
        Me.c_tl2_02_sazdo_1.Name = "c_tl2_02_sazdo_1"
        Me.c_tl2_02_sazdo_1.Size = New System.Drawing.Size(106, 17)
        Me.c_tl2_02_sazdo_1.TabIndex = 117
        Me.c_tl2_02_sazdo_1.TabStop = True
        Me.c_tl2_02_sazdo_1.Text = "Solo quelle attive"
        Me.c_tl2_02_sazdo_1.UseVisualStyleBackColor = True
        '
        'c_tl2_02_sazdo_0
        '
        Me.c_tl2_02_sazdo_0.AutoSize = True
        Me.c_tl2_02_sazdo_0.Location = New System.Drawing.Point(513, 119)
        Me.c_tl2_02_sazdo_0.Name = "c_tl2_02_sazdo_0"
        Me.c_tl2_02_sazdo_0.Size = New System.Drawing.Size(87, 17)
        Me.c_tl2_02_sazdo_0.TabIndex = 116
        Me.c_tl2_02_sazdo_0.TabStop = True
        Me.c_tl2_02_sazdo_0.Text = "Tutte le zone"
        Me.c_tl2_02_sazdo_0.UseVisualStyleBackColor = True
        '
        'c_tl2_02_sariz
        '
        Me.c_tl2_02_sariz.AutoSize = True
        Me.c_tl2_02_sariz.Location = New System.Drawing.Point(349, 73)
        Me.c_tl2_02_sariz.Name = "c_tl2_02_sariz"
        Me.c_tl2_02_sariz.Size = New System.Drawing.Size(335, 17)
        Me.c_tl2_02_sariz.TabIndex = 115
        Me.c_tl2_02_sariz.Text = "Salva il file dei dati ed il file dei risultati (ciascuna zona di distacco)"
        Me.c_tl2_02_sariz.UseVisualStyleBackColor = True
        '
        'c_tl2_02_imnpx
        '
        Me.c_tl2_02_imnpx.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_02_imnpx.Location = New System.Drawing.Point(690, 196)
        Me.c_tl2_02_imnpx.Maximum = New Decimal(New Integer() {7680, 0, 0, 0})
        Me.c_tl2_02_imnpx.Name = "c_tl2_02_imnpx"
        Me.c_tl2_02_imnpx.Size = New System.Drawing.Size(75, 20)
        Me.c_tl2_02_imnpx.TabIndex = 114
        '
        'c_tl2_02_imsav
        '
        Me.c_tl2_02_imsav.AutoSize = True
        Me.c_tl2_02_imsav.Location = New System.Drawing.Point(8, 198)
        Me.c_tl2_02_imsav.Name = "c_tl2_02_imsav"
        Me.c_tl2_02_imsav.Size = New System.Drawing.Size(220, 17)
        Me.c_tl2_02_imsav.TabIndex = 113
        Me.c_tl2_02_imsav.Text = "Salva immagini con radice, e n° max pixel"
        Me.c_tl2_02_imsav.UseVisualStyleBackColor = True
        '
        'c_tl2_02_imsnf
        '
        Me.c_tl2_02_imsnf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_02_imsnf.Location = New System.Drawing.Point(303, 196)
        Me.c_tl2_02_imsnf.Name = "c_tl2_02_imsnf"
        Me.c_tl2_02_imsnf.Size = New System.Drawing.Size(384, 20)
        Me.c_tl2_02_imsnf.TabIndex = 112
        '
        'c_tl2_02_sazdi
        '
        Me.c_tl2_02_sazdi.AutoSize = True
        Me.c_tl2_02_sazdi.Location = New System.Drawing.Point(349, 96)
        Me.c_tl2_02_sazdi.Name = "c_tl2_02_sazdi"
        Me.c_tl2_02_sazdi.Size = New System.Drawing.Size(383, 17)
        Me.c_tl2_02_sazdi.TabIndex = 111
        Me.c_tl2_02_sazdi.Text = "Esegui le operazioni sottostanti singolarmente per ciascuna zona di distacco"
        Me.c_tl2_02_sazdi.UseVisualStyleBackColor = True
        '
        'c_tl2_02_sacom
        '
        Me.c_tl2_02_sacom.AutoSize = True
        Me.c_tl2_02_sacom.Location = New System.Drawing.Point(8, 96)
        Me.c_tl2_02_sacom.Name = "c_tl2_02_sacom"
        Me.c_tl2_02_sacom.Size = New System.Drawing.Size(296, 17)
        Me.c_tl2_02_sacom.TabIndex = 110
        Me.c_tl2_02_sacom.Text = "Esegui le operazioni sottostanti per il modello complessivo"
        Me.c_tl2_02_sacom.UseVisualStyleBackColor = True
        '
        'c_tl2_02_resav
        '
        Me.c_tl2_02_resav.AutoSize = True
        Me.c_tl2_02_resav.Location = New System.Drawing.Point(8, 172)
        Me.c_tl2_02_resav.Name = "c_tl2_02_resav"
        Me.c_tl2_02_resav.Size = New System.Drawing.Size(148, 17)
        Me.c_tl2_02_resav.TabIndex = 109
        Me.c_tl2_02_resav.Text = "Salva relazione con nome"
        Me.c_tl2_02_resav.UseVisualStyleBackColor = True
        '
        'c_tl2_02_resnf
        '
        Me.c_tl2_02_resnf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_02_resnf.Location = New System.Drawing.Point(303, 170)
        Me.c_tl2_02_resnf.Name = "c_tl2_02_resnf"
        Me.c_tl2_02_resnf.Size = New System.Drawing.Size(462, 20)
        Me.c_tl2_02_resnf.TabIndex = 108
        '
        'c_tl2_02_sfsav
        '
        Me.c_tl2_02_sfsav.AutoSize = True
        Me.c_tl2_02_sfsav.Location = New System.Drawing.Point(8, 146)
        Me.c_tl2_02_sfsav.Name = "c_tl2_02_sfsav"
        Me.c_tl2_02_sfsav.Size = New System.Drawing.Size(151, 17)
        Me.c_tl2_02_sfsav.TabIndex = 107
        Me.c_tl2_02_sfsav.Text = "Salva shapefile con radice"
        Me.c_tl2_02_sfsav.UseVisualStyleBackColor = True
        '
        'c_tl2_02_sfsnf
        '
        Me.c_tl2_02_sfsnf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_02_sfsnf.Location = New System.Drawing.Point(303, 144)
        Me.c_tl2_02_sfsnf.Name = "c_tl2_02_sfsnf"
        Me.c_tl2_02_sfsnf.Size = New System.Drawing.Size(462, 20)
        Me.c_tl2_02_sfsnf.TabIndex = 106
        '
        'c_tl2_02_saric
        '
        Me.c_tl2_02_saric.AutoSize = True
        Me.c_tl2_02_saric.Location = New System.Drawing.Point(8, 73)
        Me.c_tl2_02_saric.Name = "c_tl2_02_saric"
        Me.c_tl2_02_saric.Size = New System.Drawing.Size(270, 17)
        Me.c_tl2_02_saric.TabIndex = 104
        Me.c_tl2_02_saric.Text = "Salva il file dei dati ed il file dei risultati (complessivo)"
        Me.c_tl2_02_saric.UseVisualStyleBackColor = True
        '
        'c_tl2_02_outfol_sce
        '
        Me.c_tl2_02_outfol_sce.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_02_outfol_sce.Image = CType(resources.GetObject("c_tl2_02_outfol_sce.Image"), System.Drawing.Image)
        Me.c_tl2_02_outfol_sce.Location = New System.Drawing.Point(740, 36)
        Me.c_tl2_02_outfol_sce.Name = "c_tl2_02_outfol_sce"
        Me.c_tl2_02_outfol_sce.Size = New System.Drawing.Size(25, 25)
        Me.c_tl2_02_outfol_sce.TabIndex = 103
        Me.c_tip.SetToolTip(Me.c_tl2_02_outfol_sce, "Scegli cartella")
        Me.c_tl2_02_outfol_sce.UseVisualStyleBackColor = True
        '
        'c_tl2_02_outfol
        '
        Me.c_tl2_02_outfol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_02_outfol.Location = New System.Drawing.Point(303, 38)
        Me.c_tl2_02_outfol.Name = "c_tl2_02_outfol"
        Me.c_tl2_02_outfol.Size = New System.Drawing.Size(431, 20)
        Me.c_tl2_02_outfol.TabIndex = 102
        '
        'c_tl2_02_outfol_txt
        '
        Me.c_tl2_02_outfol_txt.AutoSize = True
        Me.c_tl2_02_outfol_txt.Location = New System.Drawing.Point(5, 41)
        Me.c_tl2_02_outfol_txt.Name = "c_tl2_02_outfol_txt"
        Me.c_tl2_02_outfol_txt.Size = New System.Drawing.Size(106, 13)
        Me.c_tl2_02_outfol_txt.TabIndex = 101
        Me.c_tl2_02_outfol_txt.Text = "Nome cartella uscite:"
        '
        'c_tl2_02_nfori_sce
        '
        Me.c_tl2_02_nfori_sce.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_02_nfori_sce.Image = CType(resources.GetObject("c_tl2_02_nfori_sce.Image"), System.Drawing.Image)
        Me.c_tl2_02_nfori_sce.Location = New System.Drawing.Point(740, 5)
        Me.c_tl2_02_nfori_sce.Name = "c_tl2_02_nfori_sce"
        Me.c_tl2_02_nfori_sce.Size = New System.Drawing.Size(25, 25)
        Me.c_tl2_02_nfori_sce.TabIndex = 100
        Me.c_tip.SetToolTip(Me.c_tl2_02_nfori_sce, "Scegli file")
        Me.c_tl2_02_nfori_sce.UseVisualStyleBackColor = True
        '
        'c_tl2_02_nfori
        '
        Me.c_tl2_02_nfori.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tl2_02_nfori.Location = New System.Drawing.Point(303, 7)
        Me.c_tl2_02_nfori.Name = "c_tl2_02_nfori"
        Me.c_tl2_02_nfori.Size = New System.Drawing.Size(431, 20)
        Me.c_tl2_02_nfori.TabIndex = 99
        '
        'c_tl2_02_nfori_txt
        '
        Me.c_tl2_02_nfori_txt.AutoSize = True
        Me.c_tl2_02_nfori_txt.Location = New System.Drawing.Point(5, 10)
        Me.c_tl2_02_nfori_txt.Name = "c_tl2_02_nfori_txt"
        Me.c_tl2_02_nfori_txt.Size = New System.Drawing.Size(113, 13)
        Me.c_tl2_02_nfori_txt.TabIndex = 98
        Me.c_tl2_02_nfori_txt.Text = "Nome del file di origine"
        '
        'c_bt_jt2_exe
        '
        Me.c_bt_jt2_exe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_jt2_exe.Image = CType(resources.GetObject("c_bt_jt2_exe.Image"), System.Drawing.Image)
        Me.c_bt_jt2_exe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_jt2_exe.Location = New System.Drawing.Point(690, 222)
        Me.c_bt_jt2_exe.Name = "c_bt_jt2_exe"
        Me.c_bt_jt2_exe.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_jt2_exe.TabIndex = 57
        Me.c_bt_jt2_exe.Text = "    Esegui"
        Me.c_bt_jt2_exe.UseVisualStyleBackColor = True
        '
        'c_lab_jt2
        '
        Me.c_lab_jt2.AutoSize = True
        Me.c_lab_jt2.Dock = System.Windows.Forms.DockStyle.Top
        Me.c_lab_jt2.Location = New System.Drawing.Point(3, 3)
        Me.c_lab_jt2.Name = "c_lab_jt2"
        Me.c_lab_jt2.Size = New System.Drawing.Size(388, 13)
        Me.c_lab_jt2.TabIndex = 1
        Me.c_lab_jt2.Text = "Tipo Lavoro 2: calcolo e salvataggio dei risultati di una zona di distacco alla vo" & _
            "lta"
        '
        'c_iml_tablat
        '
        Me.c_iml_tablat.ImageStream = CType(resources.GetObject("c_iml_tablat.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.c_iml_tablat.TransparentColor = System.Drawing.Color.Transparent
        Me.c_iml_tablat.Images.SetKeyName(0, "bullet_square_yellow.png")
        Me.c_iml_tablat.Images.SetKeyName(1, "bullet_square_grey.png")
        Me.c_iml_tablat.Images.SetKeyName(2, "bullet_square_red.png")
        Me.c_iml_tablat.Images.SetKeyName(3, "bullet_square_green.png")
        Me.c_iml_tablat.Images.SetKeyName(4, "bullet_square_blue.png")
        '
        'c_txt
        '
        Me.c_txt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_txt.Location = New System.Drawing.Point(0, 0)
        Me.c_txt.Multiline = True
        Me.c_txt.Name = "c_txt"
        Me.c_txt.ReadOnly = True
        Me.c_txt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.c_txt.Size = New System.Drawing.Size(784, 186)
        Me.c_txt.TabIndex = 0
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_file, Me.m_calc})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(784, 24)
        Me.c_menu.TabIndex = 2
        '
        'm_file
        '
        Me.m_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_file_apri, Me.m_file_salva, Me.ToolStripSeparator28, Me.m_file_esci})
        Me.m_file.Name = "m_file"
        Me.m_file.Size = New System.Drawing.Size(37, 20)
        Me.m_file.Text = "&File"
        '
        'm_file_apri
        '
        Me.m_file_apri.Enabled = False
        Me.m_file_apri.Image = CType(resources.GetObject("m_file_apri.Image"), System.Drawing.Image)
        Me.m_file_apri.Name = "m_file_apri"
        Me.m_file_apri.Size = New System.Drawing.Size(101, 22)
        Me.m_file_apri.Text = "&Apri"
        '
        'm_file_salva
        '
        Me.m_file_salva.Enabled = False
        Me.m_file_salva.Image = CType(resources.GetObject("m_file_salva.Image"), System.Drawing.Image)
        Me.m_file_salva.Name = "m_file_salva"
        Me.m_file_salva.Size = New System.Drawing.Size(101, 22)
        Me.m_file_salva.Text = "&Salva"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(98, 6)
        '
        'm_file_esci
        '
        Me.m_file_esci.Image = CType(resources.GetObject("m_file_esci.Image"), System.Drawing.Image)
        Me.m_file_esci.Name = "m_file_esci"
        Me.m_file_esci.Size = New System.Drawing.Size(101, 22)
        Me.m_file_esci.Text = "&Esci"
        '
        'm_calc
        '
        Me.m_calc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_calc_sf, Me.c_calc_of, Me.ToolStripSeparator1, Me.m_calc_calcola})
        Me.m_calc.Name = "m_calc"
        Me.m_calc.Size = New System.Drawing.Size(59, 20)
        Me.m_calc.Text = "&Calcolo"
        '
        'c_calc_sf
        '
        Me.c_calc_sf.Enabled = False
        Me.c_calc_sf.Image = CType(resources.GetObject("c_calc_sf.Image"), System.Drawing.Image)
        Me.c_calc_sf.Name = "c_calc_sf"
        Me.c_calc_sf.Size = New System.Drawing.Size(192, 22)
        Me.c_calc_sf.Text = "Scegli file origine ..."
        '
        'c_calc_of
        '
        Me.c_calc_of.Enabled = False
        Me.c_calc_of.Image = CType(resources.GetObject("c_calc_of.Image"), System.Drawing.Image)
        Me.c_calc_of.Name = "c_calc_of"
        Me.c_calc_of.Size = New System.Drawing.Size(192, 22)
        Me.c_calc_of.Text = "Scegli cartella uscite ..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(189, 6)
        '
        'm_calc_calcola
        '
        Me.m_calc_calcola.Image = CType(resources.GetObject("m_calc_calcola.Image"), System.Drawing.Image)
        Me.m_calc_calcola.Name = "m_calc_calcola"
        Me.m_calc_calcola.Size = New System.Drawing.Size(192, 22)
        Me.m_calc_calcola.Text = "&Avvia analisi"
        '
        'c_tool
        '
        Me.c_tool.Dock = System.Windows.Forms.DockStyle.None
        Me.c_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_tool_apri, Me.c_tool_salva, Me.c_tool_stampa, Me.toolStripSeparator, Me.c_tool_taglia, Me.c_tool_copia, Me.c_tool_incolla, Me.ToolStripSeparator8, Me.c_tool_calcola, Me.ToolStripSeparator7, Me.c_tool_info})
        Me.c_tool.Location = New System.Drawing.Point(3, 24)
        Me.c_tool.Name = "c_tool"
        Me.c_tool.Size = New System.Drawing.Size(214, 25)
        Me.c_tool.TabIndex = 3
        '
        'c_tool_apri
        '
        Me.c_tool_apri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_apri.Enabled = False
        Me.c_tool_apri.Image = CType(resources.GetObject("c_tool_apri.Image"), System.Drawing.Image)
        Me.c_tool_apri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_apri.Name = "c_tool_apri"
        Me.c_tool_apri.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_apri.Text = "&Apri"
        '
        'c_tool_salva
        '
        Me.c_tool_salva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_salva.Enabled = False
        Me.c_tool_salva.Image = CType(resources.GetObject("c_tool_salva.Image"), System.Drawing.Image)
        Me.c_tool_salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_salva.Name = "c_tool_salva"
        Me.c_tool_salva.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_salva.Text = "&Salva"
        '
        'c_tool_stampa
        '
        Me.c_tool_stampa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_stampa.Enabled = False
        Me.c_tool_stampa.Image = CType(resources.GetObject("c_tool_stampa.Image"), System.Drawing.Image)
        Me.c_tool_stampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_stampa.Name = "c_tool_stampa"
        Me.c_tool_stampa.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_stampa.Text = "&Stampa"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_taglia
        '
        Me.c_tool_taglia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_taglia.Enabled = False
        Me.c_tool_taglia.Image = CType(resources.GetObject("c_tool_taglia.Image"), System.Drawing.Image)
        Me.c_tool_taglia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_taglia.Name = "c_tool_taglia"
        Me.c_tool_taglia.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_taglia.Text = "&Taglia"
        '
        'c_tool_copia
        '
        Me.c_tool_copia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_copia.Enabled = False
        Me.c_tool_copia.Image = CType(resources.GetObject("c_tool_copia.Image"), System.Drawing.Image)
        Me.c_tool_copia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_copia.Name = "c_tool_copia"
        Me.c_tool_copia.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_copia.Text = "&Copia"
        '
        'c_tool_incolla
        '
        Me.c_tool_incolla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_incolla.Enabled = False
        Me.c_tool_incolla.Image = CType(resources.GetObject("c_tool_incolla.Image"), System.Drawing.Image)
        Me.c_tool_incolla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_incolla.Name = "c_tool_incolla"
        Me.c_tool_incolla.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_incolla.Text = "&Incolla"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_calcola
        '
        Me.c_tool_calcola.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_calcola.Image = CType(resources.GetObject("c_tool_calcola.Image"), System.Drawing.Image)
        Me.c_tool_calcola.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_calcola.Name = "c_tool_calcola"
        Me.c_tool_calcola.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_calcola.Text = "Esegui &calcolo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_info
        '
        Me.c_tool_info.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_info.Image = CType(resources.GetObject("c_tool_info.Image"), System.Drawing.Image)
        Me.c_tool_info.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_info.Name = "c_tool_info"
        Me.c_tool_info.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_info.Text = "&?"
        '
        'c_aprifile
        '
        Me.c_aprifile.FileName = "OpenFileDialog1"
        '
        'Principale
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Principale"
        Me.Text = "IS GeoMassi Multi Shp"
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.c_status.ResumeLayout(False)
        Me.c_status.PerformLayout()
        Me.c_splcon0.Panel1.ResumeLayout(False)
        Me.c_splcon0.Panel2.ResumeLayout(False)
        Me.c_splcon0.Panel2.PerformLayout()
        CType(Me.c_splcon0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_splcon0.ResumeLayout(False)
        Me.c_tab1.ResumeLayout(False)
        Me.c_tab1_jt1.ResumeLayout(False)
        Me.c_tab1_jt1.PerformLayout()
        Me.c_pan_jt1.ResumeLayout(False)
        Me.c_pan_jt1.PerformLayout()
        Me.c_tab1_jt2.ResumeLayout(False)
        Me.c_tab1_jt2.PerformLayout()
        Me.c_pan_jt2.ResumeLayout(False)
        Me.c_pan_jt2.PerformLayout()
        CType(Me.c_tl2_02_imnpx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents c_tip As System.Windows.Forms.ToolTip
    Friend WithEvents c_msg_box As MideVan.AppMsgMessageBox
    Friend WithEvents c_status As System.Windows.Forms.StatusStrip
    Friend WithEvents c_status_txt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_cmdtitolo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_cmdtesto As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_xy As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_lab1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_lin As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents c_status_lin_it As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_status_lin_en As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_aprifile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents c_salvafile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents c_menu As System.Windows.Forms.MenuStrip
    Friend WithEvents m_file As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_file_apri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_file_esci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_calc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_calc_calcola As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_tool As System.Windows.Forms.ToolStrip
    Friend WithEvents c_tool_apri As System.Windows.Forms.ToolStripButton
    Friend WithEvents c_tool_stampa As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_tool_taglia As System.Windows.Forms.ToolStripButton
    Friend WithEvents c_tool_copia As System.Windows.Forms.ToolStripButton
    Friend WithEvents c_tool_incolla As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_tool_calcola As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_tool_info As System.Windows.Forms.ToolStripButton
    Friend WithEvents c_txt As System.Windows.Forms.TextBox
    Friend WithEvents c_calc_of As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_splcon0 As System.Windows.Forms.SplitContainer
    Friend WithEvents c_tab1 As System.Windows.Forms.TabControl
    Friend WithEvents c_tab1_jt1 As System.Windows.Forms.TabPage
    Friend WithEvents c_tab1_jt2 As System.Windows.Forms.TabPage
    Friend WithEvents c_iml_tablat As System.Windows.Forms.ImageList
    Friend WithEvents c_lab_jt1 As System.Windows.Forms.Label
    Friend WithEvents c_lab_jt2 As System.Windows.Forms.Label
    Friend WithEvents c_bt_jt1_exe As System.Windows.Forms.Button
    Friend WithEvents c_bt_jt2_exe As System.Windows.Forms.Button
    Friend WithEvents m_file_salva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_tool_salva As System.Windows.Forms.ToolStripButton
    Friend WithEvents c_pan_jt1 As System.Windows.Forms.Panel
    Friend WithEvents c_tl2_01_nfori As System.Windows.Forms.TextBox
    Friend WithEvents c_tl2_01_nfori_txt As System.Windows.Forms.Label
    Friend WithEvents c_pan_jt2 As System.Windows.Forms.Panel
    Friend WithEvents c_tl2_01_nfori_sce As System.Windows.Forms.Button
    Friend WithEvents c_tl2_02_nfori_sce As System.Windows.Forms.Button
    Friend WithEvents c_tl2_02_nfori As System.Windows.Forms.TextBox
    Friend WithEvents c_tl2_02_nfori_txt As System.Windows.Forms.Label
    Friend WithEvents c_tl2_02_outfol_sce As System.Windows.Forms.Button
    Friend WithEvents c_tl2_02_outfol As System.Windows.Forms.TextBox
    Friend WithEvents c_tl2_02_outfol_txt As System.Windows.Forms.Label
    Friend WithEvents c_sceglicartella As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents c_tl2_02_saric As System.Windows.Forms.CheckBox
    Friend WithEvents c_tl2_02_sfsav As System.Windows.Forms.CheckBox
    Friend WithEvents c_tl2_02_sfsnf As System.Windows.Forms.TextBox
    Friend WithEvents c_tl2_02_resav As System.Windows.Forms.CheckBox
    Friend WithEvents c_tl2_02_resnf As System.Windows.Forms.TextBox
    Friend WithEvents c_calc_sf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_tl2_02_sacom As System.Windows.Forms.CheckBox
    Friend WithEvents c_tl2_02_sazdi As System.Windows.Forms.CheckBox
    Friend WithEvents c_tl2_02_imsav As System.Windows.Forms.CheckBox
    Friend WithEvents c_tl2_02_imsnf As System.Windows.Forms.TextBox
    Friend WithEvents c_tl2_02_imnpx As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_status_fl As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents c_status_fl_cha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_status_fl_sco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_tl2_02_sariz As System.Windows.Forms.CheckBox
    Friend WithEvents c_tl2_02_sazdo_0 As System.Windows.Forms.RadioButton
    Friend WithEvents c_tl2_02_sazdo_1 As System.Windows.Forms.RadioButton

End Class
