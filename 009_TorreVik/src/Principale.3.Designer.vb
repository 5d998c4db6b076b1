Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'c_mens_M_h2
        '
        Me.c_mens_M_h2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_M_h2.ForeColor = System.Drawing.Color.Black
        Me.c_mens_M_h2.Location = New System.Drawing.Point(35, 98)
        Me.c_mens_M_h2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_M_h2.Name = "c_mens_M_h2"
        Me.c_mens_M_h2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_M_h2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_M_h2.NumValore = 40.0R
        Me.c_mens_M_h2.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_M_h2.TabIndex = 31
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(89, 84)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(100, 12)
        Me.Label46.TabIndex = 30
        Me.Label46.Text = "(altezza inizio mensola)"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(4, 82)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(29, 14)
        Me.Label47.TabIndex = 29
        Me.Label47.Text = "h1 ="
        '
        'c_mens_M_h1
        '
        Me.c_mens_M_h1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_M_h1.ForeColor = System.Drawing.Color.Black
        Me.c_mens_M_h1.Location = New System.Drawing.Point(35, 79)
        Me.c_mens_M_h1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_M_h1.Name = "c_mens_M_h1"
        Me.c_mens_M_h1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_M_h1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_M_h1.NumValore = 40.0R
        Me.c_mens_M_h1.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_M_h1.TabIndex = 28
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(89, 65)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(91, 12)
        Me.Label49.TabIndex = 27
        Me.Label49.Text = "(quota fine mensola)"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(4, 63)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 14)
        Me.Label50.TabIndex = 26
        Me.Label50.Text = "d2 ="
        '
        'c_mens_M_d2
        '
        Me.c_mens_M_d2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_M_d2.ForeColor = System.Drawing.Color.Black
        Me.c_mens_M_d2.Location = New System.Drawing.Point(35, 60)
        Me.c_mens_M_d2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_M_d2.Name = "c_mens_M_d2"
        Me.c_mens_M_d2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_M_d2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_M_d2.NumValore = 40.0R
        Me.c_mens_M_d2.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_M_d2.TabIndex = 25
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(89, 46)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(95, 12)
        Me.Label51.TabIndex = 24
        Me.Label51.Text = "(quota inizio mensola)"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(4, 44)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 14)
        Me.Label52.TabIndex = 23
        Me.Label52.Text = "d1 ="
        '
        'c_mens_M_d1
        '
        Me.c_mens_M_d1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_M_d1.ForeColor = System.Drawing.Color.Black
        Me.c_mens_M_d1.Location = New System.Drawing.Point(35, 41)
        Me.c_mens_M_d1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_M_d1.Name = "c_mens_M_d1"
        Me.c_mens_M_d1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_M_d1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_M_d1.NumValore = 40.0R
        Me.c_mens_M_d1.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_M_d1.TabIndex = 22
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(89, 27)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(89, 12)
        Me.Label53.TabIndex = 21
        Me.Label53.Text = "(lunghezza mensola)"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(3, 25)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(30, 14)
        Me.Label54.TabIndex = 20
        Me.Label54.Text = "lm ="
        '
        'c_mens_M_lm
        '
        Me.c_mens_M_lm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_M_lm.ForeColor = System.Drawing.Color.Black
        Me.c_mens_M_lm.Location = New System.Drawing.Point(35, 22)
        Me.c_mens_M_lm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_M_lm.Name = "c_mens_M_lm"
        Me.c_mens_M_lm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_M_lm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_M_lm.NumValore = 40.0R
        Me.c_mens_M_lm.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_M_lm.TabIndex = 19
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel11.Location = New System.Drawing.Point(205, 30)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(110, 115)
        Me.Panel11.TabIndex = 54
        '
        'cb_mens_att_mensM
        '
        Me.cb_mens_att_mensM.AutoSize = True
        Me.cb_mens_att_mensM.Location = New System.Drawing.Point(3, 3)
        Me.cb_mens_att_mensM.Name = "cb_mens_att_mensM"
        Me.cb_mens_att_mensM.Size = New System.Drawing.Size(155, 18)
        Me.cb_mens_att_mensM.TabIndex = 53
        Me.cb_mens_att_mensM.Text = "attiva mensole a monte"
        Me.cb_mens_att_mensM.UseVisualStyleBackColor = True
        '
        'CtrTendinaMens_valle
        '
        Me.CtrTendinaMens_valle.BackColor = System.Drawing.Color.White
        Me.CtrTendinaMens_valle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrTendinaMens_valle.Controls.Add(Me.Panel12)
        Me.CtrTendinaMens_valle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrTendinaMens_valle.Location = New System.Drawing.Point(3, 224)
        Me.CtrTendinaMens_valle.Name = "CtrTendinaMens_valle"
        Me.CtrTendinaMens_valle.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrTendinaMens_valle.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrTendinaMens_valle.PanColoreSfondoTitolo0 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CtrTendinaMens_valle.PanColoreSfondoTitolo1 = System.Drawing.Color.Gray
        Me.CtrTendinaMens_valle.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrTendinaMens_valle.PanImmagine = Nothing
        Me.CtrTendinaMens_valle.PanTitolo = "  Mensola a valle"
        Me.CtrTendinaMens_valle.Size = New System.Drawing.Size(318, 215)
        Me.CtrTendinaMens_valle.TabIndex = 6
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel12.Controls.Add(Me.Label235)
        Me.Panel12.Controls.Add(Me.Button3)
        Me.Panel12.Controls.Add(Me.Button4)
        Me.Panel12.Controls.Add(Me.ComboBox2)
        Me.Panel12.Controls.Add(Me.GroupBox2)
        Me.Panel12.Controls.Add(Me.Panel13)
        Me.Panel12.Controls.Add(Me.cb_mens_att_mensV)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Enabled = False
        Me.Panel12.Location = New System.Drawing.Point(0, 20)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(316, 193)
        Me.Panel12.TabIndex = 2
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label235.Location = New System.Drawing.Point(146, 6)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(86, 12)
        Me.Label235.TabIndex = 62
        Me.Label235.Text = "(presto disponibile!)"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(138, 21)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 23)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "E"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(115, 21)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(23, 23)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "A"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(11, 23)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(100, 22)
        Me.ComboBox2.TabIndex = 50
        Me.ComboBox2.Text = "mens. v. 1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label70)
        Me.GroupBox2.Controls.Add(Me.Label71)
        Me.GroupBox2.Controls.Add(Me.c_mens_V_num)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label60)
        Me.GroupBox2.Controls.Add(Me.Label62)
        Me.GroupBox2.Controls.Add(Me.Label64)
        Me.GroupBox2.Controls.Add(Me.Label66)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.c_mens_V_s)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Controls.Add(Me.c_mens_V_h2)
        Me.GroupBox2.Controls.Add(Me.Label61)
        Me.GroupBox2.Controls.Add(Me.c_mens_V_h1)
        Me.GroupBox2.Controls.Add(Me.Label63)
        Me.GroupBox2.Controls.Add(Me.c_mens_V_d2)
        Me.GroupBox2.Controls.Add(Me.Label65)
        Me.GroupBox2.Controls.Add(Me.c_mens_V_d1)
        Me.GroupBox2.Controls.Add(Me.Label67)
        Me.GroupBox2.Controls.Add(Me.c_mens_V_lm)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(195, 161)
        Me.GroupBox2.TabIndex = 49
        Me.GroupBox2.TabStop = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(89, 142)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(105, 12)
        Me.Label70.TabIndex = 62
        Me.Label70.Text = "(n° di mensole al metro)"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(6, 140)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(27, 14)
        Me.Label71.TabIndex = 61
        Me.Label71.Text = "n° ="
        '
        'c_mens_V_num
        '
        Me.c_mens_V_num.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_V_num.ForeColor = System.Drawing.Color.Black
        Me.c_mens_V_num.Location = New System.Drawing.Point(35, 137)
        Me.c_mens_V_num.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_V_num.Name = "c_mens_V_num"
        Me.c_mens_V_num.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_V_num.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_V_num.NumValore = 40.0R
        Me.c_mens_V_num.Size = New System.Drawing.Size(35, 20)
        Me.c_mens_V_num.TabIndex = 60
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(89, 123)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(87, 12)
        Me.Label56.TabIndex = 59
        Me.Label56.Text = "(spessore mensola)"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(89, 104)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(96, 12)
        Me.Label58.TabIndex = 58
        Me.Label58.Text = "(altezza fine mensola)"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(89, 85)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(100, 12)
        Me.Label60.TabIndex = 57
        Me.Label60.Text = "(altezza inizio mensola)"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(89, 66)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(91, 12)
        Me.Label62.TabIndex = 56
        Me.Label62.Text = "(quota fine mensola)"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(89, 47)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(95, 12)
        Me.Label64.TabIndex = 55
        Me.Label64.Text = "(quota inizio mensola)"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(89, 28)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(89, 12)
        Me.Label66.TabIndex = 54
        Me.Label66.Text = "(lunghezza mensola)"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(10, 121)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(23, 14)
        Me.Label57.TabIndex = 53
        Me.Label57.Text = "s ="
        '
        'c_mens_V_s
        '
        Me.c_mens_V_s.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_V_s.ForeColor = System.Drawing.Color.Black
        Me.c_mens_V_s.Location = New System.Drawing.Point(35, 118)
        Me.c_mens_V_s.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_V_s.Name = "c_mens_V_s"
        Me.c_mens_V_s.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_V_s.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_V_s.NumValore = 40.0R
        Me.c_mens_V_s.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_V_s.TabIndex = 52
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(4, 102)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(29, 14)
        Me.Label59.TabIndex = 50
        Me.Label59.Text = "h2 ="
        '
        'c_mens_V_h2
        '
        Me.c_mens_V_h2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_V_h2.ForeColor = System.Drawing.Color.Black
        Me.c_mens_V_h2.Location = New System.Drawing.Point(35, 99)
        Me.c_mens_V_h2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_V_h2.Name = "c_mens_V_h2"
        Me.c_mens_V_h2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_V_h2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_V_h2.NumValore = 40.0R
        Me.c_mens_V_h2.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_V_h2.TabIndex = 49
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(4, 83)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(29, 14)
        Me.Label61.TabIndex = 47
        Me.Label61.Text = "h1 ="
        '
        'c_mens_V_h1
        '
        Me.c_mens_V_h1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_V_h1.ForeColor = System.Drawing.Color.Black
        Me.c_mens_V_h1.Location = New System.Drawing.Point(35, 80)
        Me.c_mens_V_h1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_V_h1.Name = "c_mens_V_h1"
        Me.c_mens_V_h1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_V_h1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_V_h1.NumValore = 40.0R
        Me.c_mens_V_h1.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_V_h1.TabIndex = 46
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(4, 64)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(29, 14)
        Me.Label63.TabIndex = 44
        Me.Label63.Text = "d2 ="
        '
        'c_mens_V_d2
        '
        Me.c_mens_V_d2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_V_d2.ForeColor = System.Drawing.Color.Black
        Me.c_mens_V_d2.Location = New System.Drawing.Point(35, 61)
        Me.c_mens_V_d2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_V_d2.Name = "c_mens_V_d2"
        Me.c_mens_V_d2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_V_d2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_V_d2.NumValore = 40.0R
        Me.c_mens_V_d2.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_V_d2.TabIndex = 43
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(4, 45)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(29, 14)
        Me.Label65.TabIndex = 41
        Me.Label65.Text = "d1 ="
        '
        'c_mens_V_d1
        '
        Me.c_mens_V_d1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_V_d1.ForeColor = System.Drawing.Color.Black
        Me.c_mens_V_d1.Location = New System.Drawing.Point(35, 42)
        Me.c_mens_V_d1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_V_d1.Name = "c_mens_V_d1"
        Me.c_mens_V_d1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_V_d1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_V_d1.NumValore = 40.0R
        Me.c_mens_V_d1.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_V_d1.TabIndex = 40
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(3, 26)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(30, 14)
        Me.Label67.TabIndex = 38
        Me.Label67.Text = "lm ="
        '
        'c_mens_V_lm
        '
        Me.c_mens_V_lm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_V_lm.ForeColor = System.Drawing.Color.Black
        Me.c_mens_V_lm.Location = New System.Drawing.Point(35, 23)
        Me.c_mens_V_lm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_V_lm.Name = "c_mens_V_lm"
        Me.c_mens_V_lm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_mens_V_lm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_mens_V_lm.NumValore = 40.0R
        Me.c_mens_V_lm.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_V_lm.TabIndex = 37
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel13.BackgroundImage = CType(resources.GetObject("Panel13.BackgroundImage"), System.Drawing.Image)
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel13.Location = New System.Drawing.Point(205, 30)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(110, 115)
        Me.Panel13.TabIndex = 48
        '
        'cb_mens_att_mensV
        '
        Me.cb_mens_att_mensV.AutoSize = True
        Me.cb_mens_att_mensV.Location = New System.Drawing.Point(3, 3)
        Me.cb_mens_att_mensV.Name = "cb_mens_att_mensV"
        Me.cb_mens_att_mensV.Size = New System.Drawing.Size(144, 18)
        Me.cb_mens_att_mensV.TabIndex = 47
        Me.cb_mens_att_mensV.Text = "attiva mensole a valle"
        Me.cb_mens_att_mensV.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage3.Controls.Add(Me.CtrPanColonna_dente)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 54)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(348, 751)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Dente"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'CtrPanColonna_dente
        '
        Me.CtrPanColonna_dente.AutoSize = True
        Me.CtrPanColonna_dente.BackColor = System.Drawing.Color.Transparent
        Me.CtrPanColonna_dente.Controls.Add(Me.CtrTendinaDent_disp)
        Me.CtrPanColonna_dente.Location = New System.Drawing.Point(0, 0)
        Me.CtrPanColonna_dente.Name = "CtrPanColonna_dente"
        Me.CtrPanColonna_dente.Size = New System.Drawing.Size(324, 0)
        Me.CtrPanColonna_dente.TabIndex = 14
        '
        'CtrTendinaDent_disp
        '
        Me.CtrTendinaDent_disp.BackColor = System.Drawing.Color.White
        Me.CtrTendinaDent_disp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrTendinaDent_disp.Controls.Add(Me.Panel27)
        Me.CtrTendinaDent_disp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrTendinaDent_disp.Location = New System.Drawing.Point(3, 3)
        Me.CtrTendinaDent_disp.Name = "CtrTendinaDent_disp"
        Me.CtrTendinaDent_disp.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrTendinaDent_disp.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrTendinaDent_disp.PanColoreSfondoTitolo0 = System.Drawing.Color.Gray
        Me.CtrTendinaDent_disp.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CtrTendinaDent_disp.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrTendinaDent_disp.PanImmagine = Nothing
        Me.CtrTendinaDent_disp.PanTitolo = "  disposizione Denti di fondazione"
        Me.CtrTendinaDent_disp.Size = New System.Drawing.Size(318, 273)
        Me.CtrTendinaDent_disp.TabIndex = 2
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel27.Controls.Add(Me.gb_dent)
        Me.Panel27.Controls.Add(Me.Panel28)
        Me.Panel27.Controls.Add(Me.cb_dent_att)
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel27.Location = New System.Drawing.Point(0, 20)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(316, 251)
        Me.Panel27.TabIndex = 2
        '
        'gb_dent
        '
        Me.gb_dent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_dent.Controls.Add(Me.Label281)
        Me.gb_dent.Controls.Add(Me.c_dent_arm_passo)
        Me.gb_dent.Controls.Add(Me.Label280)
        Me.gb_dent.Controls.Add(Me.Label276)
        Me.gb_dent.Controls.Add(Me.Label277)
        Me.gb_dent.Controls.Add(Me.c_dent_arm_num)
        Me.gb_dent.Controls.Add(Me.Label278)
        Me.gb_dent.Controls.Add(Me.Label279)
        Me.gb_dent.Controls.Add(Me.c_dent_arm_phi)
        Me.gb_dent.Controls.Add(Me.cb_dent_monte)
        Me.gb_dent.Controls.Add(Me.Label123)
        Me.gb_dent.Controls.Add(Me.Label124)
        Me.gb_dent.Controls.Add(Me.c_dent_disp_d)
        Me.gb_dent.Controls.Add(Me.Label133)
        Me.gb_dent.Controls.Add(Me.Label134)
        Me.gb_dent.Controls.Add(Me.c_dent_disp_b)
        Me.gb_dent.Controls.Add(Me.Label135)
        Me.gb_dent.Controls.Add(Me.Label136)
        Me.gb_dent.Controls.Add(Me.c_dent_disp_h)
        Me.gb_dent.Enabled = False
        Me.gb_dent.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_dent.Location = New System.Drawing.Point(4, 23)
        Me.gb_dent.Name = "gb_dent"
        Me.gb_dent.Size = New System.Drawing.Size(303, 131)
        Me.gb_dent.TabIndex = 55
        Me.gb_dent.TabStop = False
        '
        'Label281
        '
        Me.Label281.AutoSize = True
        Me.Label281.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label281.Location = New System.Drawing.Point(216, 86)
        Me.Label281.Name = "Label281"
        Me.Label281.Size = New System.Drawing.Size(36, 12)
        Me.Label281.TabIndex = 63
        Me.Label281.Text = "(passo)"
        '
        'c_dent_arm_passo
        '
        Me.c_dent_arm_passo.Enabled = False
        Me.c_dent_arm_passo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dent_arm_passo.ForeColor = System.Drawing.Color.Black
        Me.c_dent_arm_passo.Location = New System.Drawing.Point(218, 102)
        Me.c_dent_arm_passo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dent_arm_passo.Name = "c_dent_arm_passo"
        Me.c_dent_arm_passo.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_dent_arm_passo.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_dent_arm_passo.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_dent_arm_passo.Size = New System.Drawing.Size(46, 20)
        Me.c_dent_arm_passo.TabIndex = 62
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label280.Location = New System.Drawing.Point(3, 66)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(65, 14)
        Me.Label280.TabIndex = 61
        Me.Label280.Text = "Armatura :"
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label276.Location = New System.Drawing.Point(83, 107)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(135, 12)
        Me.Label276.TabIndex = 60
        Me.Label276.Text = "(numero staffe a modulo)  ---> "
        '
        'Label277
        '
        Me.Label277.AutoSize = True
        Me.Label277.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label277.Location = New System.Drawing.Point(4, 105)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(23, 14)
        Me.Label277.TabIndex = 59
        Me.Label277.Text = "n ="
        '
        'c_dent_arm_num
        '
        Me.c_dent_arm_num.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dent_arm_num.ForeColor = System.Drawing.Color.Black
        Me.c_dent_arm_num.Location = New System.Drawing.Point(29, 102)
        Me.c_dent_arm_num.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dent_arm_num.Name = "c_dent_arm_num"
        Me.c_dent_arm_num.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_dent_arm_num.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_dent_arm_num.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_dent_arm_num.NumValore = 40.0R
        Me.c_dent_arm_num.Size = New System.Drawing.Size(30, 20)
        Me.c_dent_arm_num.TabIndex = 58
        '
        'Label278
        '
        Me.Label278.AutoSize = True
        Me.Label278.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label278.Location = New System.Drawing.Point(83, 88)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(102, 12)
        Me.Label278.TabIndex = 57
        Me.Label278.Text = "(diametro staffe dente)"
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label279.Location = New System.Drawing.Point(2, 86)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(25, 14)
        Me.Label279.TabIndex = 56
        Me.Label279.Text = "Ø ="
        '
        'c_dent_arm_phi
        '
        Me.c_dent_arm_phi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dent_arm_phi.ForeColor = System.Drawing.Color.Black
        Me.c_dent_arm_phi.Location = New System.Drawing.Point(29, 83)
        Me.c_dent_arm_phi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dent_arm_phi.Name = "c_dent_arm_phi"
        Me.c_dent_arm_phi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_dent_arm_phi.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_dent_arm_phi.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_dent_arm_phi.NumValore = 40.0R
        Me.c_dent_arm_phi.Size = New System.Drawing.Size(53, 20)
        Me.c_dent_arm_phi.TabIndex = 55
        '
        'cb_dent_monte
        '
        Me.cb_dent_monte.AutoSize = True
        Me.cb_dent_monte.Checked = True
        Me.cb_dent_monte.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_dent_monte.Location = New System.Drawing.Point(200, 34)
        Me.cb_dent_monte.Name = "cb_dent_monte"
        Me.cb_dent_monte.Size = New System.Drawing.Size(111, 18)
        Me.cb_dent_monte.TabIndex = 54
        Me.cb_dent_monte.Text = "dente a filo monte"
        Me.cb_dent_monte.UseVisualStyleBackColor = True
        Me.cb_dent_monte.Visible = False
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(254, 24)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(237, 12)
        Me.Label123.TabIndex = 27
        Me.Label123.Text = "(distanza dal bordo di valle della mensola di fondazione)"
        Me.Label123.Visible = False
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(175, 17)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(23, 14)
        Me.Label124.TabIndex = 26
        Me.Label124.Text = "d ="
        Me.Label124.Visible = False
        '
        'c_dent_disp_d
        '
        Me.c_dent_disp_d.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dent_disp_d.ForeColor = System.Drawing.Color.Black
        Me.c_dent_disp_d.Location = New System.Drawing.Point(200, 14)
        Me.c_dent_disp_d.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dent_disp_d.Name = "c_dent_disp_d"
        Me.c_dent_disp_d.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_dent_disp_d.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_dent_disp_d.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_dent_disp_d.NumValore = 40.0R
        Me.c_dent_disp_d.Size = New System.Drawing.Size(48, 20)
        Me.c_dent_disp_d.TabIndex = 25
        Me.c_dent_disp_d.Visible = False
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.Location = New System.Drawing.Point(83, 38)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(75, 12)
        Me.Label133.TabIndex = 24
        Me.Label133.Text = "(larghezza dente)"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.Location = New System.Drawing.Point(4, 36)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(23, 14)
        Me.Label134.TabIndex = 23
        Me.Label134.Text = "b ="
        '
        'c_dent_disp_b
        '
        Me.c_dent_disp_b.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dent_disp_b.ForeColor = System.Drawing.Color.Black
        Me.c_dent_disp_b.Location = New System.Drawing.Point(29, 33)
        Me.c_dent_disp_b.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dent_disp_b.Name = "c_dent_disp_b"
        Me.c_dent_disp_b.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_dent_disp_b.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_dent_disp_b.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_dent_disp_b.NumValore = 40.0R
        Me.c_dent_disp_b.Size = New System.Drawing.Size(48, 20)
        Me.c_dent_disp_b.TabIndex = 22
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(83, 19)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(65, 12)
        Me.Label135.TabIndex = 21
        Me.Label135.Text = "(altezza dente)"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(4, 17)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(23, 14)
        Me.Label136.TabIndex = 20
        Me.Label136.Text = "h ="
        '
        'c_dent_disp_h
        '
        Me.c_dent_disp_h.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dent_disp_h.ForeColor = System.Drawing.Color.Black
        Me.c_dent_disp_h.Location = New System.Drawing.Point(29, 14)
        Me.c_dent_disp_h.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dent_disp_h.Name = "c_dent_disp_h"
        Me.c_dent_disp_h.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Globale, 1.0R)
        Me.c_dent_disp_h.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -1, 0)
        Me.c_dent_disp_h.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_dent_disp_h.NumValore = 40.0R
        Me.c_dent_disp_h.Size = New System.Drawing.Size(48, 20)
        Me.c_dent_disp_h.TabIndex = 19
        '
        'Panel28
        '
        Me.Panel28.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel28.BackgroundImage = CType(resources.GetObject("Panel28.BackgroundImage"), System.Drawing.Image)
        Me.Panel28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel28.Location = New System.Drawing.Point(21, 153)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(224, 95)
        Me.Panel28.TabIndex = 54
        '
        'cb_dent_att
        '
        Me.cb_dent_att.AutoSize = True
        Me.cb_dent_att.Location = New System.Drawing.Point(3, 3)
        Me.cb_dent_att.Name = "cb_dent_att"
        Me.cb_dent_att.Size = New System.Drawing.Size(90, 18)
        Me.cb_dent_att.TabIndex = 53
        Me.cb_dent_att.Text = "attiva dente"
        Me.cb_dent_att.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage5.Controls.Add(Me.CtrPanColonna_pali)
        Me.TabPage5.ImageIndex = 4
        Me.TabPage5.Location = New System.Drawing.Point(4, 54)
        Me.TabPage5.Name = "TabPage5"
    End Sub
End Class
