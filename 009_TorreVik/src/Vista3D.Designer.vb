Partial Class Vista3D
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Vista3D))
        Me.p_3D = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.p_viste = New System.Windows.Forms.Panel
        Me.Label126 = New System.Windows.Forms.Label
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Label115 = New System.Windows.Forms.Label
        Me.bt_11 = New System.Windows.Forms.Button
        Me.bt_9 = New System.Windows.Forms.Button
        Me.bt_10 = New System.Windows.Forms.Button
        Me.bt_8 = New System.Windows.Forms.Button
        Me.bt_6 = New System.Windows.Forms.Button
        Me.bt_1 = New System.Windows.Forms.Button
        Me.bt_4 = New System.Windows.Forms.Button
        Me.bt_3 = New System.Windows.Forms.Button
        Me.bt_5 = New System.Windows.Forms.Button
        Me.bt_7 = New System.Windows.Forms.Button
        Me.bt_2 = New System.Windows.Forms.Button
        Me.c_dirX = New MideVan.CtrMiniXna
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OttimizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.RotazionetastoCentraleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TraslazionetastoCentraleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SalvaImmagineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.Chiudi3DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cb_render_ogg = New System.Windows.Forms.CheckBox
        Me.cb_render = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.p_numero = New System.Windows.Forms.Panel
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.c_nm = New MideVan.CtrNumero
        Me.Label9 = New System.Windows.Forms.Label
        Me.p_meno = New System.Windows.Forms.Panel
        Me.p_piu = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cb_vistaMan = New System.Windows.Forms.CheckBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cb_luci_dir = New System.Windows.Forms.CheckBox
        Me.cb_luci = New System.Windows.Forms.CheckBox
        Me.cb_riv = New System.Windows.Forms.CheckBox
        Me.cb_dent_ing = New System.Windows.Forms.CheckBox
        Me.cb_dent_ing_trasp = New System.Windows.Forms.CheckBox
        Me.cb_arm_pieni = New System.Windows.Forms.CheckBox
        Me.cb_arm = New System.Windows.Forms.CheckBox
        Me.cb_dent = New System.Windows.Forms.CheckBox
        Me.cb_tir = New System.Windows.Forms.CheckBox
        Me.cb_pali = New System.Windows.Forms.CheckBox
        Me.cb_car = New System.Windows.Forms.CheckBox
        Me.cb_ter_falda = New System.Windows.Forms.CheckBox
        Me.cb_ter_vertici = New System.Windows.Forms.CheckBox
        Me.cb_ter_trasp = New System.Windows.Forms.CheckBox
        Me.cb_ter = New System.Windows.Forms.CheckBox
        Me.cb_ter_linee = New System.Windows.Forms.CheckBox
        Me.cb_fond_ingombri_trasp = New System.Windows.Forms.CheckBox
        Me.cb_muro_ingombri_trasp = New System.Windows.Forms.CheckBox
        Me.cb_muro_piani = New System.Windows.Forms.CheckBox
        Me.cb_magr = New System.Windows.Forms.CheckBox
        Me.cb_magr_vertici = New System.Windows.Forms.CheckBox
        Me.cb_magr_ingombri = New System.Windows.Forms.CheckBox
        Me.cb_fond = New System.Windows.Forms.CheckBox
        Me.cb_fond_vertici = New System.Windows.Forms.CheckBox
        Me.cb_fond_ingombri = New System.Windows.Forms.CheckBox
        Me.cb_muro = New System.Windows.Forms.CheckBox
        Me.cb_luci_amb = New System.Windows.Forms.CheckBox
        Me.cb_assi = New System.Windows.Forms.CheckBox
        Me.cb_muro_vertici = New System.Windows.Forms.CheckBox
        Me.cb_muro_ingombri = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.p_3D.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.p_viste.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.p_numero.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'p_3D
        '
        Me.p_3D.BackColor = System.Drawing.Color.White
        Me.p_3D.Controls.Add(Me.Panel2)
        Me.p_3D.Controls.Add(Me.Panel1)
        Me.p_3D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.p_3D.Location = New System.Drawing.Point(0, 0)
        Me.p_3D.Name = "p_3D"
        Me.p_3D.Size = New System.Drawing.Size(810, 927)
        Me.p_3D.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.p_viste)
        Me.Panel2.Controls.Add(Me.bt_11)
        Me.Panel2.Controls.Add(Me.bt_9)
        Me.Panel2.Controls.Add(Me.bt_10)
        Me.Panel2.Controls.Add(Me.bt_8)
        Me.Panel2.Controls.Add(Me.bt_6)
        Me.Panel2.Controls.Add(Me.bt_1)
        Me.Panel2.Controls.Add(Me.bt_4)
        Me.Panel2.Controls.Add(Me.bt_3)
        Me.Panel2.Controls.Add(Me.bt_5)
        Me.Panel2.Controls.Add(Me.bt_7)
        Me.Panel2.Controls.Add(Me.bt_2)
        Me.Panel2.Controls.Add(Me.c_dirX)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(678, 927)
        Me.Panel2.TabIndex = 2
        '
        'p_viste
        '
        Me.p_viste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.p_viste.BackColor = System.Drawing.Color.White
        Me.p_viste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.p_viste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_viste.Controls.Add(Me.Label126)
        Me.p_viste.Controls.Add(Me.Button19)
        Me.p_viste.Controls.Add(Me.Button18)
        Me.p_viste.Controls.Add(Me.Label115)
        Me.p_viste.Location = New System.Drawing.Point(560, 860)
        Me.p_viste.Name = "p_viste"
        Me.p_viste.Size = New System.Drawing.Size(117, 66)
        Me.p_viste.TabIndex = 116
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(39, 38)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(76, 12)
        Me.Label126.TabIndex = 113
        Me.Label126.Text = "Visuale Armatura"
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
        Me.Button19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button19.Image = CType(resources.GetObject("Button19.Image"), System.Drawing.Image)
        Me.Button19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button19.Location = New System.Drawing.Point(4, 32)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(35, 25)
        Me.Button19.TabIndex = 112
        Me.Button19.Text = "      "
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button18.Image = CType(resources.GetObject("Button18.Image"), System.Drawing.Image)
        Me.Button18.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button18.Location = New System.Drawing.Point(4, 6)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(35, 25)
        Me.Button18.TabIndex = 110
        Me.Button18.Text = "      "
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(40, 13)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(69, 12)
        Me.Label115.TabIndex = 111
        Me.Label115.Text = "Visuale Default"
        '
        'bt_11
        '
        Me.bt_11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_11.Image = CType(resources.GetObject("bt_11.Image"), System.Drawing.Image)
        Me.bt_11.Location = New System.Drawing.Point(642, 37)
        Me.bt_11.Name = "bt_11"
        Me.bt_11.Size = New System.Drawing.Size(33, 33)
        Me.bt_11.TabIndex = 14
        Me.bt_11.UseVisualStyleBackColor = True
        '
        'bt_9
        '
        Me.bt_9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_9.Image = CType(resources.GetObject("bt_9.Image"), System.Drawing.Image)
        Me.bt_9.Location = New System.Drawing.Point(572, 69)
        Me.bt_9.Name = "bt_9"
        Me.bt_9.Size = New System.Drawing.Size(39, 39)
        Me.bt_9.TabIndex = 19
        Me.bt_9.UseVisualStyleBackColor = True
        '
        'bt_10
        '
        Me.bt_10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_10.Image = CType(resources.GetObject("bt_10.Image"), System.Drawing.Image)
        Me.bt_10.Location = New System.Drawing.Point(642, 5)
        Me.bt_10.Name = "bt_10"
        Me.bt_10.Size = New System.Drawing.Size(33, 33)
        Me.bt_10.TabIndex = 13
        Me.bt_10.UseVisualStyleBackColor = True
        '
        'bt_8
        '
        Me.bt_8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_8.Image = CType(resources.GetObject("bt_8.Image"), System.Drawing.Image)
        Me.bt_8.Location = New System.Drawing.Point(577, 143)
        Me.bt_8.Name = "bt_8"
        Me.bt_8.Size = New System.Drawing.Size(29, 29)
        Me.bt_8.TabIndex = 18
        Me.bt_8.UseVisualStyleBackColor = True
        '
        'bt_6
        '
        Me.bt_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_6.Image = CType(resources.GetObject("bt_6.Image"), System.Drawing.Image)
        Me.bt_6.Location = New System.Drawing.Point(646, 74)
        Me.bt_6.Name = "bt_6"
        Me.bt_6.Size = New System.Drawing.Size(29, 29)
        Me.bt_6.TabIndex = 17
        Me.bt_6.UseVisualStyleBackColor = True
        '
        'bt_1
        '
        Me.bt_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_1.Image = CType(resources.GetObject("bt_1.Image"), System.Drawing.Image)
        Me.bt_1.Location = New System.Drawing.Point(577, 5)
        Me.bt_1.Name = "bt_1"
        Me.bt_1.Size = New System.Drawing.Size(29, 29)
        Me.bt_1.TabIndex = 16
        Me.bt_1.UseVisualStyleBackColor = True
        '
        'bt_4
        '
        Me.bt_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_4.Image = CType(resources.GetObject("bt_4.Image"), System.Drawing.Image)
        Me.bt_4.Location = New System.Drawing.Point(540, 72)
        Me.bt_4.Name = "bt_4"
        Me.bt_4.Size = New System.Drawing.Size(29, 33)
        Me.bt_4.TabIndex = 11
        Me.bt_4.UseVisualStyleBackColor = True
        '
        'bt_3
        '
        Me.bt_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_3.Image = CType(resources.GetObject("bt_3.Image"), System.Drawing.Image)
        Me.bt_3.Location = New System.Drawing.Point(508, 74)
        Me.bt_3.Name = "bt_3"
        Me.bt_3.Size = New System.Drawing.Size(29, 29)
        Me.bt_3.TabIndex = 15
        Me.bt_3.UseVisualStyleBackColor = True
        '
        'bt_5
        '
        Me.bt_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_5.Image = CType(resources.GetObject("bt_5.Image"), System.Drawing.Image)
        Me.bt_5.Location = New System.Drawing.Point(614, 72)
        Me.bt_5.Name = "bt_5"
        Me.bt_5.Size = New System.Drawing.Size(29, 33)
        Me.bt_5.TabIndex = 12
        Me.bt_5.UseVisualStyleBackColor = True
        '
        'bt_7
        '
        Me.bt_7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_7.Image = CType(resources.GetObject("bt_7.Image"), System.Drawing.Image)
        Me.bt_7.Location = New System.Drawing.Point(575, 111)
        Me.bt_7.Name = "bt_7"
        Me.bt_7.Size = New System.Drawing.Size(33, 29)
        Me.bt_7.TabIndex = 14
        Me.bt_7.UseVisualStyleBackColor = True
        '
        'bt_2
        '
        Me.bt_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_2.Image = CType(resources.GetObject("bt_2.Image"), System.Drawing.Image)
        Me.bt_2.Location = New System.Drawing.Point(575, 37)
        Me.bt_2.Name = "bt_2"
        Me.bt_2.Size = New System.Drawing.Size(33, 29)
        Me.bt_2.TabIndex = 13
        Me.bt_2.UseVisualStyleBackColor = True
        '
        'c_dirX
        '
        Me.c_dirX.ContextMenuStrip = Me.ContextMenuStrip1
        Me.c_dirX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_dirX.Location = New System.Drawing.Point(0, 0)
        Me.c_dirX.MinimumSize = New System.Drawing.Size(4, 4)
        Me.c_dirX.Name = "c_dirX"
        Me.c_dirX.Size = New System.Drawing.Size(678, 927)
        Me.c_dirX.TabIndex = 0
        Me.c_dirX.XnaVtrTastiera = 50.0!
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OttimizzaToolStripMenuItem, Me.ToolStripSeparator1, Me.RotazionetastoCentraleToolStripMenuItem, Me.TraslazionetastoCentraleToolStripMenuItem, Me.ToolStripSeparator2, Me.SalvaImmagineToolStripMenuItem, Me.ToolStripSeparator3, Me.Chiudi3DToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(208, 132)
        '
        'OttimizzaToolStripMenuItem
        '
        Me.OttimizzaToolStripMenuItem.Image = CType(resources.GetObject("OttimizzaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OttimizzaToolStripMenuItem.Name = "OttimizzaToolStripMenuItem"
        Me.OttimizzaToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OttimizzaToolStripMenuItem.Text = "Ottimizza"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(204, 6)
        '
        'RotazionetastoCentraleToolStripMenuItem
        '
        Me.RotazionetastoCentraleToolStripMenuItem.Image = CType(resources.GetObject("RotazionetastoCentraleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RotazionetastoCentraleToolStripMenuItem.Name = "RotazionetastoCentraleToolStripMenuItem"
        Me.RotazionetastoCentraleToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.RotazionetastoCentraleToolStripMenuItem.Text = "Rotazione (tasto centrale)"
        '
        'TraslazionetastoCentraleToolStripMenuItem
        '
        Me.TraslazionetastoCentraleToolStripMenuItem.Image = CType(resources.GetObject("TraslazionetastoCentraleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TraslazionetastoCentraleToolStripMenuItem.Name = "TraslazionetastoCentraleToolStripMenuItem"
        Me.TraslazionetastoCentraleToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.TraslazionetastoCentraleToolStripMenuItem.Text = "Traslazione (tasto centrale)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(204, 6)
        '
        'SalvaImmagineToolStripMenuItem
        '
        Me.SalvaImmagineToolStripMenuItem.Image = CType(resources.GetObject("SalvaImmagineToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvaImmagineToolStripMenuItem.Name = "SalvaImmagineToolStripMenuItem"
        Me.SalvaImmagineToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.SalvaImmagineToolStripMenuItem.Text = "Salva Immagine"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(204, 6)
        '
        'Chiudi3DToolStripMenuItem
        '
        Me.Chiudi3DToolStripMenuItem.Image = CType(resources.GetObject("Chiudi3DToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Chiudi3DToolStripMenuItem.Name = "Chiudi3DToolStripMenuItem"
        Me.Chiudi3DToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.Chiudi3DToolStripMenuItem.Text = "Chiudi 3D"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cb_render_ogg)
        Me.Panel1.Controls.Add(Me.cb_render)
        Me.Panel1.Controls.Add(Me.CheckBox5)
        Me.Panel1.Controls.Add(Me.p_numero)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(678, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(132, 927)
        Me.Panel1.TabIndex = 1
        '
        'cb_render_ogg
        '
        Me.cb_render_ogg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cb_render_ogg.AutoSize = True
        Me.cb_render_ogg.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cb_render_ogg.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_render_ogg.Checked = True
        Me.cb_render_ogg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_render_ogg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_render_ogg.Location = New System.Drawing.Point(84, 815)
        Me.cb_render_ogg.Name = "cb_render_ogg"
        Me.cb_render_ogg.Size = New System.Drawing.Size(44, 18)
        Me.cb_render_ogg.TabIndex = 20
        Me.cb_render_ogg.Text = "P.D."
        Me.cb_render_ogg.UseVisualStyleBackColor = False
        '
        'cb_render
        '
        Me.cb_render.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cb_render.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cb_render.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_render.Location = New System.Drawing.Point(3, 815)
        Me.cb_render.Name = "cb_render"
        Me.cb_render.Size = New System.Drawing.Size(124, 18)
        Me.cb_render.TabIndex = 18
        Me.cb_render.Text = "Render"
        Me.cb_render.UseVisualStyleBackColor = False
        '
        'CheckBox5
        '
        Me.CheckBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(3, 833)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(81, 18)
        Me.CheckBox5.TabIndex = 17
        Me.CheckBox5.Text = "scelta viste"
        Me.CheckBox5.UseVisualStyleBackColor = False
        '
        'p_numero
        '
        Me.p_numero.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.p_numero.BackColor = System.Drawing.Color.Transparent
        Me.p_numero.Controls.Add(Me.CheckBox3)
        Me.p_numero.Controls.Add(Me.Label8)
        Me.p_numero.Controls.Add(Me.c_nm)
        Me.p_numero.Controls.Add(Me.Label9)
        Me.p_numero.Controls.Add(Me.p_meno)
        Me.p_numero.Controls.Add(Me.p_piu)
        Me.p_numero.Location = New System.Drawing.Point(0, 851)
        Me.p_numero.Name = "p_numero"
        Me.p_numero.Size = New System.Drawing.Size(128, 43)
        Me.p_numero.TabIndex = 15
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(104, 23)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 16
        Me.CheckBox3.UseVisualStyleBackColor = False
        Me.CheckBox3.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 12)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "(numero elementi visualizzati)"
        '
        'c_nm
        '
        Me.c_nm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nm.ForeColor = System.Drawing.Color.Black
        Me.c_nm.Location = New System.Drawing.Point(33, 20)
        Me.c_nm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_nm.Name = "c_nm"
        Me.c_nm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Forza, 1.0R)
        Me.c_nm.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_nm.NumValore = 4.0R
        Me.c_nm.Size = New System.Drawing.Size(27, 20)
        Me.c_nm.TabIndex = 55
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 14)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "n° ="
        '
        'p_meno
        '
        Me.p_meno.BackgroundImage = CType(resources.GetObject("p_meno.BackgroundImage"), System.Drawing.Image)
        Me.p_meno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.p_meno.Location = New System.Drawing.Point(59, 30)
        Me.p_meno.Name = "p_meno"
        Me.p_meno.Size = New System.Drawing.Size(18, 10)
        Me.p_meno.TabIndex = 66
        '
        'p_piu
        '
        Me.p_piu.BackgroundImage = CType(resources.GetObject("p_piu.BackgroundImage"), System.Drawing.Image)
        Me.p_piu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.p_piu.Location = New System.Drawing.Point(58, 20)
        Me.p_piu.Name = "p_piu"
        Me.p_piu.Size = New System.Drawing.Size(18, 10)
        Me.p_piu.TabIndex = 65
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 217)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(124, 50)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sfondo"
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.BackColor = System.Drawing.Color.White
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(71, 16)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(29, 29)
        Me.Button10.TabIndex = 10
        Me.Button10.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(9, 21)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(56, 18)
        Me.CheckBox2.TabIndex = 9
        Me.CheckBox2.Text = "colore"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(27, 897)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(85, 25)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "       Chiudi 3D"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.cb_vistaMan)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.Button6)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(3, 105)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(124, 109)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Mouse "
        '
        'cb_vistaMan
        '
        Me.cb_vistaMan.AutoSize = True
        Me.cb_vistaMan.BackColor = System.Drawing.Color.Transparent
        Me.cb_vistaMan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_vistaMan.Location = New System.Drawing.Point(20, 91)
        Me.cb_vistaMan.Name = "cb_vistaMan"
        Me.cb_vistaMan.Size = New System.Drawing.Size(83, 18)
        Me.cb_vistaMan.TabIndex = 9
        Me.cb_vistaMan.Text = "menu azioni"
        Me.cb_vistaMan.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(67, 53)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(37, 37)
        Me.Button4.TabIndex = 2
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(24, 53)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(37, 37)
        Me.Button6.TabIndex = 0
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 47)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "comandi Tasto Centrale Mouse (assegnabili anche tramite ""barra spazio"")"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.cb_luci_dir)
        Me.GroupBox3.Controls.Add(Me.cb_luci)
        Me.GroupBox3.Controls.Add(Me.cb_riv)
        Me.GroupBox3.Controls.Add(Me.cb_dent_ing)
        Me.GroupBox3.Controls.Add(Me.cb_dent_ing_trasp)
        Me.GroupBox3.Controls.Add(Me.cb_arm_pieni)
        Me.GroupBox3.Controls.Add(Me.cb_arm)
        Me.GroupBox3.Controls.Add(Me.cb_dent)
        Me.GroupBox3.Controls.Add(Me.cb_tir)
        Me.GroupBox3.Controls.Add(Me.cb_pali)
        Me.GroupBox3.Controls.Add(Me.cb_car)
        Me.GroupBox3.Controls.Add(Me.cb_ter_falda)
        Me.GroupBox3.Controls.Add(Me.cb_ter_vertici)
        Me.GroupBox3.Controls.Add(Me.cb_ter_trasp)
        Me.GroupBox3.Controls.Add(Me.cb_ter)
        Me.GroupBox3.Controls.Add(Me.cb_ter_linee)
        Me.GroupBox3.Controls.Add(Me.cb_fond_ingombri_trasp)
        Me.GroupBox3.Controls.Add(Me.cb_muro_ingombri_trasp)
        Me.GroupBox3.Controls.Add(Me.cb_muro_piani)
        Me.GroupBox3.Controls.Add(Me.cb_magr)
        Me.GroupBox3.Controls.Add(Me.cb_magr_vertici)
        Me.GroupBox3.Controls.Add(Me.cb_magr_ingombri)
        Me.GroupBox3.Controls.Add(Me.cb_fond)
        Me.GroupBox3.Controls.Add(Me.cb_fond_vertici)
        Me.GroupBox3.Controls.Add(Me.cb_fond_ingombri)
        Me.GroupBox3.Controls.Add(Me.cb_muro)
        Me.GroupBox3.Controls.Add(Me.cb_luci_amb)
        Me.GroupBox3.Controls.Add(Me.cb_assi)
        Me.GroupBox3.Controls.Add(Me.cb_muro_vertici)
        Me.GroupBox3.Controls.Add(Me.cb_muro_ingombri)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 271)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(124, 511)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Visualizza"
        '
        'cb_luci_dir
        '
        Me.cb_luci_dir.AutoSize = True
        Me.cb_luci_dir.BackColor = System.Drawing.Color.Transparent
        Me.cb_luci_dir.Checked = True
        Me.cb_luci_dir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_luci_dir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_luci_dir.Location = New System.Drawing.Point(13, 61)
        Me.cb_luci_dir.Name = "cb_luci_dir"
        Me.cb_luci_dir.Size = New System.Drawing.Size(65, 18)
        Me.cb_luci_dir.TabIndex = 63
        Me.cb_luci_dir.Text = "Riflesse"
        Me.cb_luci_dir.UseVisualStyleBackColor = False
        '
        'cb_luci
        '
        Me.cb_luci.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_luci.Checked = True
        Me.cb_luci.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_luci.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_luci.Location = New System.Drawing.Point(8, 28)
        Me.cb_luci.Name = "cb_luci"
        Me.cb_luci.Size = New System.Drawing.Size(116, 18)
        Me.cb_luci.TabIndex = 62
        Me.cb_luci.Text = "Luci"
        Me.cb_luci.UseVisualStyleBackColor = False
        '
        'cb_riv
        '
        Me.cb_riv.AutoSize = True
        Me.cb_riv.BackColor = System.Drawing.Color.Transparent
        Me.cb_riv.Checked = True
        Me.cb_riv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_riv.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_riv.Location = New System.Drawing.Point(13, 124)
        Me.cb_riv.Name = "cb_riv"
        Me.cb_riv.Size = New System.Drawing.Size(80, 16)
        Me.cb_riv.TabIndex = 60
        Me.cb_riv.Text = "Rivestimento"
        Me.cb_riv.UseVisualStyleBackColor = False
        '
        'cb_dent_ing
        '
        Me.cb_dent_ing.AutoSize = True
        Me.cb_dent_ing.BackColor = System.Drawing.Color.Transparent
        Me.cb_dent_ing.Checked = True
        Me.cb_dent_ing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_dent_ing.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_dent_ing.Location = New System.Drawing.Point(13, 354)
        Me.cb_dent_ing.Name = "cb_dent_ing"
        Me.cb_dent_ing.Size = New System.Drawing.Size(60, 16)
        Me.cb_dent_ing.TabIndex = 59
        Me.cb_dent_ing.Text = "Ingombri"
        Me.cb_dent_ing.UseVisualStyleBackColor = False
        '
        'cb_dent_ing_trasp
        '
        Me.cb_dent_ing_trasp.AutoSize = True
        Me.cb_dent_ing_trasp.BackColor = System.Drawing.Color.Transparent
        Me.cb_dent_ing_trasp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_dent_ing_trasp.Location = New System.Drawing.Point(18, 370)
        Me.cb_dent_ing_trasp.Name = "cb_dent_ing_trasp"
        Me.cb_dent_ing_trasp.Size = New System.Drawing.Size(73, 16)
        Me.cb_dent_ing_trasp.TabIndex = 58
        Me.cb_dent_ing_trasp.Text = "Trasparente"
        Me.cb_dent_ing_trasp.UseVisualStyleBackColor = False
        '
        'cb_arm_pieni
        '
        Me.cb_arm_pieni.AutoSize = True
        Me.cb_arm_pieni.BackColor = System.Drawing.Color.Transparent
        Me.cb_arm_pieni.Checked = True
        Me.cb_arm_pieni.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_arm_pieni.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_arm_pieni.Location = New System.Drawing.Point(18, 253)
        Me.cb_arm_pieni.Name = "cb_arm_pieni"
        Me.cb_arm_pieni.Size = New System.Drawing.Size(66, 16)
        Me.cb_arm_pieni.TabIndex = 57
        Me.cb_arm_pieni.Text = "Ferri Pieni"
        Me.cb_arm_pieni.UseVisualStyleBackColor = False
        '
        'cb_arm
        '
        Me.cb_arm.BackColor = System.Drawing.Color.LightBlue
        Me.cb_arm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cb_arm.Location = New System.Drawing.Point(8, 237)
        Me.cb_arm.Name = "cb_arm"
        Me.cb_arm.Size = New System.Drawing.Size(114, 18)
        Me.cb_arm.TabIndex = 56
        Me.cb_arm.Text = "Armatura"
        Me.cb_arm.UseVisualStyleBackColor = False
        '
        'cb_dent
        '
        Me.cb_dent.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_dent.Checked = True
        Me.cb_dent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_dent.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_dent.Location = New System.Drawing.Point(8, 337)
        Me.cb_dent.Name = "cb_dent"
        Me.cb_dent.Size = New System.Drawing.Size(114, 18)
        Me.cb_dent.TabIndex = 55
        Me.cb_dent.Text = "Dente"
        Me.cb_dent.UseVisualStyleBackColor = False
        '
        'cb_tir
        '
        Me.cb_tir.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_tir.Checked = True
        Me.cb_tir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_tir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_tir.Location = New System.Drawing.Point(8, 483)
        Me.cb_tir.Name = "cb_tir"
        Me.cb_tir.Size = New System.Drawing.Size(114, 18)
        Me.cb_tir.TabIndex = 54
        Me.cb_tir.Text = "Tiranti/Vinc."
        Me.cb_tir.UseVisualStyleBackColor = False
        '
        'cb_pali
        '
        Me.cb_pali.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_pali.Checked = True
        Me.cb_pali.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_pali.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_pali.Location = New System.Drawing.Point(8, 317)
        Me.cb_pali.Name = "cb_pali"
        Me.cb_pali.Size = New System.Drawing.Size(114, 18)
        Me.cb_pali.TabIndex = 53
        Me.cb_pali.Text = "Pali"
        Me.cb_pali.UseVisualStyleBackColor = False
        '
        'cb_car
        '
        Me.cb_car.BackColor = System.Drawing.Color.Thistle
        Me.cb_car.Checked = True
        Me.cb_car.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_car.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_car.Location = New System.Drawing.Point(8, 465)
        Me.cb_car.Name = "cb_car"
        Me.cb_car.Size = New System.Drawing.Size(114, 18)
        Me.cb_car.TabIndex = 52
        Me.cb_car.Text = "Carichi"
        Me.cb_car.UseVisualStyleBackColor = False
        '
        'cb_ter_falda
        '
        Me.cb_ter_falda.AutoSize = True
        Me.cb_ter_falda.BackColor = System.Drawing.Color.Transparent
        Me.cb_ter_falda.Checked = True
        Me.cb_ter_falda.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ter_falda.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ter_falda.Location = New System.Drawing.Point(13, 446)
        Me.cb_ter_falda.Name = "cb_ter_falda"
        Me.cb_ter_falda.Size = New System.Drawing.Size(47, 16)
        Me.cb_ter_falda.TabIndex = 51
        Me.cb_ter_falda.Text = "Falda"
        Me.cb_ter_falda.UseVisualStyleBackColor = False
        '
        'cb_ter_vertici
        '
        Me.cb_ter_vertici.AutoSize = True
        Me.cb_ter_vertici.BackColor = System.Drawing.Color.Transparent
        Me.cb_ter_vertici.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ter_vertici.Location = New System.Drawing.Point(13, 432)
        Me.cb_ter_vertici.Name = "cb_ter_vertici"
        Me.cb_ter_vertici.Size = New System.Drawing.Size(50, 16)
        Me.cb_ter_vertici.TabIndex = 50
        Me.cb_ter_vertici.Text = "Vertici"
        Me.cb_ter_vertici.UseVisualStyleBackColor = False
        '
        'cb_ter_trasp
        '
        Me.cb_ter_trasp.AutoSize = True
        Me.cb_ter_trasp.BackColor = System.Drawing.Color.Transparent
        Me.cb_ter_trasp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ter_trasp.Location = New System.Drawing.Point(13, 418)
        Me.cb_ter_trasp.Name = "cb_ter_trasp"
        Me.cb_ter_trasp.Size = New System.Drawing.Size(73, 16)
        Me.cb_ter_trasp.TabIndex = 49
        Me.cb_ter_trasp.Text = "Trasparente"
        Me.cb_ter_trasp.UseVisualStyleBackColor = False
        '
        'cb_ter
        '
        Me.cb_ter.BackColor = System.Drawing.Color.Wheat
        Me.cb_ter.Checked = True
        Me.cb_ter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ter.Location = New System.Drawing.Point(8, 386)
        Me.cb_ter.Name = "cb_ter"
        Me.cb_ter.Size = New System.Drawing.Size(114, 18)
        Me.cb_ter.TabIndex = 48
        Me.cb_ter.Text = "Terreno"
        Me.cb_ter.UseVisualStyleBackColor = False
        '
        'cb_ter_linee
        '
        Me.cb_ter_linee.AutoSize = True
        Me.cb_ter_linee.BackColor = System.Drawing.Color.Transparent
        Me.cb_ter_linee.Checked = True
        Me.cb_ter_linee.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ter_linee.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ter_linee.Location = New System.Drawing.Point(13, 403)
        Me.cb_ter_linee.Name = "cb_ter_linee"
        Me.cb_ter_linee.Size = New System.Drawing.Size(46, 16)
        Me.cb_ter_linee.TabIndex = 47
        Me.cb_ter_linee.Text = "Linee"
        Me.cb_ter_linee.UseVisualStyleBackColor = False
        '
        'cb_fond_ingombri_trasp
        '
        Me.cb_fond_ingombri_trasp.AutoSize = True
        Me.cb_fond_ingombri_trasp.BackColor = System.Drawing.Color.Transparent
        Me.cb_fond_ingombri_trasp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_fond_ingombri_trasp.Location = New System.Drawing.Point(18, 220)
        Me.cb_fond_ingombri_trasp.Name = "cb_fond_ingombri_trasp"
        Me.cb_fond_ingombri_trasp.Size = New System.Drawing.Size(73, 16)
        Me.cb_fond_ingombri_trasp.TabIndex = 45
        Me.cb_fond_ingombri_trasp.Text = "Trasparente"
        Me.cb_fond_ingombri_trasp.UseVisualStyleBackColor = False
        '
        'cb_muro_ingombri_trasp
        '
        Me.cb_muro_ingombri_trasp.AutoSize = True
        Me.cb_muro_ingombri_trasp.BackColor = System.Drawing.Color.Transparent
        Me.cb_muro_ingombri_trasp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_muro_ingombri_trasp.Location = New System.Drawing.Point(18, 154)
        Me.cb_muro_ingombri_trasp.Name = "cb_muro_ingombri_trasp"
        Me.cb_muro_ingombri_trasp.Size = New System.Drawing.Size(73, 16)
        Me.cb_muro_ingombri_trasp.TabIndex = 44
        Me.cb_muro_ingombri_trasp.Text = "Trasparente"
        Me.cb_muro_ingombri_trasp.UseVisualStyleBackColor = False
        '
        'cb_muro_piani
        '
        Me.cb_muro_piani.AutoSize = True
        Me.cb_muro_piani.BackColor = System.Drawing.Color.Transparent
        Me.cb_muro_piani.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_muro_piani.Location = New System.Drawing.Point(13, 109)
        Me.cb_muro_piani.Name = "cb_muro_piani"
        Me.cb_muro_piani.Size = New System.Drawing.Size(44, 16)
        Me.cb_muro_piani.TabIndex = 43
        Me.cb_muro_piani.Text = "Piani"
        Me.cb_muro_piani.UseVisualStyleBackColor = False
        '
        'cb_magr
        '
        Me.cb_magr.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_magr.Checked = True
        Me.cb_magr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_magr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_magr.Location = New System.Drawing.Point(8, 270)
        Me.cb_magr.Name = "cb_magr"
        Me.cb_magr.Size = New System.Drawing.Size(114, 18)
        Me.cb_magr.TabIndex = 42
        Me.cb_magr.Text = "Magrone"
        Me.cb_magr.UseVisualStyleBackColor = False
        '
        'cb_magr_vertici
        '
        Me.cb_magr_vertici.AutoSize = True
        Me.cb_magr_vertici.BackColor = System.Drawing.Color.Transparent
        Me.cb_magr_vertici.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_magr_vertici.Location = New System.Drawing.Point(13, 287)
        Me.cb_magr_vertici.Name = "cb_magr_vertici"
        Me.cb_magr_vertici.Size = New System.Drawing.Size(50, 16)
        Me.cb_magr_vertici.TabIndex = 41
        Me.cb_magr_vertici.Text = "Vertici"
        Me.cb_magr_vertici.UseVisualStyleBackColor = False
        '
        'cb_magr_ingombri
        '
        Me.cb_magr_ingombri.AutoSize = True
        Me.cb_magr_ingombri.BackColor = System.Drawing.Color.Transparent
        Me.cb_magr_ingombri.Checked = True
        Me.cb_magr_ingombri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_magr_ingombri.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_magr_ingombri.Location = New System.Drawing.Point(13, 302)
        Me.cb_magr_ingombri.Name = "cb_magr_ingombri"
        Me.cb_magr_ingombri.Size = New System.Drawing.Size(60, 16)
        Me.cb_magr_ingombri.TabIndex = 40
        Me.cb_magr_ingombri.Text = "Ingombri"
        Me.cb_magr_ingombri.UseVisualStyleBackColor = False
        '
        'cb_fond
        '
        Me.cb_fond.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_fond.Checked = True
        Me.cb_fond.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_fond.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_fond.Location = New System.Drawing.Point(8, 171)
        Me.cb_fond.Name = "cb_fond"
        Me.cb_fond.Size = New System.Drawing.Size(114, 18)
        Me.cb_fond.TabIndex = 39
        Me.cb_fond.Text = "Fondazione"
        Me.cb_fond.UseVisualStyleBackColor = False
        '
        'cb_fond_vertici
        '
        Me.cb_fond_vertici.AutoSize = True
        Me.cb_fond_vertici.BackColor = System.Drawing.Color.Transparent
        Me.cb_fond_vertici.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_fond_vertici.Location = New System.Drawing.Point(13, 188)
        Me.cb_fond_vertici.Name = "cb_fond_vertici"
        Me.cb_fond_vertici.Size = New System.Drawing.Size(50, 16)
        Me.cb_fond_vertici.TabIndex = 38
        Me.cb_fond_vertici.Text = "Vertici"
        Me.cb_fond_vertici.UseVisualStyleBackColor = False
        '
        'cb_fond_ingombri
        '
        Me.cb_fond_ingombri.AutoSize = True
        Me.cb_fond_ingombri.BackColor = System.Drawing.Color.Transparent
        Me.cb_fond_ingombri.Checked = True
        Me.cb_fond_ingombri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_fond_ingombri.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_fond_ingombri.Location = New System.Drawing.Point(13, 205)
        Me.cb_fond_ingombri.Name = "cb_fond_ingombri"
        Me.cb_fond_ingombri.Size = New System.Drawing.Size(60, 16)
        Me.cb_fond_ingombri.TabIndex = 37
        Me.cb_fond_ingombri.Text = "Ingombri"
        Me.cb_fond_ingombri.UseVisualStyleBackColor = False
        '
        'cb_muro
        '
        Me.cb_muro.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_muro.Checked = True
        Me.cb_muro.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_muro.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_muro.Location = New System.Drawing.Point(8, 77)
        Me.cb_muro.Name = "cb_muro"
        Me.cb_muro.Size = New System.Drawing.Size(116, 18)
        Me.cb_muro.TabIndex = 36
        Me.cb_muro.Text = "Muro"
        Me.cb_muro.UseVisualStyleBackColor = False
        '
        'cb_luci_amb
        '
        Me.cb_luci_amb.AutoSize = True
        Me.cb_luci_amb.BackColor = System.Drawing.Color.Transparent
        Me.cb_luci_amb.Checked = True
        Me.cb_luci_amb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_luci_amb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_luci_amb.Location = New System.Drawing.Point(13, 46)
        Me.cb_luci_amb.Name = "cb_luci_amb"
        Me.cb_luci_amb.Size = New System.Drawing.Size(61, 18)
        Me.cb_luci_amb.TabIndex = 35
        Me.cb_luci_amb.Text = "Diffuse"
        Me.cb_luci_amb.UseVisualStyleBackColor = False
        '
        'cb_assi
        '
        Me.cb_assi.AutoSize = True
        Me.cb_assi.BackColor = System.Drawing.Color.Transparent
        Me.cb_assi.Checked = True
        Me.cb_assi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_assi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_assi.Location = New System.Drawing.Point(8, 12)
        Me.cb_assi.Name = "cb_assi"
        Me.cb_assi.Size = New System.Drawing.Size(78, 18)
        Me.cb_assi.TabIndex = 34
        Me.cb_assi.Text = "Assi X,Y,Z"
        Me.cb_assi.UseVisualStyleBackColor = False
        '
        'cb_muro_vertici
        '
        Me.cb_muro_vertici.AutoSize = True
        Me.cb_muro_vertici.BackColor = System.Drawing.Color.Transparent
        Me.cb_muro_vertici.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_muro_vertici.Location = New System.Drawing.Point(13, 94)
        Me.cb_muro_vertici.Name = "cb_muro_vertici"
        Me.cb_muro_vertici.Size = New System.Drawing.Size(50, 16)
        Me.cb_muro_vertici.TabIndex = 31
        Me.cb_muro_vertici.Text = "Vertici"
        Me.cb_muro_vertici.UseVisualStyleBackColor = False
        '
        'cb_muro_ingombri
        '
        Me.cb_muro_ingombri.AutoSize = True
        Me.cb_muro_ingombri.BackColor = System.Drawing.Color.Transparent
        Me.cb_muro_ingombri.Checked = True
        Me.cb_muro_ingombri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_muro_ingombri.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_muro_ingombri.Location = New System.Drawing.Point(13, 139)
        Me.cb_muro_ingombri.Name = "cb_muro_ingombri"
        Me.cb_muro_ingombri.Size = New System.Drawing.Size(60, 16)
        Me.cb_muro_ingombri.TabIndex = 30
        Me.cb_muro_ingombri.Text = "Ingombri"
        Me.cb_muro_ingombri.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Button8)
        Me.GroupBox2.Controls.Add(Me.Button9)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(124, 98)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Vista"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(43, 13)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(38, 38)
        Me.Button7.TabIndex = 5
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(82, 13)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(38, 38)
        Me.Button8.TabIndex = 4
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(4, 13)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(38, 38)
        Me.Button9.TabIndex = 3
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(43, 54)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 38)
        Me.Button1.TabIndex = 2
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(82, 54)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(38, 38)
        Me.Button3.TabIndex = 1
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(5, 54)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(38, 38)
        Me.Button2.TabIndex = 0
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 50
        '
        'Vista3D
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(810, 927)
        Me.Controls.Add(Me.p_3D)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Vista3D"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Vista 3D"
        Me.p_3D.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.p_viste.ResumeLayout(False)
        Me.p_viste.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.p_numero.ResumeLayout(False)
        Me.p_numero.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
