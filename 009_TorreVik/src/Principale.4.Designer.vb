Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'TabPage5
        '
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(348, 751)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Pali"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'CtrPanColonna_pali
        '
        Me.CtrPanColonna_pali.AutoSize = True
        Me.CtrPanColonna_pali.BackColor = System.Drawing.Color.Transparent
        Me.CtrPanColonna_pali.Controls.Add(Me.CtrTendinaPali_disp)
        Me.CtrPanColonna_pali.Location = New System.Drawing.Point(0, 0)
        Me.CtrPanColonna_pali.Name = "CtrPanColonna_pali"
        Me.CtrPanColonna_pali.Size = New System.Drawing.Size(324, 0)
        Me.CtrPanColonna_pali.TabIndex = 15
        '
        'CtrTendinaPali_disp
        '
        Me.CtrTendinaPali_disp.BackColor = System.Drawing.Color.White
        Me.CtrTendinaPali_disp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrTendinaPali_disp.Controls.Add(Me.Panel21)
        Me.CtrTendinaPali_disp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrTendinaPali_disp.Location = New System.Drawing.Point(3, 3)
        Me.CtrTendinaPali_disp.Name = "CtrTendinaPali_disp"
        Me.CtrTendinaPali_disp.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrTendinaPali_disp.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrTendinaPali_disp.PanColoreSfondoTitolo0 = System.Drawing.Color.Gray
        Me.CtrTendinaPali_disp.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CtrTendinaPali_disp.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrTendinaPali_disp.PanImmagine = Nothing
        Me.CtrTendinaPali_disp.PanTitolo = " disposizione Pali"
        Me.CtrTendinaPali_disp.Size = New System.Drawing.Size(318, 575)
        Me.CtrTendinaPali_disp.TabIndex = 2
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel21.Controls.Add(Me.gb_spt)
        Me.Panel21.Controls.Add(Me.bt_pali_elim)
        Me.Panel21.Controls.Add(Me.bt_pali_agg)
        Me.Panel21.Controls.Add(Me.cmb_pali_listafile)
        Me.Panel21.Controls.Add(Me.gb_pali)
        Me.Panel21.Controls.Add(Me.Panel22)
        Me.Panel21.Controls.Add(Me.cb_pali_att)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.Location = New System.Drawing.Point(0, 20)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(316, 553)
        Me.Panel21.TabIndex = 2
        '
        'gb_spt
        '
        Me.gb_spt.Controls.Add(Me.Button54)
        Me.gb_spt.Controls.Add(Me.Label262)
        Me.gb_spt.Controls.Add(Me.CtrGri_spt)
        Me.gb_spt.Controls.Add(Me.Button51)
        Me.gb_spt.Controls.Add(Me.Button53)
        Me.gb_spt.Controls.Add(Me.Label263)
        Me.gb_spt.Location = New System.Drawing.Point(5, 358)
        Me.gb_spt.Name = "gb_spt"
        Me.gb_spt.Size = New System.Drawing.Size(296, 189)
        Me.gb_spt.TabIndex = 91
        Me.gb_spt.TabStop = False
        '
        'Button54
        '
        Me.Button54.BackgroundImage = CType(resources.GetObject("Button54.BackgroundImage"), System.Drawing.Image)
        Me.Button54.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button54.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button54.Location = New System.Drawing.Point(225, 154)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(25, 25)
        Me.Button54.TabIndex = 95
        Me.Button54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label262.Location = New System.Drawing.Point(15, 14)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(267, 12)
        Me.Label262.TabIndex = 94
        Me.Label262.Text = "prova SPT per calcolo portanza micropalo (terreni non coesivi):"
        '
        'CtrGri_spt
        '
        Me.CtrGri_spt.AutoScroll = True
        Me.CtrGri_spt.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.CtrGri_spt.BackColor = System.Drawing.SystemColors.Window
        Me.CtrGri_spt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrGri_spt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrGri_spt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtrGri_spt.GriAttivaCSV = True
        Me.CtrGri_spt.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.ZeroVuoto
        Me.CtrGri_spt.GriTitoloColLar = 20
        Me.CtrGri_spt.Location = New System.Drawing.Point(17, 30)
        Me.CtrGri_spt.Name = "CtrGri_spt"
        Me.CtrGri_spt.Size = New System.Drawing.Size(202, 149)
        Me.CtrGri_spt.TabIndex = 91
        '
        'Button51
        '
        Me.Button51.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.Image = CType(resources.GetObject("Button51.Image"), System.Drawing.Image)
        Me.Button51.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button51.Location = New System.Drawing.Point(251, 30)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(25, 25)
        Me.Button51.TabIndex = 93
        Me.ToolTip1.SetToolTip(Me.Button51, "elimina il vertice selezionato o l'ultimo")
        Me.Button51.UseVisualStyleBackColor = False
        '
        'Button53
        '
        Me.Button53.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button53.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button53.Image = CType(resources.GetObject("Button53.Image"), System.Drawing.Image)
        Me.Button53.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button53.Location = New System.Drawing.Point(225, 30)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(25, 25)
        Me.Button53.TabIndex = 92
        Me.ToolTip1.SetToolTip(Me.Button53, "aggiunge un vertice al contorno")
        Me.Button53.UseVisualStyleBackColor = False
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label263.Location = New System.Drawing.Point(222, 128)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(55, 24)
        Me.Label263.TabIndex = 96
        Me.Label263.Text = "(importa da " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DBProve )"
        '
        'bt_pali_elim
        '
        Me.bt_pali_elim.Enabled = False
        Me.bt_pali_elim.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_pali_elim.Image = CType(resources.GetObject("bt_pali_elim.Image"), System.Drawing.Image)
        Me.bt_pali_elim.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_pali_elim.Location = New System.Drawing.Point(141, 21)
        Me.bt_pali_elim.Name = "bt_pali_elim"
        Me.bt_pali_elim.Size = New System.Drawing.Size(25, 25)
        Me.bt_pali_elim.TabIndex = 89
        Me.ToolTip1.SetToolTip(Me.bt_pali_elim, "elimina fila di pali")
        Me.bt_pali_elim.UseVisualStyleBackColor = False
        '
        'bt_pali_agg
        '
        Me.bt_pali_agg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_pali_agg.Enabled = False
        Me.bt_pali_agg.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_pali_agg.Image = CType(resources.GetObject("bt_pali_agg.Image"), System.Drawing.Image)
        Me.bt_pali_agg.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_pali_agg.Location = New System.Drawing.Point(116, 21)
        Me.bt_pali_agg.Name = "bt_pali_agg"
        Me.bt_pali_agg.Size = New System.Drawing.Size(25, 25)
        Me.bt_pali_agg.TabIndex = 88
        Me.ToolTip1.SetToolTip(Me.bt_pali_agg, "aggiunge fila di pali")
        Me.bt_pali_agg.UseVisualStyleBackColor = False
        '
        'cmb_pali_listafile
        '
        Me.cmb_pali_listafile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_pali_listafile.Enabled = False
        Me.cmb_pali_listafile.FormattingEnabled = True
        Me.cmb_pali_listafile.Location = New System.Drawing.Point(12, 23)
        Me.cmb_pali_listafile.Name = "cmb_pali_listafile"
        Me.cmb_pali_listafile.Size = New System.Drawing.Size(100, 22)
        Me.cmb_pali_listafile.TabIndex = 87
        '
        'gb_pali
        '
        Me.gb_pali.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_pali.Controls.Add(Me.cmb_pali_cern)
        Me.gb_pali.Controls.Add(Me.c_pali_disp_i)
        Me.gb_pali.Controls.Add(Me.Label77)
        Me.gb_pali.Controls.Add(Me.c_pali_disp_ip)
        Me.gb_pali.Controls.Add(Me.cmb_pali_sez_tipo)
        Me.gb_pali.Controls.Add(Me.Label112)
        Me.gb_pali.Controls.Add(Me.Label122)
        Me.gb_pali.Controls.Add(Me.Label104)
        Me.gb_pali.Controls.Add(Me.Label105)
        Me.gb_pali.Controls.Add(Me.Label107)
        Me.gb_pali.Controls.Add(Me.Label108)
        Me.gb_pali.Controls.Add(Me.c_pali_disp_sc)
        Me.gb_pali.Controls.Add(Me.Label101)
        Me.gb_pali.Controls.Add(Me.Label100)
        Me.gb_pali.Controls.Add(Me.c_pali_disp_L)
        Me.gb_pali.Controls.Add(Me.Label102)
        Me.gb_pali.Controls.Add(Me.Label103)
        Me.gb_pali.Controls.Add(Me.c_pali_disp_d)
        Me.gb_pali.Controls.Add(Me.gb_pali_micro)
        Me.gb_pali.Controls.Add(Me.gb_pali_NOmicro)
        Me.gb_pali.Enabled = False
        Me.gb_pali.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_pali.Location = New System.Drawing.Point(5, 27)
        Me.gb_pali.Name = "gb_pali"
        Me.gb_pali.Size = New System.Drawing.Size(303, 203)
        Me.gb_pali.TabIndex = 86
        Me.gb_pali.TabStop = False
        '
        'cmb_pali_cern
        '
        Me.cmb_pali_cern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_pali_cern.FormattingEnabled = True
        Me.cmb_pali_cern.Items.AddRange(New Object() {"trivellato", "infisso", "ad elica continua", "micropalo"})
        Me.cmb_pali_cern.Location = New System.Drawing.Point(166, 117)
        Me.cmb_pali_cern.Name = "cmb_pali_cern"
        Me.cmb_pali_cern.Size = New System.Drawing.Size(123, 22)
        Me.cmb_pali_cern.TabIndex = 99
        '
        'c_pali_disp_i
        '
        Me.c_pali_disp_i.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_disp_i.ForeColor = System.Drawing.Color.Black
        Me.c_pali_disp_i.Location = New System.Drawing.Point(37, 79)
        Me.c_pali_disp_i.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_disp_i.Name = "c_pali_disp_i"
        Me.c_pali_disp_i.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_disp_i.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_disp_i.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_disp_i.NumValore = 40.0R
        Me.c_pali_disp_i.Size = New System.Drawing.Size(60, 20)
        Me.c_pali_disp_i.TabIndex = 98
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(2, 121)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(33, 14)
        Me.Label77.TabIndex = 95
        Me.Label77.Text = "tipo ="
        '
        'c_pali_disp_ip
        '
        Me.c_pali_disp_ip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_disp_ip.ForeColor = System.Drawing.Color.Black
        Me.c_pali_disp_ip.Location = New System.Drawing.Point(37, 98)
        Me.c_pali_disp_ip.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_disp_ip.Name = "c_pali_disp_ip"
        Me.c_pali_disp_ip.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_disp_ip.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_disp_ip.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_disp_ip.NumValore = 40.0R
        Me.c_pali_disp_ip.Size = New System.Drawing.Size(49, 20)
        Me.c_pali_disp_ip.TabIndex = 96
        '
        'cmb_pali_sez_tipo
        '
        Me.cmb_pali_sez_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_pali_sez_tipo.FormattingEnabled = True
        Me.cmb_pali_sez_tipo.Items.AddRange(New Object() {"trivellato", "infisso", "ad elica continua", "micropalo"})
        Me.cmb_pali_sez_tipo.Location = New System.Drawing.Point(37, 117)
        Me.cmb_pali_sez_tipo.Name = "cmb_pali_sez_tipo"
        Me.cmb_pali_sez_tipo.Size = New System.Drawing.Size(123, 22)
        Me.cmb_pali_sez_tipo.TabIndex = 93
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(98, 102)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(78, 12)
        Me.Label112.TabIndex = 95
        Me.Label112.Text = "(inclinazione palo)"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(9, 101)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(26, 14)
        Me.Label122.TabIndex = 94
        Me.Label122.Text = "ip ="
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(98, 84)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(154, 12)
        Me.Label104.TabIndex = 89
        Me.Label104.Text = "(interasse tra i pali della stessa fila)"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(16, 82)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(19, 14)
        Me.Label105.TabIndex = 88
        Me.Label105.Text = "i ="
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(98, 65)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(187, 12)
        Me.Label107.TabIndex = 86
        Me.Label107.Text = "(scostamento interasse pali tra diverse file)"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(6, 63)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(29, 14)
        Me.Label108.TabIndex = 85
        Me.Label108.Text = "sc ="
        '
        'c_pali_disp_sc
        '
        Me.c_pali_disp_sc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_disp_sc.ForeColor = System.Drawing.Color.Black
        Me.c_pali_disp_sc.Location = New System.Drawing.Point(37, 60)
        Me.c_pali_disp_sc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_disp_sc.Name = "c_pali_disp_sc"
        Me.c_pali_disp_sc.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_disp_sc.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_disp_sc.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_disp_sc.NumValore = 40.0R
        Me.c_pali_disp_sc.Size = New System.Drawing.Size(60, 20)
        Me.c_pali_disp_sc.TabIndex = 84
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(12, 44)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(23, 14)
        Me.Label101.TabIndex = 23
        Me.Label101.Text = "L ="
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(98, 46)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(139, 12)
        Me.Label100.TabIndex = 24
        Me.Label100.Text = "(lunghezza palo della iesima fila)"
        '
        'c_pali_disp_L
        '
        Me.c_pali_disp_L.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_disp_L.ForeColor = System.Drawing.Color.Black
        Me.c_pali_disp_L.Location = New System.Drawing.Point(37, 41)
        Me.c_pali_disp_L.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_disp_L.Name = "c_pali_disp_L"
        Me.c_pali_disp_L.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_disp_L.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_disp_L.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_disp_L.NumValore = 40.0R
        Me.c_pali_disp_L.Size = New System.Drawing.Size(60, 20)
        Me.c_pali_disp_L.TabIndex = 22
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(98, 27)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(188, 12)
        Me.Label102.TabIndex = 21
        Me.Label102.Text = "(distanza asse fila pali da bordo fond. valle)"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(12, 25)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(23, 14)
        Me.Label103.TabIndex = 20
        Me.Label103.Text = "d ="
        '
        'c_pali_disp_d
        '
        Me.c_pali_disp_d.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_disp_d.ForeColor = System.Drawing.Color.Black
        Me.c_pali_disp_d.Location = New System.Drawing.Point(37, 22)
        Me.c_pali_disp_d.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_disp_d.Name = "c_pali_disp_d"
        Me.c_pali_disp_d.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_disp_d.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_disp_d.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_disp_d.NumValore = 40.0R
        Me.c_pali_disp_d.Size = New System.Drawing.Size(60, 20)
        Me.c_pali_disp_d.TabIndex = 19
        '
        'gb_pali_micro
        '
        Me.gb_pali_micro.Controls.Add(Me.Label72)
        Me.gb_pali_micro.Controls.Add(Me.c_pali_sez_micro_diamB)
        Me.gb_pali_micro.Controls.Add(Me.Label39)
        Me.gb_pali_micro.Controls.Add(Me.Label40)
        Me.gb_pali_micro.Controls.Add(Me.c_pali_sez_micro_diamI)
        Me.gb_pali_micro.Controls.Add(Me.Label28)
        Me.gb_pali_micro.Controls.Add(Me.Label79)
        Me.gb_pali_micro.Controls.Add(Me.c_pali_sez_micro_diamE)
        Me.gb_pali_micro.Location = New System.Drawing.Point(7, 141)
        Me.gb_pali_micro.Name = "gb_pali_micro"
        Me.gb_pali_micro.Size = New System.Drawing.Size(289, 56)
        Me.gb_pali_micro.TabIndex = 50
        Me.gb_pali_micro.TabStop = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(155, 20)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(64, 24)
        Me.Label72.TabIndex = 63
        Me.Label72.Text = "diametro di " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "perforazione ="
        Me.ToolTip1.SetToolTip(Me.Label72, "diametro di perforazione del micropalo")
        '
        'c_pali_sez_micro_diamB
        '
        Me.c_pali_sez_micro_diamB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_sez_micro_diamB.Location = New System.Drawing.Point(225, 21)
        Me.c_pali_sez_micro_diamB.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_sez_micro_diamB.Name = "c_pali_sez_micro_diamB"
        Me.c_pali_sez_micro_diamB.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_sez_micro_diamB.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_sez_micro_diamB.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_sez_micro_diamB.Size = New System.Drawing.Size(53, 20)
        Me.c_pali_sez_micro_diamB.TabIndex = 62
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label39.Location = New System.Drawing.Point(12, 32)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(12, 13)
        Me.Label39.TabIndex = 61
        Me.Label39.Text = "f"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(27, 34)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 12)
        Me.Label40.TabIndex = 60
        Me.Label40.Text = "interno ="
        Me.ToolTip1.SetToolTip(Me.Label40, "diametro interno del tubo")
        '
        'c_pali_sez_micro_diamI
        '
        Me.c_pali_sez_micro_diamI.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_sez_micro_diamI.Location = New System.Drawing.Point(74, 30)
        Me.c_pali_sez_micro_diamI.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_sez_micro_diamI.Name = "c_pali_sez_micro_diamI"
        Me.c_pali_sez_micro_diamI.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_sez_micro_diamI.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_sez_micro_diamI.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_sez_micro_diamI.Size = New System.Drawing.Size(53, 20)
        Me.c_pali_sez_micro_diamI.TabIndex = 59
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label28.Location = New System.Drawing.Point(12, 13)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(12, 13)
        Me.Label28.TabIndex = 58
        Me.Label28.Text = "f"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(26, 15)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(44, 12)
        Me.Label79.TabIndex = 57
        Me.Label79.Text = "esterno ="
        Me.ToolTip1.SetToolTip(Me.Label79, "diametro esterno del tubo")
        '
        'c_pali_sez_micro_diamE
        '
        Me.c_pali_sez_micro_diamE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_sez_micro_diamE.Location = New System.Drawing.Point(74, 11)
        Me.c_pali_sez_micro_diamE.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_sez_micro_diamE.Name = "c_pali_sez_micro_diamE"
        Me.c_pali_sez_micro_diamE.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_sez_micro_diamE.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_sez_micro_diamE.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_sez_micro_diamE.Size = New System.Drawing.Size(53, 20)
        Me.c_pali_sez_micro_diamE.TabIndex = 35
        '
        'gb_pali_NOmicro
        '
        Me.gb_pali_NOmicro.Controls.Add(Me.c_pali_cls_bnu)
        Me.gb_pali_NOmicro.Controls.Add(Me.Label320)
        Me.gb_pali_NOmicro.Controls.Add(Me.Label319)
        Me.gb_pali_NOmicro.Controls.Add(Me.Label318)
        Me.gb_pali_NOmicro.Controls.Add(Me.c_pali_cls_spa)
        Me.gb_pali_NOmicro.Controls.Add(Me.Label317)
        Me.gb_pali_NOmicro.Controls.Add(Me.Label316)
        Me.gb_pali_NOmicro.Controls.Add(Me.Label160)
        Me.gb_pali_NOmicro.Controls.Add(Me.c_pali_cls_bcf)
        Me.gb_pali_NOmicro.Controls.Add(Me.Label97)
        Me.gb_pali_NOmicro.Controls.Add(Me.c_pali_cls_bfi)
        Me.gb_pali_NOmicro.Controls.Add(Me.Label88)
        Me.gb_pali_NOmicro.Controls.Add(Me.c_pali_cls_sfi)
        Me.gb_pali_NOmicro.Controls.Add(Me.Label38)
        Me.gb_pali_NOmicro.Controls.Add(Me.c_pali_sez_cls_diam)
        Me.gb_pali_NOmicro.Location = New System.Drawing.Point(5, 139)
        Me.gb_pali_NOmicro.Name = "gb_pali_NOmicro"
        Me.gb_pali_NOmicro.Size = New System.Drawing.Size(291, 56)
        Me.gb_pali_NOmicro.TabIndex = 51
        Me.gb_pali_NOmicro.TabStop = False
        '
        'c_pali_cls_bnu
        '
        Me.c_pali_cls_bnu.Location = New System.Drawing.Point(41, 30)
        Me.c_pali_cls_bnu.Name = "c_pali_cls_bnu"
        Me.c_pali_cls_bnu.Size = New System.Drawing.Size(53, 20)
        Me.c_pali_cls_bnu.TabIndex = 68
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label320.Location = New System.Drawing.Point(110, 34)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(21, 12)
        Me.Label320.TabIndex = 67
        Me.Label320.Text = "b. ="
        Me.ToolTip1.SetToolTip(Me.Label320, "diametro delle barre longitudinali")
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label319.Location = New System.Drawing.Point(100, 31)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(12, 13)
        Me.Label319.TabIndex = 66
        Me.Label319.Text = "f"
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.Location = New System.Drawing.Point(194, 14)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(35, 12)
        Me.Label318.TabIndex = 65
        Me.Label318.Text = "p. st. ="
        Me.ToolTip1.SetToolTip(Me.Label318, "passo staffe (anelli o spirale)")
        '
        'c_pali_cls_spa
        '
        Me.c_pali_cls_spa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_cls_spa.Location = New System.Drawing.Point(233, 10)
        Me.c_pali_cls_spa.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_cls_spa.Name = "c_pali_cls_spa"
        Me.c_pali_cls_spa.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_cls_spa.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_cls_spa.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_cls_spa.Size = New System.Drawing.Size(53, 20)
        Me.c_pali_cls_spa.TabIndex = 64
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label317.Location = New System.Drawing.Point(99, 11)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(12, 13)
        Me.Label317.TabIndex = 63
        Me.Label317.Text = "f"
        '
        'Label316
        '
        Me.Label316.AutoSize = True
        Me.Label316.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label316.Location = New System.Drawing.Point(4, 11)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(12, 13)
        Me.Label316.TabIndex = 62
        Me.Label316.Text = "f"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.Location = New System.Drawing.Point(208, 33)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(21, 12)
        Me.Label160.TabIndex = 56
        Me.Label160.Text = "c. ="
        Me.ToolTip1.SetToolTip(Me.Label160, "copriferro delle barre longitudinali")
        '
        'c_pali_cls_bcf
        '
        Me.c_pali_cls_bcf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_cls_bcf.Location = New System.Drawing.Point(233, 29)
        Me.c_pali_cls_bcf.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_cls_bcf.Name = "c_pali_cls_bcf"
        Me.c_pali_cls_bcf.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_cls_bcf.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_cls_bcf.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_cls_bcf.Size = New System.Drawing.Size(53, 20)
        Me.c_pali_cls_bcf.TabIndex = 55
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(6, 33)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(33, 12)
        Me.Label97.TabIndex = 54
        Me.Label97.Text = "b. n° ="
        Me.ToolTip1.SetToolTip(Me.Label97, "numero di barre longitudinali")
        '
        'c_pali_cls_bfi
        '
        Me.c_pali_cls_bfi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_cls_bfi.Location = New System.Drawing.Point(136, 29)
        Me.c_pali_cls_bfi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_cls_bfi.Name = "c_pali_cls_bfi"
        Me.c_pali_cls_bfi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_cls_bfi.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_cls_bfi.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_cls_bfi.Size = New System.Drawing.Size(53, 20)
        Me.c_pali_cls_bfi.TabIndex = 53
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(108, 14)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(24, 12)
        Me.Label88.TabIndex = 52
        Me.Label88.Text = "st. ="
        Me.ToolTip1.SetToolTip(Me.Label88, "diametro delle staffe (anelli o spirale)")
        '
        'c_pali_cls_sfi
        '
        Me.c_pali_cls_sfi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_cls_sfi.Location = New System.Drawing.Point(136, 10)
        Me.c_pali_cls_sfi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_cls_sfi.Name = "c_pali_cls_sfi"
        Me.c_pali_cls_sfi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_cls_sfi.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_cls_sfi.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_cls_sfi.Size = New System.Drawing.Size(53, 20)
        Me.c_pali_cls_sfi.TabIndex = 51
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(15, 14)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(25, 12)
        Me.Label38.TabIndex = 50
        Me.Label38.Text = "cls ="
        Me.ToolTip1.SetToolTip(Me.Label38, "diametro esterno del calcetruzzo")
        '
        'c_pali_sez_cls_diam
        '
        Me.c_pali_sez_cls_diam.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pali_sez_cls_diam.Location = New System.Drawing.Point(41, 10)
        Me.c_pali_sez_cls_diam.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pali_sez_cls_diam.Name = "c_pali_sez_cls_diam"
        Me.c_pali_sez_cls_diam.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nazionale, 1.0R)
        Me.c_pali_sez_cls_diam.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_pali_sez_cls_diam.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Giallo
        Me.c_pali_sez_cls_diam.Size = New System.Drawing.Size(53, 20)
        Me.c_pali_sez_cls_diam.TabIndex = 35
        '
        'Panel22
        '
        Me.Panel22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel22.BackgroundImage = CType(resources.GetObject("Panel22.BackgroundImage"), System.Drawing.Image)
        Me.Panel22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel22.Location = New System.Drawing.Point(19, 237)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(229, 115)
        Me.Panel22.TabIndex = 54
        '
        'cb_pali_att
        '
        Me.cb_pali_att.AutoSize = True
        Me.cb_pali_att.Location = New System.Drawing.Point(3, 3)
        Me.cb_pali_att.Name = "cb_pali_att"
        Me.cb_pali_att.Size = New System.Drawing.Size(77, 18)
        Me.cb_pali_att.TabIndex = 53
        Me.cb_pali_att.Text = "attiva pali"
        Me.cb_pali_att.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage6.Controls.Add(Me.CtrPanColonna_Tir)
        Me.TabPage6.ImageIndex = 5
        Me.TabPage6.Location = New System.Drawing.Point(4, 54)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(348, 751)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Vinc.-Tir."
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'CtrPanColonna_Tir
        '
        Me.CtrPanColonna_Tir.AutoSize = True
        Me.CtrPanColonna_Tir.BackColor = System.Drawing.Color.Transparent
        Me.CtrPanColonna_Tir.Controls.Add(Me.CtrTendinaTir_disp)
        Me.CtrPanColonna_Tir.Controls.Add(Me.CtrPanTendina3)
        Me.CtrPanColonna_Tir.Location = New System.Drawing.Point(0, 0)
        Me.CtrPanColonna_Tir.Name = "CtrPanColonna_Tir"
        Me.CtrPanColonna_Tir.Size = New System.Drawing.Size(324, 0)
        Me.CtrPanColonna_Tir.TabIndex = 16
        '
        'CtrTendinaTir_disp
        '
        Me.CtrTendinaTir_disp.BackColor = System.Drawing.Color.White
        Me.CtrTendinaTir_disp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrTendinaTir_disp.Controls.Add(Me.Panel24)
        Me.CtrTendinaTir_disp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrTendinaTir_disp.Location = New System.Drawing.Point(3, 3)
        Me.CtrTendinaTir_disp.Name = "CtrTendinaTir_disp"
        Me.CtrTendinaTir_disp.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrTendinaTir_disp.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrTendinaTir_disp.PanColoreSfondoTitolo0 = System.Drawing.Color.Gray
        Me.CtrTendinaTir_disp.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CtrTendinaTir_disp.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrTendinaTir_disp.PanImmagine = Nothing
        Me.CtrTendinaTir_disp.PanTitolo = " disposizione Tiranti"
        Me.CtrTendinaTir_disp.Size = New System.Drawing.Size(318, 590)
        Me.CtrTendinaTir_disp.TabIndex = 2
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel24.Controls.Add(Me.Label185)
        Me.Panel24.Controls.Add(Me.bt_bulb_elim)
        Me.Panel24.Controls.Add(Me.bt_bulb_agg)
        Me.Panel24.Controls.Add(Me.cmb_tir_bulbo)
        Me.Panel24.Controls.Add(Me.gb_bulb)
        Me.Panel24.Controls.Add(Me.bt_tir_elim)
        Me.Panel24.Controls.Add(Me.bt_tir_agg)
        Me.Panel24.Controls.Add(Me.Panel25)
        Me.Panel24.Controls.Add(Me.cmb_tir_listafile)
        Me.Panel24.Controls.Add(Me.gb_tir)
        Me.Panel24.Controls.Add(Me.cb_tir_att)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel24.Location = New System.Drawing.Point(0, 20)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(316, 568)
        Me.Panel24.TabIndex = 2
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label185.Location = New System.Drawing.Point(10, 349)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(108, 15)
        Me.Label185.TabIndex = 96
        Me.Label185.Text = "SCHEDE BULBO :"
        '
        'bt_bulb_elim
        '
        Me.bt_bulb_elim.Enabled = False
        Me.bt_bulb_elim.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_bulb_elim.Image = CType(resources.GetObject("bt_bulb_elim.Image"), System.Drawing.Image)
        Me.bt_bulb_elim.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_bulb_elim.Location = New System.Drawing.Point(140, 365)
        Me.bt_bulb_elim.Name = "bt_bulb_elim"
        Me.bt_bulb_elim.Size = New System.Drawing.Size(25, 25)
        Me.bt_bulb_elim.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.bt_bulb_elim, "elimina  scheda bulbo")
        Me.bt_bulb_elim.UseVisualStyleBackColor = False
        '
        'bt_bulb_agg
        '
        Me.bt_bulb_agg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_bulb_agg.Enabled = False
        Me.bt_bulb_agg.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_bulb_agg.Image = CType(resources.GetObject("bt_bulb_agg.Image"), System.Drawing.Image)
        Me.bt_bulb_agg.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_bulb_agg.Location = New System.Drawing.Point(115, 365)
        Me.bt_bulb_agg.Name = "bt_bulb_agg"
        Me.bt_bulb_agg.Size = New System.Drawing.Size(25, 25)
        Me.bt_bulb_agg.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me.bt_bulb_agg, "aggiunge scheda bulbo")
        Me.bt_bulb_agg.UseVisualStyleBackColor = False
        '
        'cmb_tir_bulbo
        '
        Me.cmb_tir_bulbo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_tir_bulbo.Enabled = False
        Me.cmb_tir_bulbo.FormattingEnabled = True
        Me.cmb_tir_bulbo.Location = New System.Drawing.Point(11, 367)
        Me.cmb_tir_bulbo.Name = "cmb_tir_bulbo"
        Me.cmb_tir_bulbo.Size = New System.Drawing.Size(100, 22)
        Me.cmb_tir_bulbo.TabIndex = 93
        '
        'gb_bulb
        '
        Me.gb_bulb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    End Sub
End Class
