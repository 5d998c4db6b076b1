Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'cb_albero
        '
        Me.cb_albero.ShowLines = False
        Me.cb_albero.ShowNodeToolTips = True
        Me.cb_albero.ShowPlusMinus = False
        Me.cb_albero.ShowRootLines = False
        Me.cb_albero.Size = New System.Drawing.Size(200, 398)
        Me.cb_albero.TabIndex = 154
        '
        'cad_principale
        '
        Me.cad_principale.AllowDrop = True
        Me.cad_principale.BackColor = System.Drawing.Color.White
        Me.cad_principale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cad_principale.CadMarginiColoreSfondo = System.Drawing.SystemColors.ControlLight
        Me.cad_principale.CadMarginiPixel = 15
        Me.cad_principale.CadModoMargini = MideVan.CtrMiniCad.ModoMargini.Normali
        Me.cad_principale.CadNodiDistanza = 15
        Me.cad_principale.CadSoloLimitiTZ = False
        Me.cad_principale.CadTrappolaDistanza = 15
        Me.cad_principale.ContextMenuStrip = Me.menu_mouse
        Me.cad_principale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cad_principale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cad_principale.Location = New System.Drawing.Point(0, 0)
        Me.cad_principale.Margin = New System.Windows.Forms.Padding(4)
        Me.cad_principale.Name = "cad_principale"
        Me.cad_principale.Size = New System.Drawing.Size(760, 947)
        Me.cad_principale.TabIndex = 1
        '
        'menu_mouse
        '
        Me.menu_mouse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menu_mouse.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OttimizzaToolStripMenuItem, Me.ToolStripSeparator3, Me.ZoomFinestraToolStripMenuItem, Me.ZoomInversoToolStripMenuItem, Me.SpostaToolStripMenuItem, Me.ToolStripSeparator5, Me.MisuraDistanzaToolStripMenuItem, Me.MisuraAreaToolStripMenuItem, Me.cm_sep, Me.cm_concioElim, Me.ToolStripSeparator7, Me.RidisegnaToolStripMenuItem, Me.cm_funzAnnulla, Me.cm_chiudiFunz, Me.cm_ultimaF_b, Me.cm_ultimaF})
        Me.menu_mouse.Name = "ContextMenuStrip1"
        Me.menu_mouse.Size = New System.Drawing.Size(191, 276)
        '
        'OttimizzaToolStripMenuItem
        '
        Me.OttimizzaToolStripMenuItem.Image = CType(resources.GetObject("OttimizzaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OttimizzaToolStripMenuItem.Name = "OttimizzaToolStripMenuItem"
        Me.OttimizzaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OttimizzaToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.OttimizzaToolStripMenuItem.Text = "Ottimizza"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(187, 6)
        '
        'ZoomFinestraToolStripMenuItem
        '
        Me.ZoomFinestraToolStripMenuItem.Image = CType(resources.GetObject("ZoomFinestraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZoomFinestraToolStripMenuItem.Name = "ZoomFinestraToolStripMenuItem"
        Me.ZoomFinestraToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.ZoomFinestraToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ZoomFinestraToolStripMenuItem.Text = "Zoom Finestra"
        '
        'ZoomInversoToolStripMenuItem
        '
        Me.ZoomInversoToolStripMenuItem.Image = CType(resources.GetObject("ZoomInversoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZoomInversoToolStripMenuItem.Name = "ZoomInversoToolStripMenuItem"
        Me.ZoomInversoToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ZoomInversoToolStripMenuItem.Text = "Zoom Inverso"
        '
        'SpostaToolStripMenuItem
        '
        Me.SpostaToolStripMenuItem.Image = CType(resources.GetObject("SpostaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpostaToolStripMenuItem.Name = "SpostaToolStripMenuItem"
        Me.SpostaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SpostaToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SpostaToolStripMenuItem.Text = "Sposta"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(187, 6)
        '
        'MisuraDistanzaToolStripMenuItem
        '
        Me.MisuraDistanzaToolStripMenuItem.Image = CType(resources.GetObject("MisuraDistanzaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MisuraDistanzaToolStripMenuItem.Name = "MisuraDistanzaToolStripMenuItem"
        Me.MisuraDistanzaToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.MisuraDistanzaToolStripMenuItem.Text = "Misura Distanza"
        '
        'MisuraAreaToolStripMenuItem
        '
        Me.MisuraAreaToolStripMenuItem.Image = CType(resources.GetObject("MisuraAreaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MisuraAreaToolStripMenuItem.Name = "MisuraAreaToolStripMenuItem"
        Me.MisuraAreaToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.MisuraAreaToolStripMenuItem.Text = "Misura Area"
        '
        'cm_sep
        '
        Me.cm_sep.Name = "cm_sep"
        Me.cm_sep.Size = New System.Drawing.Size(187, 6)
        '
        'cm_concioElim
        '
        Me.cm_concioElim.Image = CType(resources.GetObject("cm_concioElim.Image"), System.Drawing.Image)
        Me.cm_concioElim.Name = "cm_concioElim"
        Me.cm_concioElim.Size = New System.Drawing.Size(190, 22)
        Me.cm_concioElim.Text = "Elimina Concio"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(187, 6)
        '
        'RidisegnaToolStripMenuItem
        '
        Me.RidisegnaToolStripMenuItem.Image = CType(resources.GetObject("RidisegnaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RidisegnaToolStripMenuItem.Name = "RidisegnaToolStripMenuItem"
        Me.RidisegnaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RidisegnaToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.RidisegnaToolStripMenuItem.Text = "Ridisegna"
        '
        'cm_funzAnnulla
        '
        Me.cm_funzAnnulla.Image = CType(resources.GetObject("cm_funzAnnulla.Image"), System.Drawing.Image)
        Me.cm_funzAnnulla.Name = "cm_funzAnnulla"
        Me.cm_funzAnnulla.Size = New System.Drawing.Size(190, 22)
        Me.cm_funzAnnulla.Text = "Annulla Funzione  - ESC"
        '
        'cm_chiudiFunz
        '
        Me.cm_chiudiFunz.Image = CType(resources.GetObject("cm_chiudiFunz.Image"), System.Drawing.Image)
        Me.cm_chiudiFunz.Name = "cm_chiudiFunz"
        Me.cm_chiudiFunz.Size = New System.Drawing.Size(190, 22)
        Me.cm_chiudiFunz.Text = "Chiudi Funzione"
        '
        'cm_ultimaF_b
        '
        Me.cm_ultimaF_b.Name = "cm_ultimaF_b"
        Me.cm_ultimaF_b.Size = New System.Drawing.Size(187, 6)
        Me.cm_ultimaF_b.Visible = False
        '
        'cm_ultimaF
        '
        Me.cm_ultimaF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cm_ultimaZun})
        Me.cm_ultimaF.Image = CType(resources.GetObject("cm_ultimaF.Image"), System.Drawing.Image)
        Me.cm_ultimaF.Name = "cm_ultimaF"
        Me.cm_ultimaF.Size = New System.Drawing.Size(190, 22)
        Me.cm_ultimaF.Text = "ripeti..."
        Me.cm_ultimaF.Visible = False
        '
        'cm_ultimaZun
        '
        Me.cm_ultimaZun.Image = CType(resources.GetObject("cm_ultimaZun.Image"), System.Drawing.Image)
        Me.cm_ultimaZun.Name = "cm_ultimaZun"
        Me.cm_ultimaZun.Size = New System.Drawing.Size(86, 22)
        Me.cm_ultimaZun.Text = "---"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel26)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label207)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button7)
        Me.SplitContainer2.Panel1.Controls.Add(Me.p_vis_3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label114)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button9)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label126)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cb_vis_prospetto)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button19)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cb_vis_pianta)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button18)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label115)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cb_vis_sezione)
        Me.SplitContainer2.Panel1.Controls.Add(Me.p_vis_0)
        Me.SplitContainer2.Panel1.Controls.Add(Me.p_vis_1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.p_vis_2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer2.Size = New System.Drawing.Size(360, 947)
        Me.SplitContainer2.SplitterDistance = 130
        Me.SplitContainer2.TabIndex = 1
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel26.Controls.Add(Me.Label208)
        Me.Panel26.Controls.Add(Me.c_int_vis)
        Me.Panel26.Controls.Add(Me.Label217)
        Me.Panel26.Location = New System.Drawing.Point(227, 78)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(97, 43)
        Me.Panel26.TabIndex = 122
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label208.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.Location = New System.Drawing.Point(5, 2)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(82, 12)
        Me.Label208.TabIndex = 54
        Me.Label208.Text = "(interasse modulo)"
        '
        'c_int_vis
        '
        Me.c_int_vis.Enabled = False
        Me.c_int_vis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_int_vis.ForeColor = System.Drawing.Color.Black
        Me.c_int_vis.Location = New System.Drawing.Point(31, 18)
        Me.c_int_vis.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_int_vis.Name = "c_int_vis"
        Me.c_int_vis.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.Generalizzata, 1.0R)
        Me.c_int_vis.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrSmart, 2, 6, -1, 0)
        Me.c_int_vis.NumReadOnly = True
        Me.c_int_vis.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ForeColor
        Me.c_int_vis.NumValore = 100.0R
        Me.c_int_vis.Size = New System.Drawing.Size(48, 20)
        Me.c_int_vis.TabIndex = 52
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.Location = New System.Drawing.Point(10, 21)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(19, 14)
        Me.Label217.TabIndex = 53
        Me.Label217.Text = "I ="
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.BackColor = System.Drawing.Color.Transparent
        Me.Label207.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.Location = New System.Drawing.Point(166, 101)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(40, 24)
        Me.Label207.TabIndex = 120
        Me.Label207.Text = "Risultati" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "completi"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.Location = New System.Drawing.Point(130, 99)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(35, 25)
        Me.Button7.TabIndex = 119
        Me.Button7.Text = "      "
        Me.ToolTip1.SetToolTip(Me.Button7, "Attiva visualizzazione Risultati completi")
        Me.Button7.UseVisualStyleBackColor = False
        '
        'p_vis_3
        '
        Me.p_vis_3.Location = New System.Drawing.Point(115, 104)
        Me.p_vis_3.Name = "p_vis_3"
        Me.p_vis_3.Size = New System.Drawing.Size(16, 16)
        Me.p_vis_3.TabIndex = 121
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(166, 75)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(44, 24)
        Me.Label114.TabIndex = 115
        Me.Label114.Text = "Risultati " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "strutturali"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button9.BackgroundImage = CType(resources.GetObject("Button9.BackgroundImage"), System.Drawing.Image)
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button9.Location = New System.Drawing.Point(130, 75)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(35, 25)
        Me.Button9.TabIndex = 114
        Me.Button9.Text = "      "
        Me.ToolTip1.SetToolTip(Me.Button9, "Attiva visualizzazione Risultati strutturali")
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(59, 105)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(43, 12)
        Me.Label126.TabIndex = 113
        Me.Label126.Text = "Armatura"
        '
        'cb_vis_prospetto
        '
        Me.cb_vis_prospetto.Appearance = System.Windows.Forms.Appearance.Button
        Me.cb_vis_prospetto.BackColor = System.Drawing.Color.White
        Me.cb_vis_prospetto.BackgroundImage = CType(resources.GetObject("cb_vis_prospetto.BackgroundImage"), System.Drawing.Image)
        Me.cb_vis_prospetto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cb_vis_prospetto.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cb_vis_prospetto.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightBlue
        Me.cb_vis_prospetto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cb_vis_prospetto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb_vis_prospetto.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_vis_prospetto.Location = New System.Drawing.Point(219, 3)
        Me.cb_vis_prospetto.Name = "cb_vis_prospetto"
        Me.cb_vis_prospetto.Size = New System.Drawing.Size(105, 70)
        Me.cb_vis_prospetto.TabIndex = 80
        Me.cb_vis_prospetto.Text = "prospetto"
        Me.cb_vis_prospetto.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.cb_vis_prospetto, "attiva la vista di prospetto")
        Me.cb_vis_prospetto.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
        Me.Button19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button19.Image = CType(resources.GetObject("Button19.Image"), System.Drawing.Image)
        Me.Button19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button19.Location = New System.Drawing.Point(23, 99)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(35, 25)
        Me.Button19.TabIndex = 112
        Me.Button19.Text = "      "
        Me.ToolTip1.SetToolTip(Me.Button19, "Attiva visualizzazione default ""Armatura""")
        Me.Button19.UseVisualStyleBackColor = False
        '
        'cb_vis_pianta
        '
        Me.cb_vis_pianta.Appearance = System.Windows.Forms.Appearance.Button
        Me.cb_vis_pianta.BackColor = System.Drawing.Color.White
        Me.cb_vis_pianta.BackgroundImage = CType(resources.GetObject("cb_vis_pianta.BackgroundImage"), System.Drawing.Image)
        Me.cb_vis_pianta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cb_vis_pianta.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cb_vis_pianta.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightBlue
        Me.cb_vis_pianta.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cb_vis_pianta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb_vis_pianta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_vis_pianta.Location = New System.Drawing.Point(112, 3)
        Me.cb_vis_pianta.Name = "cb_vis_pianta"
        Me.cb_vis_pianta.Size = New System.Drawing.Size(105, 70)
        Me.cb_vis_pianta.TabIndex = 78
        Me.cb_vis_pianta.Text = "pianta"
        Me.cb_vis_pianta.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.cb_vis_pianta, "attiva la vista in pianta")
        Me.cb_vis_pianta.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button18.Image = CType(resources.GetObject("Button18.Image"), System.Drawing.Image)
        Me.Button18.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button18.Location = New System.Drawing.Point(23, 75)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(35, 25)
        Me.Button18.TabIndex = 110
        Me.Button18.Text = "      "
        Me.ToolTip1.SetToolTip(Me.Button18, "Attiva visualizzazione Default")
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(59, 81)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(36, 12)
        Me.Label115.TabIndex = 111
        Me.Label115.Text = "Default"
        '
        'cb_vis_sezione
        '
        Me.cb_vis_sezione.Appearance = System.Windows.Forms.Appearance.Button
        Me.cb_vis_sezione.BackColor = System.Drawing.Color.White
        Me.cb_vis_sezione.BackgroundImage = CType(resources.GetObject("cb_vis_sezione.BackgroundImage"), System.Drawing.Image)
        Me.cb_vis_sezione.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cb_vis_sezione.Checked = True
        Me.cb_vis_sezione.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_vis_sezione.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cb_vis_sezione.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightBlue
        Me.cb_vis_sezione.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cb_vis_sezione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb_vis_sezione.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_vis_sezione.Location = New System.Drawing.Point(5, 3)
        Me.cb_vis_sezione.Name = "cb_vis_sezione"
        Me.cb_vis_sezione.Size = New System.Drawing.Size(105, 70)
        Me.cb_vis_sezione.TabIndex = 76
        Me.cb_vis_sezione.Text = "sezione"
        Me.cb_vis_sezione.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.cb_vis_sezione, "attiva la vista di lato")
        Me.cb_vis_sezione.UseVisualStyleBackColor = False
        '
        'p_vis_0
        '
        Me.p_vis_0.Location = New System.Drawing.Point(8, 80)
        Me.p_vis_0.Name = "p_vis_0"
        Me.p_vis_0.Size = New System.Drawing.Size(16, 16)
        Me.p_vis_0.TabIndex = 116
        '
        'p_vis_1
        '
        Me.p_vis_1.Location = New System.Drawing.Point(8, 104)
        Me.p_vis_1.Name = "p_vis_1"
        Me.p_vis_1.Size = New System.Drawing.Size(16, 16)
        Me.p_vis_1.TabIndex = 117
        '
        'p_vis_2
        '
        Me.p_vis_2.Location = New System.Drawing.Point(115, 80)
        Me.p_vis_2.Name = "p_vis_2"
        Me.p_vis_2.Size = New System.Drawing.Size(16, 16)
        Me.p_vis_2.TabIndex = 118
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 25)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(356, 809)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.CtrPanColonna_Muro)
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 54)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(348, 751)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Muro"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'CtrPanColonna_Muro
        '
        Me.CtrPanColonna_Muro.AutoSize = True
        Me.CtrPanColonna_Muro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CtrPanColonna_Muro.Controls.Add(Me.CtrTendinaMuro_Elevazione)
        Me.CtrPanColonna_Muro.Controls.Add(Me.CtrTendinaMuro_Rivestimento)
        Me.CtrPanColonna_Muro.Controls.Add(Me.CtrTendinaMuro_Mensola)
        Me.CtrPanColonna_Muro.Location = New System.Drawing.Point(0, 0)
        Me.CtrPanColonna_Muro.Name = "CtrPanColonna_Muro"
        Me.CtrPanColonna_Muro.Size = New System.Drawing.Size(324, 772)
        Me.CtrPanColonna_Muro.TabIndex = 12
        '
        'CtrTendinaMuro_Elevazione
        '
        Me.CtrTendinaMuro_Elevazione.BackColor = System.Drawing.Color.White
        Me.CtrTendinaMuro_Elevazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrTendinaMuro_Elevazione.Controls.Add(Me.Panel3)
        Me.CtrTendinaMuro_Elevazione.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrTendinaMuro_Elevazione.Location = New System.Drawing.Point(3, 3)
        Me.CtrTendinaMuro_Elevazione.Name = "CtrTendinaMuro_Elevazione"
        Me.CtrTendinaMuro_Elevazione.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrTendinaMuro_Elevazione.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrTendinaMuro_Elevazione.PanColoreSfondoTitolo0 = System.Drawing.Color.Gray
        Me.CtrTendinaMuro_Elevazione.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CtrTendinaMuro_Elevazione.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrTendinaMuro_Elevazione.PanImmagine = Nothing
        Me.CtrTendinaMuro_Elevazione.PanTitolo = "  Geometria Elevazione - Gradoni / variazione Sezione"
        Me.CtrTendinaMuro_Elevazione.Size = New System.Drawing.Size(318, 299)
        Me.CtrTendinaMuro_Elevazione.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Button24)
        Me.Panel3.Controls.Add(Me.Button11)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.bt_conci_elim)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.cb_conci)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.c_muro_d1)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Controls.Add(Me.bt_conci_agg)
        Me.Panel3.Controls.Add(Me.c_muro_hc)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.cb_co_sezsup)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.c_muro_d2)
        Me.Panel3.Controls.Add(Me.cb_co_sezinf)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 20)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(316, 277)
        Me.Panel3.TabIndex = 2
        '
        'Button24
        '
        Me.Button24.AutoSize = True
        Me.Button24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Image = CType(resources.GetObject("Button24.Image"), System.Drawing.Image)
        Me.Button24.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button24.Location = New System.Drawing.Point(125, 166)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(76, 24)
        Me.Button24.TabIndex = 54
        Me.Button24.Text = "sezioni"
        Me.Button24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button24, "vai alla finestra di definizione delle sezioni")
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button11.Location = New System.Drawing.Point(276, 8)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(25, 25)
        Me.Button11.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.Button11, "visualizza aiuti")
        Me.Button11.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.c_muro_dy)
        Me.GroupBox1.Controls.Add(Me.rb_all_amonte)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rb_all_libero)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.rb_all_avalle)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(126, 194)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(165, 73)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "allineamento conci"
        '
        'c_muro_dy
        '
        Me.c_muro_dy.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_dy.ForeColor = System.Drawing.Color.Black
        Me.c_muro_dy.Location = New System.Drawing.Point(105, 46)
        Me.c_muro_dy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_dy.Name = "c_muro_dy"
        Me.c_muro_dy.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.Generalizzata, 1.0R)
        Me.c_muro_dy.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrSmart, 2, 6, -1, 0)
        Me.c_muro_dy.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ForeColor
        Me.c_muro_dy.Size = New System.Drawing.Size(56, 20)
        Me.c_muro_dy.TabIndex = 61
        '
        'rb_all_amonte
        '
        Me.rb_all_amonte.AutoSize = True
        Me.rb_all_amonte.Checked = True
        Me.rb_all_amonte.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_all_amonte.Location = New System.Drawing.Point(5, 14)
        Me.rb_all_amonte.Name = "rb_all_amonte"
        Me.rb_all_amonte.Size = New System.Drawing.Size(70, 19)
        Me.rb_all_amonte.TabIndex = 54
        Me.rb_all_amonte.TabStop = True
        Me.rb_all_amonte.Text = "a monte"
        Me.rb_all_amonte.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(98, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 24)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "(scostamento" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "base muro)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rb_all_libero
        '
        Me.rb_all_libero.AutoSize = True
        Me.rb_all_libero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_all_libero.Location = New System.Drawing.Point(5, 51)
        Me.rb_all_libero.Name = "rb_all_libero"
        Me.rb_all_libero.Size = New System.Drawing.Size(56, 19)
        Me.rb_all_libero.TabIndex = 57
        Me.rb_all_libero.Text = "libero"
        Me.rb_all_libero.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(73, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 14)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Xb ="
        '
        'rb_all_avalle
        '
        Me.rb_all_avalle.AutoSize = True
        Me.rb_all_avalle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_all_avalle.Location = New System.Drawing.Point(5, 32)
        Me.rb_all_avalle.Name = "rb_all_avalle"
        Me.rb_all_avalle.Size = New System.Drawing.Size(60, 19)
        Me.rb_all_avalle.TabIndex = 56
        Me.rb_all_avalle.Text = "a valle"
        Me.rb_all_avalle.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label7.Location = New System.Drawing.Point(62, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 16)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "D"
        '
        'bt_conci_elim
        '
        Me.bt_conci_elim.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_conci_elim.Image = CType(resources.GetObject("bt_conci_elim.Image"), System.Drawing.Image)
        Me.bt_conci_elim.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_conci_elim.Location = New System.Drawing.Point(140, 8)
        Me.bt_conci_elim.Name = "bt_conci_elim"
        Me.bt_conci_elim.Size = New System.Drawing.Size(25, 25)
        Me.bt_conci_elim.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.bt_conci_elim, "elimina concio selezionato")
        Me.bt_conci_elim.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(1, 41)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(121, 15)
        Me.Label37.TabIndex = 32
        Me.Label37.Text = "Sezioni Conci muro:"
        '
        'cb_conci
        '
        Me.cb_conci.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_conci.FormattingEnabled = True
        Me.cb_conci.Location = New System.Drawing.Point(4, 10)
        Me.cb_conci.Name = "cb_conci"
        Me.cb_conci.Size = New System.Drawing.Size(107, 22)
        Me.cb_conci.TabIndex = 50
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(126, 68)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 14)
        Me.Label34.TabIndex = 26
        Me.Label34.Text = "hc ="
        '
        'c_muro_d1
        '
        Me.c_muro_d1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_d1.ForeColor = System.Drawing.Color.Black
        Me.c_muro_d1.Location = New System.Drawing.Point(157, 101)
        Me.c_muro_d1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_d1.Name = "c_muro_d1"
        Me.c_muro_d1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.Generalizzata, 1.0R)
        Me.c_muro_d1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrSmart, 2, 6, -1, 0)
        Me.c_muro_d1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ForeColor
        Me.c_muro_d1.Size = New System.Drawing.Size(78, 20)
        Me.c_muro_d1.TabIndex = 19
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(22, 169)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(55, 14)
        Me.Label35.TabIndex = 30
        Me.Label35.Text = "Inferiore"
        '
        'bt_conci_agg
        '
        Me.bt_conci_agg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_conci_agg.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_conci_agg.Image = CType(resources.GetObject("bt_conci_agg.Image"), System.Drawing.Image)
        Me.bt_conci_agg.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_conci_agg.Location = New System.Drawing.Point(115, 8)
        Me.bt_conci_agg.Name = "bt_conci_agg"
        Me.bt_conci_agg.Size = New System.Drawing.Size(25, 25)
        Me.bt_conci_agg.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.bt_conci_agg, "aggiunge concio sotto")
        Me.bt_conci_agg.UseVisualStyleBackColor = False
        '
        'c_muro_hc
        '
        Me.c_muro_hc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_hc.ForeColor = System.Drawing.Color.Black
        Me.c_muro_hc.Location = New System.Drawing.Point(157, 65)
        Me.c_muro_hc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_hc.Name = "c_muro_hc"
        Me.c_muro_hc.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.Generalizzata, 1.0R)
        Me.c_muro_hc.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrSmart, 2, 6, -1, 0)
        Me.c_muro_hc.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ForeColor
        Me.c_muro_hc.Size = New System.Drawing.Size(78, 20)
        Me.c_muro_hc.TabIndex = 25
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(126, 104)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 14)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "d1 ="
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(17, 62)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(62, 14)
        Me.Label36.TabIndex = 31
        Me.Label36.Text = "Superiore"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(124, 88)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(178, 12)
        Me.Label29.TabIndex = 21
        Me.Label29.Text = "(distanza da filo monte sezione superiore)"
        '
        'cb_co_sezsup
        '
        Me.cb_co_sezsup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cb_co_sezsup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_co_sezsup.FormattingEnabled = True
        Me.cb_co_sezsup.ItemHeight = 80
        Me.cb_co_sezsup.Location = New System.Drawing.Point(4, 79)
        Me.cb_co_sezsup.Name = "cb_co_sezsup"
        Me.cb_co_sezsup.Size = New System.Drawing.Size(107, 86)
        Me.cb_co_sezsup.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.cb_co_sezsup, "seleziona tipo di sezione per base superiore del concio")
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(126, 141)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 14)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "d2 ="
        '
        'c_muro_d2
        '
        Me.c_muro_d2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_d2.ForeColor = System.Drawing.Color.Black
        Me.c_muro_d2.Location = New System.Drawing.Point(157, 138)
        Me.c_muro_d2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_d2.Name = "c_muro_d2"
        Me.c_muro_d2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.Generalizzata, 1.0R)
        Me.c_muro_d2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrSmart, 2, 6, -1, 0)
        Me.c_muro_d2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ForeColor
        Me.c_muro_d2.Size = New System.Drawing.Size(78, 20)
        Me.c_muro_d2.TabIndex = 22
        '
        'cb_co_sezinf
        '
        Me.cb_co_sezinf.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cb_co_sezinf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_co_sezinf.FormattingEnabled = True
        Me.cb_co_sezinf.ItemHeight = 80
        Me.cb_co_sezinf.Location = New System.Drawing.Point(4, 186)
        Me.cb_co_sezinf.Name = "cb_co_sezinf"
        Me.cb_co_sezinf.Size = New System.Drawing.Size(107, 86)
        Me.cb_co_sezinf.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.cb_co_sezinf, "seleziona tipo di sezione per base inferiore del concio")
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(127, 52)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(146, 12)
        Me.Label33.TabIndex = 27
        Me.Label33.Text = "(distanza testa muro-base concio)"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(124, 125)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(174, 12)
        Me.Label31.TabIndex = 24
        Me.Label31.Text = "(distanza da filo monte sezione inferiore)"
        '
        'CtrTendinaMuro_Rivestimento
        '
        Me.CtrTendinaMuro_Rivestimento.BackColor = System.Drawing.Color.Transparent
        Me.CtrTendinaMuro_Rivestimento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrTendinaMuro_Rivestimento.Controls.Add(Me.Panel57)
        Me.CtrTendinaMuro_Rivestimento.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrTendinaMuro_Rivestimento.Location = New System.Drawing.Point(3, 308)
        Me.CtrTendinaMuro_Rivestimento.Name = "CtrTendinaMuro_Rivestimento"
        Me.CtrTendinaMuro_Rivestimento.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrTendinaMuro_Rivestimento.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrTendinaMuro_Rivestimento.PanColoreSfondoTitolo0 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CtrTendinaMuro_Rivestimento.PanColoreSfondoTitolo1 = System.Drawing.Color.Gray
        Me.CtrTendinaMuro_Rivestimento.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrTendinaMuro_Rivestimento.PanImmagine = Nothing
        Me.CtrTendinaMuro_Rivestimento.PanTitolo = "  Rivestimento"
        Me.CtrTendinaMuro_Rivestimento.Size = New System.Drawing.Size(318, 93)
        Me.CtrTendinaMuro_Rivestimento.TabIndex = 6
        '
        'Panel57
        '
        Me.Panel57.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel57.Controls.Add(Me.cb_riv_attiva)
        Me.Panel57.Controls.Add(Me.txt_muro_riv_descr)
        Me.Panel57.Controls.Add(Me.Label159)
        Me.Panel57.Controls.Add(Me.c_muro_riv_spess)
        Me.Panel57.Controls.Add(Me.c_muro_riv_ps)
        Me.Panel57.Controls.Add(Me.Label98)
        Me.Panel57.Controls.Add(Me.Label258)
        Me.Panel57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel57.Location = New System.Drawing.Point(0, 20)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(316, 71)
        Me.Panel57.TabIndex = 2
        '
        'cb_riv_attiva
        '
        Me.cb_riv_attiva.AutoSize = True
        Me.cb_riv_attiva.Location = New System.Drawing.Point(6, 5)
        Me.cb_riv_attiva.Name = "cb_riv_attiva"
        Me.cb_riv_attiva.Size = New System.Drawing.Size(55, 18)
        Me.cb_riv_attiva.TabIndex = 213
        Me.cb_riv_attiva.Text = "attiva"
        Me.cb_riv_attiva.UseVisualStyleBackColor = True
        '
        'txt_muro_riv_descr
        '
        Me.txt_muro_riv_descr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_muro_riv_descr.Enabled = False
        Me.txt_muro_riv_descr.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_muro_riv_descr.Location = New System.Drawing.Point(82, 48)
        Me.txt_muro_riv_descr.Name = "txt_muro_riv_descr"
        Me.txt_muro_riv_descr.Size = New System.Drawing.Size(227, 18)
        Me.txt_muro_riv_descr.TabIndex = 212
        Me.txt_muro_riv_descr.Text = "Rivestimento in pietrame"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
