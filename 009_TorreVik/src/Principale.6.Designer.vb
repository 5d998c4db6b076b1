Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'Label18
        '
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(163, 12)
        Label18.TabIndex = 103
        Label18.Text = "(interasse tra i tiranti della stessa fila)"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label20.Location = New System.Drawing.Point(25, 121)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(19, 14)
        Label20.TabIndex = 102
        Label20.Text = "i ="
        '
        'Label27
        '
        Label27.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.Location = New System.Drawing.Point(107, 104)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(201, 12)
        Label27.TabIndex = 101
        Label27.Text = "(scostamento interasse titanti tra diverse file)"
        '
        'Label73
        '
        Label73.AutoSize = True
        Label73.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label73.Location = New System.Drawing.Point(15, 102)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(29, 14)
        Label73.TabIndex = 100
        Label73.Text = "sc ="
        '
        'c_tir_sc
        '
        c_tir_sc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_sc.ForeColor = System.Drawing.Color.Black
        c_tir_sc.Location = New System.Drawing.Point(46, 99)
        c_tir_sc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_sc.Name = "c_tir_sc"
        c_tir_sc.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_tir_sc.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_tir_sc.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_tir_sc.NumValore = 40.0R
        c_tir_sc.Size = New System.Drawing.Size(60, 20)
        c_tir_sc.TabIndex = 99
        '
        'Label116
        '
        Label116.AutoSize = True
        Label116.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label116.Location = New System.Drawing.Point(107, 85)
        Label116.Name = "Label116"
        Label116.Size = New System.Drawing.Size(85, 12)
        Label116.TabIndex = 86
        Label116.Text = "(lunghezza sigillata)"
        '
        'Label117
        '
        Label117.AutoSize = True
        Label117.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label117.Location = New System.Drawing.Point(1, 83)
        Label117.Name = "Label117"
        Label117.Size = New System.Drawing.Size(43, 14)
        Label117.TabIndex = 85
        Label117.Text = "L sig ="
        '
        'c_tir_Lsig
        '
        c_tir_Lsig.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_Lsig.ForeColor = System.Drawing.Color.Black
        c_tir_Lsig.Location = New System.Drawing.Point(46, 80)
        c_tir_Lsig.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_Lsig.Name = "c_tir_Lsig"
        c_tir_Lsig.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_tir_Lsig.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_tir_Lsig.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_tir_Lsig.NumValore = 40.0R
        c_tir_Lsig.Size = New System.Drawing.Size(60, 20)
        c_tir_Lsig.TabIndex = 84
        '
        'Label118
        '
        Label118.AutoSize = True
        Label118.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label118.Location = New System.Drawing.Point(107, 66)
        Label118.Name = "Label118"
        Label118.Size = New System.Drawing.Size(76, 12)
        Label118.TabIndex = 24
        Label118.Text = "(lunghezza libera)"
        '
        'Label119
        '
        Label119.AutoSize = True
        Label119.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label119.Location = New System.Drawing.Point(5, 64)
        Label119.Name = "Label119"
        Label119.Size = New System.Drawing.Size(39, 14)
        Label119.TabIndex = 23
        Label119.Text = "L lib ="
        '
        'c_tir_Llib
        '
        c_tir_Llib.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_Llib.ForeColor = System.Drawing.Color.Black
        c_tir_Llib.Location = New System.Drawing.Point(46, 61)
        c_tir_Llib.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_Llib.Name = "c_tir_Llib"
        c_tir_Llib.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_tir_Llib.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_tir_Llib.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_tir_Llib.NumValore = 40.0R
        c_tir_Llib.Size = New System.Drawing.Size(60, 20)
        c_tir_Llib.TabIndex = 22
        '
        'Label120
        '
        Label120.AutoSize = True
        Label120.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label120.Location = New System.Drawing.Point(107, 47)
        Label120.Name = "Label120"
        Label120.Size = New System.Drawing.Size(134, 12)
        Label120.TabIndex = 21
        Label120.Text = "(distanza tirante da cima muro)"
        '
        'Label121
        '
        Label121.AutoSize = True
        Label121.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label121.Location = New System.Drawing.Point(22, 45)
        Label121.Name = "Label121"
        Label121.Size = New System.Drawing.Size(22, 14)
        Label121.TabIndex = 20
        Label121.Text = "z ="
        '
        'c_tir_z
        '
        c_tir_z.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_tir_z.ForeColor = System.Drawing.Color.Black
        c_tir_z.Location = New System.Drawing.Point(46, 42)
        c_tir_z.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_tir_z.Name = "c_tir_z"
        c_tir_z.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_tir_z.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_tir_z.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_tir_z.NumValore = 40.0R
        c_tir_z.Size = New System.Drawing.Size(60, 20)
        c_tir_z.TabIndex = 19
        '
        'cb_tir_att
        '
        cb_tir_att.AutoSize = True
        cb_tir_att.BackColor = System.Drawing.Color.Transparent
        cb_tir_att.Location = New System.Drawing.Point(3, 3)
        cb_tir_att.Name = "cb_tir_att"
        cb_tir_att.Size = New System.Drawing.Size(90, 18)
        cb_tir_att.TabIndex = 53
        cb_tir_att.Text = "attiva tiranti"
        cb_tir_att.UseVisualStyleBackColor = False
        '
        'CtrPanTendina3
        '
        CtrPanTendina3.BackColor = System.Drawing.Color.White
        CtrPanTendina3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CtrPanTendina3.Controls.Add(Panel33)
        CtrPanTendina3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CtrPanTendina3.Location = New System.Drawing.Point(3, 599)
        CtrPanTendina3.Name = "CtrPanTendina3"
        CtrPanTendina3.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        CtrPanTendina3.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        CtrPanTendina3.PanColoreSfondoTitolo0 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CtrPanTendina3.PanColoreSfondoTitolo1 = System.Drawing.Color.Gray
        CtrPanTendina3.PanColoreTestoTitolo = System.Drawing.Color.Black
        CtrPanTendina3.PanImmagine = Nothing
        CtrPanTendina3.PanTitolo = " Vincoli (fusto)"
        CtrPanTendina3.Size = New System.Drawing.Size(318, 256)
        CtrPanTendina3.TabIndex = 3
        '
        'Panel33
        '
        Panel33.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Panel33.Controls.Add(bt_vin_elim)
        Panel33.Controls.Add(bt_vin_agg)
        Panel33.Controls.Add(cmb_vin_listafile)
        Panel33.Controls.Add(cb_vin_att)
        Panel33.Controls.Add(gb_vin)
        Panel33.Dock = System.Windows.Forms.DockStyle.Fill
        Panel33.Location = New System.Drawing.Point(0, 20)
        Panel33.Name = "Panel33"
        Panel33.Size = New System.Drawing.Size(316, 234)
        Panel33.TabIndex = 0
        '
        'bt_vin_elim
        '
        bt_vin_elim.Enabled = False
        bt_vin_elim.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        bt_vin_elim.Image = CType(resources.GetObject("bt_vin_elim.Image"), System.Drawing.Image)
        bt_vin_elim.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        bt_vin_elim.Location = New System.Drawing.Point(140, 21)
        bt_vin_elim.Name = "bt_vin_elim"
        bt_vin_elim.Size = New System.Drawing.Size(25, 25)
        bt_vin_elim.TabIndex = 91
        ToolTip1.SetToolTip(bt_vin_elim, "elimina fila tiranti")
        bt_vin_elim.UseVisualStyleBackColor = False
        '
        'bt_vin_agg
        '
        bt_vin_agg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        bt_vin_agg.Enabled = False
        bt_vin_agg.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        bt_vin_agg.Image = CType(resources.GetObject("bt_vin_agg.Image"), System.Drawing.Image)
        bt_vin_agg.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        bt_vin_agg.Location = New System.Drawing.Point(115, 21)
        bt_vin_agg.Name = "bt_vin_agg"
        bt_vin_agg.Size = New System.Drawing.Size(25, 25)
        bt_vin_agg.TabIndex = 90
        ToolTip1.SetToolTip(bt_vin_agg, "aggiunge fila tiranti")
        bt_vin_agg.UseVisualStyleBackColor = False
        '
        'cmb_vin_listafile
        '
        cmb_vin_listafile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_vin_listafile.Enabled = False
        cmb_vin_listafile.FormattingEnabled = True
        cmb_vin_listafile.Location = New System.Drawing.Point(11, 23)
        cmb_vin_listafile.Name = "cmb_vin_listafile"
        cmb_vin_listafile.Size = New System.Drawing.Size(100, 22)
        cmb_vin_listafile.TabIndex = 88
        '
        'cb_vin_att
        '
        cb_vin_att.AutoSize = True
        cb_vin_att.BackColor = System.Drawing.Color.Transparent
        cb_vin_att.Location = New System.Drawing.Point(3, 3)
        cb_vin_att.Name = "cb_vin_att"
        cb_vin_att.Size = New System.Drawing.Size(93, 18)
        cb_vin_att.TabIndex = 53
        cb_vin_att.Text = "attiva vincoli"
        cb_vin_att.UseVisualStyleBackColor = False
        '
        'gb_vin
        '
        gb_vin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gb_vin.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        gb_vin.Controls.Add(cb_vin_trs)
        gb_vin.Controls.Add(Label215)
        gb_vin.Controls.Add(Label214)
        gb_vin.Controls.Add(Panel45)
        gb_vin.Controls.Add(Label251)
        gb_vin.Controls.Add(c_vin_trs)
        gb_vin.Controls.Add(Label250)
        gb_vin.Controls.Add(c_vin_rot)
        gb_vin.Controls.Add(cb_vin_rot)
        gb_vin.Controls.Add(txt_vin_desc)
        gb_vin.Controls.Add(Label266)
        gb_vin.Controls.Add(Label267)
        gb_vin.Controls.Add(c_vin_z)
        gb_vin.Enabled = False
        gb_vin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gb_vin.Location = New System.Drawing.Point(4, 23)
        gb_vin.Name = "gb_vin"
        gb_vin.Size = New System.Drawing.Size(303, 206)
        gb_vin.TabIndex = 86
        gb_vin.TabStop = False
        '
        'cb_vin_trs
        '
        cb_vin_trs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cb_vin_trs.FormattingEnabled = True
        cb_vin_trs.Items.AddRange(New Object() {"Traslazione libera", "Traslazione impedita", "Rigidezza definita"})
        cb_vin_trs.Location = New System.Drawing.Point(14, 142)
        cb_vin_trs.Name = "cb_vin_trs"
        cb_vin_trs.Size = New System.Drawing.Size(142, 22)
        cb_vin_trs.TabIndex = 133
        '
        'Label215
        '
        Label215.AutoSize = True
        Label215.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label215.Location = New System.Drawing.Point(153, 168)
        Label215.Name = "Label215"
        Label215.Size = New System.Drawing.Size(52, 24)
        Label215.TabIndex = 132
        Label215.Text = "(traslazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " imposta)"
        '
        'Label214
        '
        Label214.AutoSize = True
        Label214.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label214.Location = New System.Drawing.Point(86, 115)
        Label214.Name = "Label214"
        Label214.Size = New System.Drawing.Size(45, 24)
        Label214.TabIndex = 131
        Label214.Text = "(rotazione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " imposta)"
        Label214.Visible = False
        '
        'Panel45
        '
        Panel45.BackColor = System.Drawing.Color.Transparent
        Panel45.BackgroundImage = CType(resources.GetObject("Panel45.BackgroundImage"), System.Drawing.Image)
        Panel45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Panel45.Location = New System.Drawing.Point(211, 95)
        Panel45.Name = "Panel45"
        Panel45.Size = New System.Drawing.Size(108, 101)
        Panel45.TabIndex = 124
        '
        'Label251
        '
        Label251.AutoSize = True
        Label251.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label251.Location = New System.Drawing.Point(15, 173)
        Label251.Name = "Label251"
        Label251.Size = New System.Drawing.Size(31, 14)
        Label251.TabIndex = 130
        Label251.Text = "val ="
        '
        'c_vin_trs
        '
        c_vin_trs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_vin_trs.ForeColor = System.Drawing.Color.Black
        c_vin_trs.Location = New System.Drawing.Point(46, 170)
        c_vin_trs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_vin_trs.Name = "c_vin_trs"
        c_vin_trs.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_vin_trs.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_vin_trs.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_vin_trs.Size = New System.Drawing.Size(101, 20)
        c_vin_trs.TabIndex = 129
        '
        'Label250
        '
        Label250.AutoSize = True
        Label250.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label250.Location = New System.Drawing.Point(15, 120)
        Label250.Name = "Label250"
        Label250.Size = New System.Drawing.Size(31, 14)
        Label250.TabIndex = 128
        Label250.Text = "val ="
        Label250.Visible = False
        '
        'c_vin_rot
        '
        c_vin_rot.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_vin_rot.ForeColor = System.Drawing.Color.Black
        c_vin_rot.Location = New System.Drawing.Point(46, 117)
        c_vin_rot.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_vin_rot.Name = "c_vin_rot"
        c_vin_rot.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Generico, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_vin_rot.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_vin_rot.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_vin_rot.Size = New System.Drawing.Size(34, 20)
        c_vin_rot.TabIndex = 127
        c_vin_rot.Visible = False
        '
        'cb_vin_rot
        '
        cb_vin_rot.AutoSize = True
        cb_vin_rot.Location = New System.Drawing.Point(14, 99)
        cb_vin_rot.Name = "cb_vin_rot"
        cb_vin_rot.Size = New System.Drawing.Size(113, 18)
        cb_vin_rot.TabIndex = 125
        cb_vin_rot.Text = "rotazione impedita"
        cb_vin_rot.UseVisualStyleBackColor = True
        '
        'txt_vin_desc
        '
        txt_vin_desc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txt_vin_desc.Location = New System.Drawing.Point(7, 33)
        txt_vin_desc.Name = "txt_vin_desc"
        txt_vin_desc.Size = New System.Drawing.Size(154, 20)
        txt_vin_desc.TabIndex = 123
        txt_vin_desc.Text = "descrizione"
        '
        'Label266
        '
        Label266.AutoSize = True
        Label266.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label266.Location = New System.Drawing.Point(100, 65)
        Label266.Name = "Label266"
        Label266.Size = New System.Drawing.Size(138, 12)
        Label266.TabIndex = 21
        Label266.Text = "(distanza vincolo da cima muro)"
        '
        'Label267
        '
        Label267.AutoSize = True
        Label267.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label267.Location = New System.Drawing.Point(22, 63)
        Label267.Name = "Label267"
        Label267.Size = New System.Drawing.Size(22, 14)
        Label267.TabIndex = 20
        Label267.Text = "z ="
        '
        'c_vin_z
        '
        c_vin_z.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_vin_z.ForeColor = System.Drawing.Color.Black
        c_vin_z.Location = New System.Drawing.Point(46, 60)
        c_vin_z.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_vin_z.Name = "c_vin_z"
        c_vin_z.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_vin_z.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_vin_z.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_vin_z.NumValore = 40.0R
        c_vin_z.Size = New System.Drawing.Size(48, 20)
        c_vin_z.TabIndex = 19
        '
        'TabPage8
        '
        TabPage8.AutoScroll = True
        TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        TabPage8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        TabPage8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TabPage8.Controls.Add(CtrPancolonna_terreno)
        TabPage8.ImageIndex = 7
        TabPage8.Location = New System.Drawing.Point(4, 54)
        TabPage8.Name = "TabPage8"
        TabPage8.Padding = New System.Windows.Forms.Padding(3)
        TabPage8.Size = New System.Drawing.Size(348, 751)
        TabPage8.TabIndex = 7
        TabPage8.Text = "Terreno"
        TabPage8.UseVisualStyleBackColor = True
        '
        'CtrPancolonna_terreno
        '
        CtrPancolonna_terreno.AutoSize = True
        CtrPancolonna_terreno.BackColor = System.Drawing.Color.WhiteSmoke
        CtrPancolonna_terreno.Controls.Add(CtrPanTendinaTer_profili)
        CtrPancolonna_terreno.Controls.Add(CtrPanTendinaTer_strati)
        CtrPancolonna_terreno.Controls.Add(CtrPanTendinaTer_zone)
        CtrPancolonna_terreno.Controls.Add(CtrPanTendinaTer_falda)
        CtrPancolonna_terreno.Controls.Add(CtrPanTendinaTer_terreni)
        CtrPancolonna_terreno.Location = New System.Drawing.Point(0, 0)
        CtrPancolonna_terreno.Name = "CtrPancolonna_terreno"
        CtrPancolonna_terreno.Size = New System.Drawing.Size(324, 0)
        CtrPancolonna_terreno.TabIndex = 13
        '
        'CtrPanTendinaTer_profili
        '
        CtrPanTendinaTer_profili.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        CtrPanTendinaTer_profili.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CtrPanTendinaTer_profili.Controls.Add(Button5)
        CtrPanTendinaTer_profili.Controls.Add(Button42)
        CtrPanTendinaTer_profili.Controls.Add(Label180)
        CtrPanTendinaTer_profili.Controls.Add(CtrGri_profMonte)
        CtrPanTendinaTer_profili.Controls.Add(CtrGri_profValle)
        CtrPanTendinaTer_profili.Controls.Add(Button46)
        CtrPanTendinaTer_profili.Controls.Add(Label179)
        CtrPanTendinaTer_profili.Controls.Add(Button45)
        CtrPanTendinaTer_profili.Controls.Add(CheckBox2)
        CtrPanTendinaTer_profili.Controls.Add(Button43)
        CtrPanTendinaTer_profili.Controls.Add(Button44)
        CtrPanTendinaTer_profili.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CtrPanTendinaTer_profili.Location = New System.Drawing.Point(3, 3)
        CtrPanTendinaTer_profili.Name = "CtrPanTendinaTer_profili"
        CtrPanTendinaTer_profili.PanColoreSfondo0 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        CtrPanTendinaTer_profili.PanColoreSfondo1 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        CtrPanTendinaTer_profili.PanColoreSfondoTitolo0 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        CtrPanTendinaTer_profili.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        CtrPanTendinaTer_profili.PanColoreTestoTitolo = System.Drawing.Color.Black
        CtrPanTendinaTer_profili.PanImmagine = Nothing
        CtrPanTendinaTer_profili.PanTitolo = "  Profili Monte e Valle"
        CtrPanTendinaTer_profili.Size = New System.Drawing.Size(318, 193)
        CtrPanTendinaTer_profili.TabIndex = 8
        '
        'Button5
        '
        Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Button5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Button5.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Button5.Location = New System.Drawing.Point(99, 163)
        Button5.Name = "Button5"
        Button5.Size = New System.Drawing.Size(25, 25)
        Button5.TabIndex = 89
        ToolTip1.SetToolTip(Button5, "azioni sui profili")
        Button5.UseVisualStyleBackColor = False
        '
        'Button42
        '
        Button42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Button42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button42.Image = CType(resources.GetObject("Button42.Image"), System.Drawing.Image)
        Button42.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Button42.Location = New System.Drawing.Point(124, 163)
        Button42.Name = "Button42"
        Button42.Size = New System.Drawing.Size(25, 25)
        Button42.TabIndex = 88
        ToolTip1.SetToolTip(Button42, "aggiunge un vertice al contorno cliccando sul profilo")
        Button42.UseVisualStyleBackColor = False
        '
        'Label180
        '
        Label180.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label180.Location = New System.Drawing.Point(156, 20)
        Label180.Name = "Label180"
        Label180.Size = New System.Drawing.Size(143, 15)
        Label180.TabIndex = 80
        Label180.Text = "vertici profilo di Monte :"
        '
        'CtrGri_profMonte
        '
        CtrGri_profMonte.AutoScroll = True
        CtrGri_profMonte.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        CtrGri_profMonte.BackColor = System.Drawing.SystemColors.Window
        CtrGri_profMonte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CtrGri_profMonte.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CtrGri_profMonte.ForeColor = System.Drawing.SystemColors.WindowText
        CtrGri_profMonte.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Cella
        CtrGri_profMonte.GriTitoloColLar = 20
        CtrGri_profMonte.Location = New System.Drawing.Point(158, 35)
        CtrGri_profMonte.Name = "CtrGri_profMonte"
        CtrGri_profMonte.Size = New System.Drawing.Size(141, 126)
        CtrGri_profMonte.TabIndex = 78
        '
        'CtrGri_profValle
        '
        CtrGri_profValle.AutoScroll = True
        CtrGri_profValle.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        CtrGri_profValle.BackColor = System.Drawing.SystemColors.Window
        CtrGri_profValle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CtrGri_profValle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CtrGri_profValle.ForeColor = System.Drawing.SystemColors.WindowText
        CtrGri_profValle.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Cella
        CtrGri_profValle.GriTitoloColLar = 20
        CtrGri_profValle.Location = New System.Drawing.Point(6, 35)
        CtrGri_profValle.Name = "CtrGri_profValle"
        CtrGri_profValle.Size = New System.Drawing.Size(145, 126)
        CtrGri_profValle.TabIndex = 81
        '
        'Button46
        '
        Button46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Button46.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button46.Image = CType(resources.GetObject("Button46.Image"), System.Drawing.Image)
        Button46.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Button46.Location = New System.Drawing.Point(237, 163)
        Button46.Name = "Button46"
        Button46.Size = New System.Drawing.Size(25, 25)
        Button46.TabIndex = 83
        ToolTip1.SetToolTip(Button46, "aggiunge un vertice al contorno")
        Button46.UseVisualStyleBackColor = False
        '
        'Label179
        '
        Label179.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label179.Location = New System.Drawing.Point(7, 20)
        Label179.Name = "Label179"
        Label179.Size = New System.Drawing.Size(145, 14)
        Label179.TabIndex = 82
        Label179.Text = "vertici profilo di Valle :"
        '
        'Button45
        '
        Button45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button45.Image = CType(resources.GetObject("Button45.Image"), System.Drawing.Image)
        Button45.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Button45.Location = New System.Drawing.Point(265, 163)
        Button45.Name = "Button45"
        Button45.Size = New System.Drawing.Size(25, 25)
        Button45.TabIndex = 84
        ToolTip1.SetToolTip(Button45, "elimina il vertice selezionato o l'ultimo")
        Button45.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        CheckBox2.AutoSize = True
        CheckBox2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CheckBox2.Location = New System.Drawing.Point(150, 160)
        CheckBox2.Name = "CheckBox2"
        CheckBox2.Size = New System.Drawing.Size(91, 35)
        CheckBox2.TabIndex = 73
        CheckBox2.Text = "spostamento manuale"
        CheckBox2.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Button43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button43.Image = CType(resources.GetObject("Button43.Image"), System.Drawing.Image)
        Button43.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Button43.Location = New System.Drawing.Point(43, 163)
        Button43.Name = "Button43"
        Button43.Size = New System.Drawing.Size(25, 25)
        Button43.TabIndex = 87
        ToolTip1.SetToolTip(Button43, "elimina il vertice selezionato o l'ultimo")
        Button43.UseVisualStyleBackColor = False
        '
        'Button44
        '
        Button44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Button44.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button44.Image = CType(resources.GetObject("Button44.Image"), System.Drawing.Image)
        Button44.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Button44.Location = New System.Drawing.Point(15, 163)
        Button44.Name = "Button44"
        Button44.Size = New System.Drawing.Size(25, 25)
        Button44.TabIndex = 86
        ToolTip1.SetToolTip(Button44, "aggiunge un vertice al contorno")
        Button44.UseVisualStyleBackColor = False
        '
        'CtrPanTendinaTer_strati
        '
        CtrPanTendinaTer_strati.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        CtrPanTendinaTer_strati.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CtrPanTendinaTer_strati.Controls.Add(p_str_tipo_libero)
        CtrPanTendinaTer_strati.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CtrPanTendinaTer_strati.Location = New System.Drawing.Point(3, 202)
        CtrPanTendinaTer_strati.Name = "CtrPanTendinaTer_strati"
        CtrPanTendinaTer_strati.PanColoreSfondo0 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        CtrPanTendinaTer_strati.PanColoreSfondo1 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        CtrPanTendinaTer_strati.PanColoreSfondoTitolo0 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        CtrPanTendinaTer_strati.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        CtrPanTendinaTer_strati.PanColoreTestoTitolo = System.Drawing.Color.Black
        CtrPanTendinaTer_strati.PanImmagine = Nothing
        CtrPanTendinaTer_strati.PanTitolo = "  Stratigrafia"
        CtrPanTendinaTer_strati.Size = New System.Drawing.Size(318, 134)
        CtrPanTendinaTer_strati.TabIndex = 7
        '
        'p_str_tipo_libero
        '
        p_str_tipo_libero.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        p_str_tipo_libero.BackColor = System.Drawing.Color.Ivory
        p_str_tipo_libero.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        p_str_tipo_libero.Controls.Add(c_str_libero_iv)
        p_str_tipo_libero.Controls.Add(cmb_str_libera)
        p_str_tipo_libero.Controls.Add(cmb_str_libero_ter)
        p_str_tipo_libero.Controls.Add(c_str_libero_im)
        p_str_tipo_libero.Controls.Add(txt_str_libero_descr)
        p_str_tipo_libero.Controls.Add(Label93)
        p_str_tipo_libero.Controls.Add(Label94)
        p_str_tipo_libero.Controls.Add(Label95)
        p_str_tipo_libero.Controls.Add(Button47)
        p_str_tipo_libero.Controls.Add(Button48)
        p_str_tipo_libero.Controls.Add(c_str_libero_h)
        p_str_tipo_libero.Controls.Add(Label96)
        p_str_tipo_libero.Controls.Add(Label92)
        p_str_tipo_libero.Location = New System.Drawing.Point(3, 26)
        p_str_tipo_libero.Name = "p_str_tipo_libero"
        p_str_tipo_libero.Size = New System.Drawing.Size(297, 100)
        p_str_tipo_libero.TabIndex = 3
        '
        'c_str_libero_iv
        '
        c_str_libero_iv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_str_libero_iv.Location = New System.Drawing.Point(29, 74)
        c_str_libero_iv.Margin = New System.Windows.Forms.Padding(4)
        c_str_libero_iv.Name = "c_str_libero_iv"
        c_str_libero_iv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Generico, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_str_libero_iv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_str_libero_iv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_str_libero_iv.Size = New System.Drawing.Size(37, 20)
        c_str_libero_iv.TabIndex = 125
        '
        'cmb_str_libera
        '
        cmb_str_libera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_str_libera.FormattingEnabled = True
        cmb_str_libera.Location = New System.Drawing.Point(2, 4)
        cmb_str_libera.Name = "cmb_str_libera"
        cmb_str_libera.Size = New System.Drawing.Size(100, 22)
        cmb_str_libera.TabIndex = 91
        '
        'cmb_str_libero_ter
        '
        cmb_str_libero_ter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb_str_libero_ter.FormattingEnabled = True
        cmb_str_libero_ter.Location = New System.Drawing.Point(172, 28)
        cmb_str_libero_ter.Name = "cmb_str_libero_ter"
        cmb_str_libero_ter.Size = New System.Drawing.Size(95, 22)
        cmb_str_libero_ter.TabIndex = 123
        '
        'c_str_libero_im
        '
        c_str_libero_im.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_str_libero_im.Location = New System.Drawing.Point(66, 74)
        c_str_libero_im.Margin = New System.Windows.Forms.Padding(4)
        c_str_libero_im.Name = "c_str_libero_im"
        c_str_libero_im.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Generico, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_str_libero_im.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_str_libero_im.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_str_libero_im.Size = New System.Drawing.Size(37, 20)
        c_str_libero_im.TabIndex = 108
        '
        'txt_str_libero_descr
        '
        txt_str_libero_descr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txt_str_libero_descr.Location = New System.Drawing.Point(3, 28)
        txt_str_libero_descr.Name = "txt_str_libero_descr"
        txt_str_libero_descr.Size = New System.Drawing.Size(154, 20)
        txt_str_libero_descr.TabIndex = 95
        txt_str_libero_descr.Text = "descrizione"
        '
        'Label93
        '
        Label93.AutoSize = True
        Label93.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label93.Location = New System.Drawing.Point(8, 77)
        Label93.Name = "Label93"
        Label93.Size = New System.Drawing.Size(19, 14)
        Label93.TabIndex = 109
        Label93.Text = "i ="
        '
        'Label94
        '
        Label94.AutoSize = True
        Label94.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label94.Location = New System.Drawing.Point(4, 58)
        Label94.Name = "Label94"
        Label94.Size = New System.Drawing.Size(23, 14)
        Label94.TabIndex = 20
        Label94.Text = "h ="
        '
        'Label95
        '
        Label95.AutoSize = True
        Label95.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label95.Location = New System.Drawing.Point(121, 60)
        Label95.Name = "Label95"
        Label95.Size = New System.Drawing.Size(150, 12)
        Label95.TabIndex = 21
        Label95.Text = "(profondità di partenza dello strato)"
        '
        'Button47
        '
        Button47.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button47.Image = CType(resources.GetObject("Button47.Image"), System.Drawing.Image)
        Button47.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Button47.Location = New System.Drawing.Point(131, 2)
        Button47.Name = "Button47"
        Button47.Size = New System.Drawing.Size(25, 25)
        Button47.TabIndex = 93
        ToolTip1.SetToolTip(Button47, "elimina strato")
        Button47.UseVisualStyleBackColor = False
        '
        'Button48
        '
        Button48.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Button48.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button48.Image = CType(resources.GetObject("Button48.Image"), System.Drawing.Image)
        Button48.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Button48.Location = New System.Drawing.Point(106, 2)
        Button48.Name = "Button48"
        Button48.Size = New System.Drawing.Size(25, 25)
        Button48.TabIndex = 92
        ToolTip1.SetToolTip(Button48, "aggiunge strato")
        Button48.UseVisualStyleBackColor = False
        '
        'c_str_libero_h
        '
        c_str_libero_h.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        c_str_libero_h.ForeColor = System.Drawing.Color.Black
        c_str_libero_h.Location = New System.Drawing.Point(29, 55)
        c_str_libero_h.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        c_str_libero_h.Name = "c_str_libero_h"
        c_str_libero_h.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.metrico, 1.0R)
        c_str_libero_h.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TipoMatematico, 2, 6, -1, MideVan.UMis.OpzTestoNumero.DefSimbologia.Intero)
        c_str_libero_h.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        c_str_libero_h.NumValore = 40.0R
        c_str_libero_h.Size = New System.Drawing.Size(74, 20)
        c_str_libero_h.TabIndex = 19
        '
        'Label96
        '
        Label96.AutoSize = True
        Label96.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label96.Location = New System.Drawing.Point(122, 79)
        Label96.Name = "Label96"
        Label96.Size = New System.Drawing.Size(159, 12)
        Label96.TabIndex = 110
        Label96.Text = "(inclinazione dello strato valle-monte)"
        '
        'Label92
        '
        Label92.AutoSize = True
        Label92.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label92.Location = New System.Drawing.Point(170, 14)
        Label92.Name = "Label92"
        Label92.Size = New System.Drawing.Size(58, 12)
        Label92.TabIndex = 124
        Label92.Text = "(tipo terreno)"
        '
        'CtrPanTendinaTer_zone
        '
        CtrPanTendinaTer_zone.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        CtrPanTendinaTer_zone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        CtrPanTendinaTer_zone.Controls.Add(Label87)
        CtrPanTendinaTer_zone.Controls.Add(Label86)
        CtrPanTendinaTer_zone.Controls.Add(cmb_str_zona2)
        CtrPanTendinaTer_zone.Controls.Add(cmb_str_zona1)
        CtrPanTendinaTer_zone.Controls.Add(cb_str_zona2)
        CtrPanTendinaTer_zone.Controls.Add(cb_str_zona1)
        CtrPanTendinaTer_zone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CtrPanTendinaTer_zone.Location = New System.Drawing.Point(3, 342)
        CtrPanTendinaTer_zone.Name = "CtrPanTendinaTer_zone"
        CtrPanTendinaTer_zone.PanColoreSfondo0 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        CtrPanTendinaTer_zone.PanColoreSfondo1 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        CtrPanTendinaTer_zone.PanColoreSfondoTitolo0 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        CtrPanTendinaTer_zone.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        CtrPanTendinaTer_zone.PanColoreTestoTitolo = System.Drawing.Color.Black
        CtrPanTendinaTer_zone.PanImmagine = Nothing
        CtrPanTendinaTer_zone.PanTitolo = "  Zone"
        CtrPanTendinaTer_zone.Size = New System.Drawing.Size(318, 74)
        CtrPanTendinaTer_zone.TabIndex = 9
        '
        'Label87
        '
        Label87.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label87.Location = New System.Drawing.Point(196, 52)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(98, 12)
        Label87.TabIndex = 128
        Label87.Text = "(tipo terreno zona 2)"
        '
        'Label86
        '
        Label86.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label86.Location = New System.Drawing.Point(196, 29)
        Label86.Name = "Label86"
    End Sub

End Class
