Partial Class Principale
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        gb_bulb.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        gb_bulb.Controls.Add(Me.c_tir_bulb_alpha_a)
        gb_bulb.Controls.Add(Me.Label109)
        gb_bulb.Controls.Add(Me.Button55)
        gb_bulb.Controls.Add(Me.Label287)
        gb_bulb.Controls.Add(Me.Label286)
        gb_bulb.Controls.Add(Me.c_tir_bulb_alpha_a1)
        gb_bulb.Controls.Add(Me.Label283)
        gb_bulb.Controls.Add(Me.Label284)
        gb_bulb.Controls.Add(Me.c_tir_bulb_alpha_a0)
        gb_bulb.Controls.Add(Me.Label282)
        gb_bulb.Controls.Add(Me.Label236)
        gb_bulb.Controls.Add(Me.Label253)
        gb_bulb.Controls.Add(Me.c_tir_bulb_alpha)
        gb_bulb.Controls.Add(Me.Label78)
        gb_bulb.Controls.Add(Me.cmb_tir_bulbo_durata)
        gb_bulb.Controls.Add(Me.cmb_tir_bulbo_tipostr)
        gb_bulb.Controls.Add(Me.cmb_tir_bulbo_tipoiniez)
        gb_bulb.Controls.Add(Me.c_tir_bulb_diamP)
        gb_bulb.Controls.Add(Me.cmb_tir_bulbo_tiposuolo)
        gb_bulb.Controls.Add(Me.Label270)
        gb_bulb.Controls.Add(Me.Label269)
        gb_bulb.Controls.Add(Me.Label186)
        gb_bulb.Controls.Add(Me.Label238)
        gb_bulb.Controls.Add(Me.Label245)
        gb_bulb.Controls.Add(Me.Label246)
        gb_bulb.Controls.Add(Me.p_tir_nspt)
        gb_bulb.Controls.Add(Me.Panel51)
        gb_bulb.Enabled = False
        gb_bulb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gb_bulb.Location = New System.Drawing.Point(4, 371)
        gb_bulb.Name = "gb_bulb"
        gb_bulb.Size = New System.Drawing.Size(303, 197)
        gb_bulb.TabIndex = 92
        gb_bulb.TabStop = False
        '
        'c_tir_bulb_alpha_a
        '
        c_tir_bulb_alpha_a.Enabled = False
        c_tir_bulb_alpha_a.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_alpha_a.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_alpha_a.Location = New System.Drawing.Point(245, 119)
        c_tir_bulb_alpha_a.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        c_tir_bulb_alpha_a.Name = "c_tir_bulb_alpha_a"
        c_tir_bulb_alpha_a.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_alpha_a.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_bulb_alpha_a.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_alpha_a.NumValore = 40.0R
        c_tir_bulb_alpha_a.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_alpha_a.TabIndex = 246
        '
        'Label109
        '
        Label109.Image = CType(resources.GetObject("Label109.Image"), System.Drawing.Image)
        Label109.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label109.Location = New System.Drawing.Point(209, 122)
        Label109.Name = "Label109"
        Label109.Size = New System.Drawing.Size(16, 14)
        Label109.TabIndex = 249
        Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button55
        '
        Button55.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Button55.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button55.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Button55.Location = New System.Drawing.Point(270, 117)
        Button55.Name = "Button55"
        Button55.Size = New System.Drawing.Size(18, 21)
        Button55.TabIndex = 248
        Button55.Text = "?"
        Button55.TextAlign = System.Drawing.ContentAlignment.TopCenter
        ToolTip1.SetToolTip(Button55, "?")
        Button55.UseVisualStyleBackColor = False
        '
        'Label287
        '
        Label287.AutoSize = True
        Label287.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label287.Location = New System.Drawing.Point(235, 122)
        Label287.Name = "Label287"
        Label287.Size = New System.Drawing.Size(13, 14)
        Label287.TabIndex = 247
        Label287.Text = "="
        '
        'Label286
        '
        Label286.AutoSize = True
        Label286.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Label286.Location = New System.Drawing.Point(225, 119)
        Label286.Name = "Label286"
        Label286.Size = New System.Drawing.Size(14, 13)
        Label286.TabIndex = 244
        Label286.Text = "a"
        '
        'c_tir_bulb_alpha_a1
        '
        c_tir_bulb_alpha_a1.Enabled = False
        c_tir_bulb_alpha_a1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_alpha_a1.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_alpha_a1.Location = New System.Drawing.Point(185, 119)
        c_tir_bulb_alpha_a1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        c_tir_bulb_alpha_a1.Name = "c_tir_bulb_alpha_a1"
        c_tir_bulb_alpha_a1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_alpha_a1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_bulb_alpha_a1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_alpha_a1.NumValore = 40.0R
        c_tir_bulb_alpha_a1.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_alpha_a1.TabIndex = 243
        '
        'Label283
        '
        Label283.AutoSize = True
        Label283.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label283.Location = New System.Drawing.Point(156, 121)
        Label283.Name = "Label283"
        Label283.Size = New System.Drawing.Size(33, 14)
        Label283.TabIndex = 242
        Label283.Text = "max="
        '
        'Label284
        '
        Label284.AutoSize = True
        Label284.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Label284.Location = New System.Drawing.Point(147, 118)
        Label284.Name = "Label284"
        Label284.Size = New System.Drawing.Size(14, 13)
        Label284.TabIndex = 241
        Label284.Text = "a"
        '
        'c_tir_bulb_alpha_a0
        '
        c_tir_bulb_alpha_a0.Enabled = False
        c_tir_bulb_alpha_a0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_alpha_a0.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_alpha_a0.Location = New System.Drawing.Point(122, 119)
        c_tir_bulb_alpha_a0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        c_tir_bulb_alpha_a0.Name = "c_tir_bulb_alpha_a0"
        c_tir_bulb_alpha_a0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_alpha_a0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_bulb_alpha_a0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_alpha_a0.NumValore = 1.25R
        c_tir_bulb_alpha_a0.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_alpha_a0.TabIndex = 240
        '
        'Label282
        '
        Label282.AutoSize = True
        Label282.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label282.Location = New System.Drawing.Point(96, 121)
        Label282.Name = "Label282"
        Label282.Size = New System.Drawing.Size(29, 14)
        Label282.TabIndex = 239
        Label282.Text = "min="
        '
        'Label236
        '
        Label236.AutoSize = True
        Label236.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Label236.Location = New System.Drawing.Point(87, 118)
        Label236.Name = "Label236"
        Label236.Size = New System.Drawing.Size(14, 13)
        Label236.TabIndex = 238
        Label236.Text = "a"
        '
        'Label253
        '
        Label253.AutoSize = True
        Label253.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label253.Location = New System.Drawing.Point(74, 121)
        Label253.Name = "Label253"
        Label253.Size = New System.Drawing.Size(16, 14)
        Label253.TabIndex = 128
        Label253.Text = "%"
        '
        'c_tir_bulb_alpha
        '
        c_tir_bulb_alpha.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_alpha.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_alpha.Location = New System.Drawing.Point(43, 118)
        c_tir_bulb_alpha.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_bulb_alpha.Name = "c_tir_bulb_alpha"
        c_tir_bulb_alpha.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_alpha.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_bulb_alpha.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_alpha.NumValore = 40.0R
        c_tir_bulb_alpha.Size = New System.Drawing.Size(30, 20)
        c_tir_bulb_alpha.TabIndex = 121
        '
        'Label78
        '
        Label78.AutoSize = True
        Label78.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Label78.Location = New System.Drawing.Point(15, 122)
        Label78.Name = "Label78"
        Label78.Size = New System.Drawing.Size(26, 13)
        Label78.TabIndex = 119
        Label78.Text = "a ="
        '
        'cmb_tir_bulbo_durata
        '
        cmb_tir_bulbo_durata.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_tir_bulbo_durata.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb_tir_bulbo_durata.FormattingEnabled = True
        cmb_tir_bulbo_durata.Location = New System.Drawing.Point(157, 75)
        cmb_tir_bulbo_durata.Name = "cmb_tir_bulbo_durata"
        cmb_tir_bulbo_durata.Size = New System.Drawing.Size(100, 20)
        cmb_tir_bulbo_durata.TabIndex = 114
        '
        'cmb_tir_bulbo_tipostr
        '
        cmb_tir_bulbo_tipostr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_tir_bulbo_tipostr.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb_tir_bulbo_tipostr.FormattingEnabled = True
        cmb_tir_bulbo_tipostr.Location = New System.Drawing.Point(157, 37)
        cmb_tir_bulbo_tipostr.Name = "cmb_tir_bulbo_tipostr"
        cmb_tir_bulbo_tipostr.Size = New System.Drawing.Size(100, 20)
        cmb_tir_bulbo_tipostr.TabIndex = 113
        '
        'cmb_tir_bulbo_tipoiniez
        '
        cmb_tir_bulbo_tipoiniez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_tir_bulbo_tipoiniez.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb_tir_bulbo_tipoiniez.FormattingEnabled = True
        cmb_tir_bulbo_tipoiniez.Location = New System.Drawing.Point(7, 74)
        cmb_tir_bulbo_tipoiniez.Name = "cmb_tir_bulbo_tipoiniez"
        cmb_tir_bulbo_tipoiniez.Size = New System.Drawing.Size(139, 20)
        cmb_tir_bulbo_tipoiniez.TabIndex = 112
        '
        'c_tir_bulb_diamP
        '
        c_tir_bulb_diamP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_diamP.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_diamP.Location = New System.Drawing.Point(43, 99)
        c_tir_bulb_diamP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_bulb_diamP.Name = "c_tir_bulb_diamP"
        c_tir_bulb_diamP.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_diamP.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_bulb_diamP.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_diamP.NumValore = 40.0R
        c_tir_bulb_diamP.Size = New System.Drawing.Size(48, 20)
        c_tir_bulb_diamP.TabIndex = 110
        '
        'cmb_tir_bulbo_tiposuolo
        '
        cmb_tir_bulbo_tiposuolo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_tir_bulbo_tiposuolo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb_tir_bulbo_tiposuolo.FormattingEnabled = True
        cmb_tir_bulbo_tiposuolo.Location = New System.Drawing.Point(7, 37)
        cmb_tir_bulbo_tiposuolo.Name = "cmb_tir_bulbo_tiposuolo"
        cmb_tir_bulbo_tiposuolo.Size = New System.Drawing.Size(139, 20)
        cmb_tir_bulbo_tiposuolo.TabIndex = 111
        '
        'Label270
        '
        Label270.AutoSize = True
        Label270.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label270.Location = New System.Drawing.Point(6, 102)
        Label270.Name = "Label270"
        Label270.Size = New System.Drawing.Size(35, 14)
        Label270.TabIndex = 108
        Label270.Text = "Ø b ="
        '
        'Label269
        '
        Label269.AutoSize = True
        Label269.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label269.Location = New System.Drawing.Point(97, 104)
        Label269.Name = "Label269"
        Label269.Size = New System.Drawing.Size(111, 12)
        Label269.TabIndex = 109
        Label269.Text = "(diametro di perforazione)"
        '
        'Label186
        '
        Label186.AutoSize = True
        Label186.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label186.Location = New System.Drawing.Point(10, 23)
        Label186.Name = "Label186"
        Label186.Size = New System.Drawing.Size(71, 12)
        Label186.TabIndex = 115
        Label186.Text = "- tipologia Suolo"
        '
        'Label238
        '
        Label238.AutoSize = True
        Label238.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label238.Location = New System.Drawing.Point(10, 60)
        Label238.Name = "Label238"
        Label238.Size = New System.Drawing.Size(84, 12)
        Label238.TabIndex = 116
        Label238.Text = "- tipologia Iniezione"
        '
        'Label245
        '
        Label245.AutoSize = True
        Label245.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label245.Location = New System.Drawing.Point(160, 61)
        Label245.Name = "Label245"
        Label245.Size = New System.Drawing.Size(69, 12)
        Label245.TabIndex = 118
        Label245.Text = "- durata Utilizzo"
        '
        'Label246
        '
        Label246.AutoSize = True
        Label246.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label246.Location = New System.Drawing.Point(160, 23)
        Label246.Name = "Label246"
        Label246.Size = New System.Drawing.Size(91, 12)
        Label246.TabIndex = 117
        Label246.Text = "- tipologia Strutturale"
        '
        'p_tir_nspt
        '
        p_tir_nspt.Controls.Add(Me.Label254)
        p_tir_nspt.Controls.Add(Me.Label247)
        p_tir_nspt.Controls.Add(Me.c_tir_bulb_nsptNum)
        p_tir_nspt.Controls.Add(Me.Label252)
        p_tir_nspt.Controls.Add(Me.Label248)
        p_tir_nspt.Controls.Add(Me.c_tir_bulb_nsptMed)
        p_tir_nspt.Controls.Add(Me.c_tir_bulb_nspt)
        p_tir_nspt.Controls.Add(Me.c_tir_bulb_nsptMin)
        p_tir_nspt.Controls.Add(Me.rb_tir_nspt1)
        p_tir_nspt.Controls.Add(Me.Label237)
        p_tir_nspt.Controls.Add(Me.rb_tir_nspt0)
        p_tir_nspt.Location = New System.Drawing.Point(2, 137)
        p_tir_nspt.Name = "p_tir_nspt"
        p_tir_nspt.Size = New System.Drawing.Size(304, 60)
        p_tir_nspt.TabIndex = 236
        '
        'Label254
        '
        Label254.AutoSize = True
        Label254.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label254.Location = New System.Drawing.Point(240, 24)
        Label254.Name = "Label254"
        Label254.Size = New System.Drawing.Size(59, 12)
        Label254.TabIndex = 136
        Label254.Text = "(num. prove)"
        '
        'Label247
        '
        Label247.AutoSize = True
        Label247.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label247.Location = New System.Drawing.Point(1, 10)
        Label247.Name = "Label247"
        Label247.Size = New System.Drawing.Size(41, 14)
        Label247.TabIndex = 122
        Label247.Text = "nspt ="
        '
        'c_tir_bulb_nsptNum
        '
        c_tir_bulb_nsptNum.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_nsptNum.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_nsptNum.Location = New System.Drawing.Point(214, 21)
        c_tir_bulb_nsptNum.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_bulb_nsptNum.Name = "c_tir_bulb_nsptNum"
        c_tir_bulb_nsptNum.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_nsptNum.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_bulb_nsptNum.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_nsptNum.NumValore = 40.0R
        c_tir_bulb_nsptNum.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_nsptNum.TabIndex = 135
        '
        'Label252
        '
        Label252.AutoSize = True
        Label252.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label252.Location = New System.Drawing.Point(161, 41)
        Label252.Name = "Label252"
        Label252.Size = New System.Drawing.Size(58, 12)
        Label252.TabIndex = 134
        Label252.Text = "(Nspt Medio)"
        '
        'Label248
        '
        Label248.AutoSize = True
        Label248.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label248.Location = New System.Drawing.Point(161, 7)
        Label248.Name = "Label248"
        Label248.Size = New System.Drawing.Size(31, 12)
        Label248.TabIndex = 123
        Label248.Text = "(Nspt)"
        '
        'c_tir_bulb_nsptMed
        '
        c_tir_bulb_nsptMed.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_nsptMed.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_nsptMed.Location = New System.Drawing.Point(135, 38)
        c_tir_bulb_nsptMed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_bulb_nsptMed.Name = "c_tir_bulb_nsptMed"
        c_tir_bulb_nsptMed.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_nsptMed.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_bulb_nsptMed.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_nsptMed.NumValore = 40.0R
        c_tir_bulb_nsptMed.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_nsptMed.TabIndex = 133
        '
        'c_tir_bulb_nspt
        '
        c_tir_bulb_nspt.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_nspt.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_nspt.Location = New System.Drawing.Point(135, 4)
        c_tir_bulb_nspt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_bulb_nspt.Name = "c_tir_bulb_nspt"
        c_tir_bulb_nspt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_nspt.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_bulb_nspt.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_nspt.NumValore = 40.0R
        c_tir_bulb_nspt.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_nspt.TabIndex = 124
        '
        'c_tir_bulb_nsptMin
        '
        c_tir_bulb_nsptMin.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_nsptMin.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_nsptMin.Location = New System.Drawing.Point(135, 21)
        c_tir_bulb_nsptMin.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        c_tir_bulb_nsptMin.Name = "c_tir_bulb_nsptMin"
        c_tir_bulb_nsptMin.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_nsptMin.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_bulb_nsptMin.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_nsptMin.NumValore = 40.0R
        c_tir_bulb_nsptMin.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_nsptMin.TabIndex = 132
        '
        'rb_tir_nspt1
        '
        rb_tir_nspt1.AutoSize = True
        rb_tir_nspt1.Location = New System.Drawing.Point(42, 18)
        rb_tir_nspt1.Name = "rb_tir_nspt1"
        rb_tir_nspt1.Size = New System.Drawing.Size(85, 18)
        rb_tir_nspt1.TabIndex = 130
        rb_tir_nspt1.TabStop = True
        rb_tir_nspt1.Text = "n valori Nspt"
        rb_tir_nspt1.UseVisualStyleBackColor = True
        '
        'Label237
        '
        Label237.AutoSize = True
        Label237.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label237.Location = New System.Drawing.Point(161, 24)
        Label237.Name = "Label237"
        Label237.Size = New System.Drawing.Size(48, 12)
        Label237.TabIndex = 131
        Label237.Text = "(Nspt Min)"
        '
        'rb_tir_nspt0
        '
        rb_tir_nspt0.AutoSize = True
        rb_tir_nspt0.Location = New System.Drawing.Point(42, 3)
        rb_tir_nspt0.Name = "rb_tir_nspt0"
        rb_tir_nspt0.Size = New System.Drawing.Size(95, 18)
        rb_tir_nspt0.TabIndex = 129
        rb_tir_nspt0.TabStop = True
        rb_tir_nspt0.Text = "un valore Nspt"
        rb_tir_nspt0.UseVisualStyleBackColor = True
        '
        'Panel51
        '
        Panel51.Controls.Add(Me.Label268)
        Panel51.Controls.Add(Me.Label271)
        Panel51.Controls.Add(Me.Label272)
        Panel51.Controls.Add(Me.c_tir_bulb_plNum)
        Panel51.Controls.Add(Me.Label273)
        Panel51.Controls.Add(Me.Label274)
        Panel51.Controls.Add(Me.c_tir_bulb_plMed)
        Panel51.Controls.Add(Me.c_tir_bulb_pl)
        Panel51.Controls.Add(Me.c_tir_bulb_plMin)
        Panel51.Controls.Add(Me.rb_tir_pl1)
        Panel51.Controls.Add(Me.Label275)
        Panel51.Controls.Add(Me.rb_tir_pl0)
        Panel51.Location = New System.Drawing.Point(2, 138)
        Panel51.Name = "Panel51"
        Panel51.Size = New System.Drawing.Size(310, 60)
        Panel51.TabIndex = 237
        '
        'Label268
        '
        Label268.AutoSize = True
        Label268.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label268.Location = New System.Drawing.Point(192, 6)
        Label268.Name = "Label268"
        Label268.Size = New System.Drawing.Size(115, 12)
        Label268.TabIndex = 131
        Label268.Text = "(pressione limite (Menard))"
        '
        'Label271
        '
        Label271.AutoSize = True
        Label271.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label271.Location = New System.Drawing.Point(230, 24)
        Label271.Name = "Label271"
        Label271.Size = New System.Drawing.Size(59, 12)
        Label271.TabIndex = 136
        Label271.Text = "(num. prove)"
        '
        'Label272
        '
        Label272.AutoSize = True
        Label272.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label272.Location = New System.Drawing.Point(1, 10)
        Label272.Name = "Label272"
        Label272.Size = New System.Drawing.Size(26, 14)
        Label272.TabIndex = 122
        Label272.Text = "pl ="
        '
        'c_tir_bulb_plNum
        '
        c_tir_bulb_plNum.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_plNum.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_plNum.Location = New System.Drawing.Point(204, 21)
        c_tir_bulb_plNum.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_bulb_plNum.Name = "c_tir_bulb_plNum"
        c_tir_bulb_plNum.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_plNum.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_plNum.NumValore = 12.0R
        c_tir_bulb_plNum.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_plNum.TabIndex = 135
        '
        'Label273
        '
        Label273.AutoSize = True
        Label273.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label273.Location = New System.Drawing.Point(137, 41)
        Label273.Name = "Label273"
        Label273.Size = New System.Drawing.Size(76, 12)
        Label273.TabIndex = 134
        Label273.Text = "(daN/cm2 Medio)"
        '
        'Label274
        '
        Label274.AutoSize = True
        Label274.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label274.Location = New System.Drawing.Point(137, 7)
        Label274.Name = "Label274"
        Label274.Size = New System.Drawing.Size(49, 12)
        Label274.TabIndex = 123
        Label274.Text = "(daN/cm2)"
        '
        'c_tir_bulb_plMed
        '
        c_tir_bulb_plMed.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_plMed.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_plMed.Location = New System.Drawing.Point(111, 38)
        c_tir_bulb_plMed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_bulb_plMed.Name = "c_tir_bulb_plMed"
        c_tir_bulb_plMed.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_plMed.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_plMed.NumValore = 12.0R
        c_tir_bulb_plMed.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_plMed.TabIndex = 133
        '
        'c_tir_bulb_pl
        '
        c_tir_bulb_pl.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_pl.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_pl.Location = New System.Drawing.Point(111, 4)
        c_tir_bulb_pl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_bulb_pl.Name = "c_tir_bulb_pl"
        c_tir_bulb_pl.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_pl.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_pl.NumValore = 12.0R
        c_tir_bulb_pl.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_pl.TabIndex = 124
        '
        'c_tir_bulb_plMin
        '
        c_tir_bulb_plMin.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_bulb_plMin.ForeColor = System.Drawing.Color.Black
        c_tir_bulb_plMin.Location = New System.Drawing.Point(111, 21)
        c_tir_bulb_plMin.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        c_tir_bulb_plMin.Name = "c_tir_bulb_plMin"
        c_tir_bulb_plMin.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_bulb_plMin.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_bulb_plMin.NumValore = 12.0R
        c_tir_bulb_plMin.Size = New System.Drawing.Size(25, 18)
        c_tir_bulb_plMin.TabIndex = 132
        '
        'rb_tir_pl1
        '
        rb_tir_pl1.AutoSize = True
        rb_tir_pl1.Location = New System.Drawing.Point(30, 18)
        rb_tir_pl1.Name = "rb_tir_pl1"
        rb_tir_pl1.Size = New System.Drawing.Size(71, 18)
        rb_tir_pl1.TabIndex = 130
        rb_tir_pl1.TabStop = True
        rb_tir_pl1.Text = "n valori pl"
        rb_tir_pl1.UseVisualStyleBackColor = True
        '
        'Label275
        '
        Label275.AutoSize = True
        Label275.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label275.Location = New System.Drawing.Point(137, 24)
        Label275.Name = "Label275"
        Label275.Size = New System.Drawing.Size(66, 12)
        Label275.TabIndex = 131
        Label275.Text = "(daN/cm2 Min)"
        '
        'rb_tir_pl0
        '
        rb_tir_pl0.AutoSize = True
        rb_tir_pl0.Location = New System.Drawing.Point(30, 3)
        rb_tir_pl0.Name = "rb_tir_pl0"
        rb_tir_pl0.Size = New System.Drawing.Size(81, 18)
        rb_tir_pl0.TabIndex = 129
        rb_tir_pl0.TabStop = True
        rb_tir_pl0.Text = "un valore pl"
        rb_tir_pl0.UseVisualStyleBackColor = True
        '
        'bt_tir_elim
        '
        bt_tir_elim.Enabled = False
        bt_tir_elim.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        bt_tir_elim.Image = CType(resources.GetObject("bt_tir_elim.Image"), System.Drawing.Image)
        bt_tir_elim.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        bt_tir_elim.Location = New System.Drawing.Point(140, 21)
        bt_tir_elim.Name = "bt_tir_elim"
        bt_tir_elim.Size = New System.Drawing.Size(25, 25)
        bt_tir_elim.TabIndex = 90
        ToolTip1.SetToolTip(bt_tir_elim, "elimina fila tiranti")
        bt_tir_elim.UseVisualStyleBackColor = False
        '
        'bt_tir_agg
        '
        bt_tir_agg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        bt_tir_agg.Enabled = False
        bt_tir_agg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        bt_tir_agg.Image = CType(resources.GetObject("bt_tir_agg.Image"), System.Drawing.Image)
        bt_tir_agg.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        bt_tir_agg.Location = New System.Drawing.Point(115, 21)
        bt_tir_agg.Name = "bt_tir_agg"
        bt_tir_agg.Size = New System.Drawing.Size(25, 25)
        bt_tir_agg.TabIndex = 89
        ToolTip1.SetToolTip(bt_tir_agg, "aggiunge fila tiranti")
        bt_tir_agg.UseVisualStyleBackColor = False
        '
        'Panel25
        '
        Panel25.BackColor = System.Drawing.Color.Transparent
        Panel25.BackgroundImage = CType(resources.GetObject("Panel25.BackgroundImage"), System.Drawing.Image)
        Panel25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Panel25.Location = New System.Drawing.Point(10, 250)
        Panel25.Name = "Panel25"
        Panel25.Size = New System.Drawing.Size(293, 105)
        Panel25.TabIndex = 88
        '
        'cmb_tir_listafile
        '
        cmb_tir_listafile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_tir_listafile.Enabled = False
        cmb_tir_listafile.FormattingEnabled = True
        cmb_tir_listafile.Location = New System.Drawing.Point(11, 23)
        cmb_tir_listafile.Name = "cmb_tir_listafile"
        cmb_tir_listafile.Size = New System.Drawing.Size(100, 22)
        cmb_tir_listafile.TabIndex = 87
        '
        'gb_tir
        '
        gb_tir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gb_tir.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        gb_tir.Controls.Add(Me.Label184)
        gb_tir.Controls.Add(Me.cmb_tir_indB)
        gb_tir.Controls.Add(Me.txt_tir_desc)
        gb_tir.Controls.Add(Me.c_tir_acc_Aacc)
        gb_tir.Controls.Add(Me.Label190)
        gb_tir.Controls.Add(Me.Label192)
        gb_tir.Controls.Add(Me.c_tir_acc_pret)
        gb_tir.Controls.Add(Me.Label176)
        gb_tir.Controls.Add(Me.Label181)
        gb_tir.Controls.Add(Me.c_tir_i)
        gb_tir.Controls.Add(Me.c_tir_it)
        gb_tir.Controls.Add(Me.Label15)
        gb_tir.Controls.Add(Me.Label17)
        gb_tir.Controls.Add(Me.Label18)
        gb_tir.Controls.Add(Me.Label20)
        gb_tir.Controls.Add(Me.Label27)
        gb_tir.Controls.Add(Me.Label73)
        gb_tir.Controls.Add(Me.c_tir_sc)
        gb_tir.Controls.Add(Me.Label116)
        gb_tir.Controls.Add(Me.Label117)
        gb_tir.Controls.Add(Me.c_tir_Lsig)
        gb_tir.Controls.Add(Me.Label118)
        gb_tir.Controls.Add(Me.Label119)
        gb_tir.Controls.Add(Me.c_tir_Llib)
        gb_tir.Controls.Add(Me.Label120)
        gb_tir.Controls.Add(Me.Label121)
        gb_tir.Controls.Add(Me.c_tir_z)
        gb_tir.Enabled = False
        gb_tir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gb_tir.Location = New System.Drawing.Point(4, 27)
        gb_tir.Name = "gb_tir"
        gb_tir.Size = New System.Drawing.Size(303, 261)
        gb_tir.TabIndex = 86
        gb_tir.TabStop = False
        '
        'Label184
        '
        Label184.AutoSize = True
        Label184.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label184.Location = New System.Drawing.Point(142, 164)
        Label184.Name = "Label184"
        Label184.Size = New System.Drawing.Size(66, 12)
        Label184.TabIndex = 125
        Label184.Text = "(scheda bulbo)"
        '
        'cmb_tir_indB
        '
        cmb_tir_indB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_tir_indB.FormattingEnabled = True
        cmb_tir_indB.Location = New System.Drawing.Point(46, 158)
        cmb_tir_indB.Name = "cmb_tir_indB"
        cmb_tir_indB.Size = New System.Drawing.Size(81, 22)
        cmb_tir_indB.TabIndex = 124
        '
        'txt_tir_desc
        '
        txt_tir_desc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txt_tir_desc.Location = New System.Drawing.Point(7, 20)
        txt_tir_desc.Name = "txt_tir_desc"
        txt_tir_desc.Size = New System.Drawing.Size(154, 20)
        txt_tir_desc.TabIndex = 123
        txt_tir_desc.Text = "descrizione"
        '
        'c_tir_acc_Aacc
        '
        c_tir_acc_Aacc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_acc_Aacc.ForeColor = System.Drawing.Color.Black
        c_tir_acc_Aacc.Location = New System.Drawing.Point(46, 200)
        c_tir_acc_Aacc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_acc_Aacc.Name = "c_tir_acc_Aacc"
        c_tir_acc_Aacc.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Area, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_acc_Aacc.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_acc_Aacc.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_acc_Aacc.NumValore = 40.0R
        c_tir_acc_Aacc.Size = New System.Drawing.Size(90, 20)
        c_tir_acc_Aacc.TabIndex = 122
        '
        'Label190
        '
        Label190.AutoSize = True
        Label190.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label190.Location = New System.Drawing.Point(142, 205)
        Label190.Name = "Label190"
        Label190.Size = New System.Drawing.Size(106, 12)
        Label190.TabIndex = 121
        Label190.Text = "(area acciaio in trazione)"
        '
        'Label192
        '
        Label192.AutoSize = True
        Label192.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label192.Location = New System.Drawing.Point(6, 203)
        Label192.Name = "Label192"
        Label192.Size = New System.Drawing.Size(36, 14)
        Label192.TabIndex = 120
        Label192.Text = "Aac ="
        '
        'c_tir_acc_pret
        '
        c_tir_acc_pret.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_acc_pret.ForeColor = System.Drawing.Color.Black
        c_tir_acc_pret.Location = New System.Drawing.Point(46, 181)
        c_tir_acc_pret.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_acc_pret.Name = "c_tir_acc_pret"
        c_tir_acc_pret.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Forza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_acc_pret.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_acc_pret.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_acc_pret.NumValore = 40.0R
        c_tir_acc_pret.Size = New System.Drawing.Size(89, 20)
        c_tir_acc_pret.TabIndex = 119
        '
        'Label176
        '
        Label176.AutoSize = True
        Label176.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label176.Location = New System.Drawing.Point(142, 185)
        Label176.Name = "Label176"
        Label176.Size = New System.Drawing.Size(59, 12)
        Label176.TabIndex = 118
        Label176.Text = "(pretensione)"
        '
        'Label181
        '
        Label181.AutoSize = True
        Label181.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label181.Location = New System.Drawing.Point(6, 184)
        Label181.Name = "Label181"
        Label181.Size = New System.Drawing.Size(38, 14)
        Label181.TabIndex = 117
        Label181.Text = "Pret. ="
        '
        'c_tir_i
        '
        c_tir_i.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_i.ForeColor = System.Drawing.Color.Black
        c_tir_i.Location = New System.Drawing.Point(46, 118)
        c_tir_i.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_i.Name = "c_tir_i"
        c_tir_i.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_i.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_i.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_i.NumValore = 40.0R
        c_tir_i.Size = New System.Drawing.Size(60, 20)
        c_tir_i.TabIndex = 107
        '
        'c_tir_it
        '
        c_tir_it.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_it.ForeColor = System.Drawing.Color.Black
        c_tir_it.Location = New System.Drawing.Point(46, 137)
        c_tir_it.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_it.Name = "c_tir_it"
        c_tir_it.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        c_tir_it.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TRONCA, 2, 6, -1, 0)
        c_tir_it.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRORI
        c_tir_it.NumValore = 40.0R
        c_tir_it.Size = New System.Drawing.Size(49, 20)
        c_tir_it.TabIndex = 106
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.Location = New System.Drawing.Point(107, 141)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(74, 12)
        Label15.TabIndex = 105
        Label15.Text = "(inclinazione fila)"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.Location = New System.Drawing.Point(18, 140)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(26, 14)
        Label17.TabIndex = 104
        Label17.Text = "i t ="
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.Location = New System.Drawing.Point(107, 123)
    End Sub

End Class
