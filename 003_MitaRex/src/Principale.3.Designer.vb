Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'c_oc_stopXen_val
        '
        Me.c_oc_stopXen_val.Location = New System.Drawing.Point(86, 38)
        Me.c_oc_stopXen_val.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_oc_stopXen_val.Name = "c_oc_stopXen_val"
        Me.c_oc_stopXen_val.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Allungamento, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_oc_stopXen_val.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_oc_stopXen_val.NumValore = 10.0R
        Me.c_oc_stopXen_val.Size = New System.Drawing.Size(40, 20)
        Me.c_oc_stopXen_val.TabIndex = 112
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(130, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(18, 13)
        Me.Label25.TabIndex = 113
        Me.Label25.Text = "kJ"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_oc_stopXen
        '
        Me.c_oc_stopXen.AutoSize = True
        Me.c_oc_stopXen.Location = New System.Drawing.Point(11, 39)
        Me.c_oc_stopXen.Name = "c_oc_stopXen"
        Me.c_oc_stopXen.Size = New System.Drawing.Size(73, 17)
        Me.c_oc_stopXen.TabIndex = 115
        Me.c_oc_stopXen.Text = " Energia <"
        Me.c_oc_stopXen.UseVisualStyleBackColor = True
        '
        'c_ten4_ana
        '
        Me.c_ten4_ana.Controls.Add(Me.c_pan4_ana)
        Me.c_ten4_ana.Location = New System.Drawing.Point(3, 520)
        Me.c_ten4_ana.Name = "c_ten4_ana"
        Me.c_ten4_ana.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten4_ana.PanAttivaPassoAltezza = True
        Me.c_ten4_ana.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten4_ana.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten4_ana.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten4_ana.PanImmagine = CType(resources.GetObject("c_ten4_ana.PanImmagine"), System.Drawing.Image)
        Me.c_ten4_ana.PanTitolo = "Opzioni barriere"
        Me.c_ten4_ana.Size = New System.Drawing.Size(332, 197)
        Me.c_ten4_ana.TabIndex = 7
        '
        'c_pan4_ana
        '
        Me.c_pan4_ana.Controls.Add(Me.Label1)
        Me.c_pan4_ana.Controls.Add(Me.Label30)
        Me.c_pan4_ana.Controls.Add(Me.c_bar_De_sdv)
        Me.c_pan4_ana.Controls.Add(Me.Label31)
        Me.c_pan4_ana.Controls.Add(Me.c_bar_De)
        Me.c_pan4_ana.Controls.Add(Me.Label19)
        Me.c_pan4_ana.Controls.Add(Me.c_bar_Rt_sdv)
        Me.c_pan4_ana.Controls.Add(Me.Label20)
        Me.c_pan4_ana.Controls.Add(Me.c_bar_Rn_sdv)
        Me.c_pan4_ana.Controls.Add(Me.Label17)
        Me.c_pan4_ana.Controls.Add(Me.c_bar_Rt)
        Me.c_pan4_ana.Controls.Add(Me.Label11)
        Me.c_pan4_ana.Controls.Add(Me.c_bar_Rn)
        Me.c_pan4_ana.Controls.Add(Me.c_bar_tipo_2)
        Me.c_pan4_ana.Controls.Add(Me.c_bar_tipo_1)
        Me.c_pan4_ana.Controls.Add(Me.c_bar_tipo_0)
        Me.c_pan4_ana.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan4_ana.Location = New System.Drawing.Point(0, 20)
        Me.c_pan4_ana.Name = "c_pan4_ana"
        Me.c_pan4_ana.Size = New System.Drawing.Size(332, 177)
        Me.c_pan4_ana.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 13)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "Comportamento delle barriere:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(151, 154)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 13)
        Me.Label30.TabIndex = 119
        Me.Label30.Text = "sdv ="
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_bar_De_sdv
        '
        Me.c_bar_De_sdv.Enabled = False
        Me.c_bar_De_sdv.ForeColor = System.Drawing.Color.Black
        Me.c_bar_De_sdv.Location = New System.Drawing.Point(189, 151)
        Me.c_bar_De_sdv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_De_sdv.Name = "c_bar_De_sdv"
        Me.c_bar_De_sdv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_bar_De_sdv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_bar_De_sdv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_bar_De_sdv.Size = New System.Drawing.Size(63, 20)
        Me.c_bar_De_sdv.TabIndex = 118
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(18, 154)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 13)
        Me.Label31.TabIndex = 117
        Me.Label31.Text = "Delta ="
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_bar_De
        '
        Me.c_bar_De.Enabled = False
        Me.c_bar_De.ForeColor = System.Drawing.Color.Black
        Me.c_bar_De.Location = New System.Drawing.Point(64, 151)
        Me.c_bar_De.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_De.Name = "c_bar_De"
        Me.c_bar_De.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_bar_De.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_bar_De.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_bar_De.Size = New System.Drawing.Size(63, 20)
        Me.c_bar_De.TabIndex = 116
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(151, 126)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 13)
        Me.Label19.TabIndex = 115
        Me.Label19.Text = "sdv ="
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_bar_Rt_sdv
        '
        Me.c_bar_Rt_sdv.Enabled = False
        Me.c_bar_Rt_sdv.ForeColor = System.Drawing.Color.Black
        Me.c_bar_Rt_sdv.Location = New System.Drawing.Point(189, 123)
        Me.c_bar_Rt_sdv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_Rt_sdv.Name = "c_bar_Rt_sdv"
        Me.c_bar_Rt_sdv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Allungamento, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_bar_Rt_sdv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_bar_Rt_sdv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_bar_Rt_sdv.Size = New System.Drawing.Size(63, 20)
        Me.c_bar_Rt_sdv.TabIndex = 114
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(151, 98)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 13)
        Me.Label20.TabIndex = 113
        Me.Label20.Text = "sdv ="
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_bar_Rn_sdv
        '
        Me.c_bar_Rn_sdv.Enabled = False
        Me.c_bar_Rn_sdv.ForeColor = System.Drawing.Color.Black
        Me.c_bar_Rn_sdv.Location = New System.Drawing.Point(189, 95)
        Me.c_bar_Rn_sdv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_Rn_sdv.Name = "c_bar_Rn_sdv"
        Me.c_bar_Rn_sdv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Allungamento, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_bar_Rn_sdv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_bar_Rn_sdv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_bar_Rn_sdv.Size = New System.Drawing.Size(63, 20)
        Me.c_bar_Rn_sdv.TabIndex = 112
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(18, 126)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 111
        Me.Label17.Text = "Rt ="
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_bar_Rt
        '
        Me.c_bar_Rt.Enabled = False
        Me.c_bar_Rt.ForeColor = System.Drawing.Color.Black
        Me.c_bar_Rt.Location = New System.Drawing.Point(64, 123)
        Me.c_bar_Rt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_Rt.Name = "c_bar_Rt"
        Me.c_bar_Rt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Allungamento, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_bar_Rt.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_bar_Rt.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_bar_Rt.Size = New System.Drawing.Size(63, 20)
        Me.c_bar_Rt.TabIndex = 110
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "Rn ="
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_bar_Rn
        '
        Me.c_bar_Rn.Enabled = False
        Me.c_bar_Rn.ForeColor = System.Drawing.Color.Black
        Me.c_bar_Rn.Location = New System.Drawing.Point(64, 95)
        Me.c_bar_Rn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_Rn.Name = "c_bar_Rn"
        Me.c_bar_Rn.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Allungamento, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_bar_Rn.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_bar_Rn.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_bar_Rn.Size = New System.Drawing.Size(63, 20)
        Me.c_bar_Rn.TabIndex = 108
        '
        'c_bar_tipo_2
        '
        Me.c_bar_tipo_2.AutoSize = True
        Me.c_bar_tipo_2.Location = New System.Drawing.Point(11, 70)
        Me.c_bar_tipo_2.Name = "c_bar_tipo_2"
        Me.c_bar_tipo_2.Size = New System.Drawing.Size(92, 17)
        Me.c_bar_tipo_2.TabIndex = 107
        Me.c_bar_tipo_2.Text = "personalizzato"
        Me.c_bar_tipo_2.UseVisualStyleBackColor = True
        '
        'c_bar_tipo_1
        '
        Me.c_bar_tipo_1.AutoSize = True
        Me.c_bar_tipo_1.Location = New System.Drawing.Point(11, 46)
        Me.c_bar_tipo_1.Name = "c_bar_tipo_1"
        Me.c_bar_tipo_1.Size = New System.Drawing.Size(122, 17)
        Me.c_bar_tipo_1.TabIndex = 106
        Me.c_bar_tipo_1.Text = "elastico (Rn=1;Rt=1)"
        Me.c_bar_tipo_1.UseVisualStyleBackColor = True
        '
        'c_bar_tipo_0
        '
        Me.c_bar_tipo_0.AutoSize = True
        Me.c_bar_tipo_0.Checked = True
        Me.c_bar_tipo_0.Location = New System.Drawing.Point(11, 22)
        Me.c_bar_tipo_0.Name = "c_bar_tipo_0"
        Me.c_bar_tipo_0.Size = New System.Drawing.Size(137, 17)
        Me.c_bar_tipo_0.TabIndex = 105
        Me.c_bar_tipo_0.TabStop = True
        Me.c_bar_tipo_0.Text = "anelastico  (Rn=0;Rt=0)"
        Me.c_bar_tipo_0.UseVisualStyleBackColor = True
        '
        'c_tablat_dis
        '
        Me.c_tablat_dis.AutoScroll = True
        Me.c_tablat_dis.Controls.Add(Me.c_pancol_dis)
        Me.c_tablat_dis.ImageIndex = 2
        Me.c_tablat_dis.Location = New System.Drawing.Point(4, 42)
        Me.c_tablat_dis.Name = "c_tablat_dis"
        Me.c_tablat_dis.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tablat_dis.Size = New System.Drawing.Size(344, 1044)
        Me.c_tablat_dis.TabIndex = 1
        Me.c_tablat_dis.Text = "Disegno"
        Me.c_tablat_dis.UseVisualStyleBackColor = True
        '
        'c_pancol_dis
        '
        Me.c_pancol_dis.AutoSize = True
        Me.c_pancol_dis.Controls.Add(Me.c_ten0_dis)
        Me.c_pancol_dis.Controls.Add(Me.c_ten1_dis)
        Me.c_pancol_dis.Controls.Add(Me.c_ten2_dis)
        Me.c_pancol_dis.Controls.Add(Me.c_ten3_dis)
        Me.c_pancol_dis.Controls.Add(Me.c_ten4_dis)
        Me.c_pancol_dis.Location = New System.Drawing.Point(3, 3)
        Me.c_pancol_dis.Name = "c_pancol_dis"
        Me.c_pancol_dis.Size = New System.Drawing.Size(338, 0)
        Me.c_pancol_dis.TabIndex = 2
        '
        'c_ten0_dis
        '
        Me.c_ten0_dis.Controls.Add(Me.c_pan0_dis)
        Me.c_ten0_dis.Location = New System.Drawing.Point(3, 3)
        Me.c_ten0_dis.Name = "c_ten0_dis"
        Me.c_ten0_dis.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten0_dis.PanAttivaPassoAltezza = True
        Me.c_ten0_dis.PanColoreSfondoTitolo0 = System.Drawing.Color.PapayaWhip
        Me.c_ten0_dis.PanColoreSfondoTitolo1 = System.Drawing.Color.White
        Me.c_ten0_dis.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten0_dis.PanImmagine = CType(resources.GetObject("c_ten0_dis.PanImmagine"), System.Drawing.Image)
        Me.c_ten0_dis.PanTitolo = "Luci e Camera"
        Me.c_ten0_dis.Size = New System.Drawing.Size(332, 326)
        Me.c_ten0_dis.TabIndex = 6
        '
        'c_pan0_dis
        '
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_sal)
        Me.c_pan0_dis.Controls.Add(Me.Label71)
        Me.c_pan0_dis.Controls.Add(Me.Label70)
        Me.c_pan0_dis.Controls.Add(Me.Label69)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_car)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_dw)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_dv)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_du)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_ow)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_ov)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_ou)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_pz)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_py)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_pos_px)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_neb_att)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_luc_uni)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_luc_res)
        Me.c_pan0_dis.Controls.Add(Me.Label28)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_luc_amb)
        Me.c_pan0_dis.Controls.Add(Me.Label27)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_luc_ver)
        Me.c_pan0_dis.Controls.Add(Me.Label13)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_luc_lat)
        Me.c_pan0_dis.Controls.Add(Me.Label4)
        Me.c_pan0_dis.Controls.Add(Me.c_odis_luc_fro)
        Me.c_pan0_dis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan0_dis.Location = New System.Drawing.Point(0, 20)
        Me.c_pan0_dis.Name = "c_pan0_dis"
        Me.c_pan0_dis.Size = New System.Drawing.Size(332, 306)
        Me.c_pan0_dis.TabIndex = 1
        '
        'c_odis_pos_sal
        '
        Me.c_odis_pos_sal.Image = CType(resources.GetObject("c_odis_pos_sal.Image"), System.Drawing.Image)
        Me.c_odis_pos_sal.Location = New System.Drawing.Point(258, 277)
        Me.c_odis_pos_sal.Name = "c_odis_pos_sal"
        Me.c_odis_pos_sal.Size = New System.Drawing.Size(25, 25)
        Me.c_odis_pos_sal.TabIndex = 144
        Me.c_tip.SetToolTip(Me.c_odis_pos_sal, "Memorizza le impostazioni attuali.")
        Me.c_odis_pos_sal.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(3, 214)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(98, 13)
        Me.Label71.TabIndex = 143
        Me.Label71.Text = "Posizione obiettivo:"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(3, 234)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(95, 13)
        Me.Label70.TabIndex = 142
        Me.Label70.Text = "Direzione sguardo:"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(3, 254)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(76, 13)
        Me.Label69.TabIndex = 141
        Me.Label69.Text = "Asse verticale:"
        '
        'c_odis_pos_car
        '
        Me.c_odis_pos_car.Image = CType(resources.GetObject("c_odis_pos_car.Image"), System.Drawing.Image)
        Me.c_odis_pos_car.Location = New System.Drawing.Point(289, 277)
        Me.c_odis_pos_car.Name = "c_odis_pos_car"
        Me.c_odis_pos_car.Size = New System.Drawing.Size(25, 25)
        Me.c_odis_pos_car.TabIndex = 140
        Me.c_tip.SetToolTip(Me.c_odis_pos_car, "Richiama le ultime impostazioni memorizzate.")
        Me.c_odis_pos_car.UseVisualStyleBackColor = True
        '
        'c_odis_pos_dw
        '
        Me.c_odis_pos_dw.ForeColor = System.Drawing.Color.Black
        Me.c_odis_pos_dw.Location = New System.Drawing.Point(254, 250)
        Me.c_odis_pos_dw.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_odis_pos_dw.Name = "c_odis_pos_dw"
        Me.c_odis_pos_dw.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_odis_pos_dw.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_odis_pos_dw.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_odis_pos_dw.Size = New System.Drawing.Size(60, 20)
        Me.c_odis_pos_dw.TabIndex = 139
        '
        'c_odis_pos_dv
        '
        Me.c_odis_pos_dv.ForeColor = System.Drawing.Color.Black
        Me.c_odis_pos_dv.Location = New System.Drawing.Point(188, 250)
        Me.c_odis_pos_dv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_odis_pos_dv.Name = "c_odis_pos_dv"
        Me.c_odis_pos_dv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_odis_pos_dv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_odis_pos_dv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_odis_pos_dv.Size = New System.Drawing.Size(60, 20)
        Me.c_odis_pos_dv.TabIndex = 138
        '
        'c_odis_pos_du
        '
        Me.c_odis_pos_du.ForeColor = System.Drawing.Color.Black
        Me.c_odis_pos_du.Location = New System.Drawing.Point(122, 250)
        Me.c_odis_pos_du.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_odis_pos_du.Name = "c_odis_pos_du"
        Me.c_odis_pos_du.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_odis_pos_du.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_odis_pos_du.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_odis_pos_du.Size = New System.Drawing.Size(60, 20)
        Me.c_odis_pos_du.TabIndex = 137
        '
        'c_odis_pos_ow
        '
        Me.c_odis_pos_ow.ForeColor = System.Drawing.Color.Black
        Me.c_odis_pos_ow.Location = New System.Drawing.Point(254, 230)
        Me.c_odis_pos_ow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_odis_pos_ow.Name = "c_odis_pos_ow"
        Me.c_odis_pos_ow.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_odis_pos_ow.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_odis_pos_ow.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_odis_pos_ow.Size = New System.Drawing.Size(60, 20)
        Me.c_odis_pos_ow.TabIndex = 136
        '
        'c_odis_pos_ov
        '
        Me.c_odis_pos_ov.ForeColor = System.Drawing.Color.Black
        Me.c_odis_pos_ov.Location = New System.Drawing.Point(188, 230)
        Me.c_odis_pos_ov.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_odis_pos_ov.Name = "c_odis_pos_ov"
        Me.c_odis_pos_ov.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_odis_pos_ov.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_odis_pos_ov.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_odis_pos_ov.Size = New System.Drawing.Size(60, 20)
        Me.c_odis_pos_ov.TabIndex = 135
        '
        'c_odis_pos_ou
        '
        Me.c_odis_pos_ou.ForeColor = System.Drawing.Color.Black
        Me.c_odis_pos_ou.Location = New System.Drawing.Point(122, 230)
        Me.c_odis_pos_ou.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_odis_pos_ou.Name = "c_odis_pos_ou"
        Me.c_odis_pos_ou.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_odis_pos_ou.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_odis_pos_ou.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_odis_pos_ou.Size = New System.Drawing.Size(60, 20)
        Me.c_odis_pos_ou.TabIndex = 134
        '
        'c_odis_pos_pz
        '
        Me.c_odis_pos_pz.ForeColor = System.Drawing.Color.Black
        Me.c_odis_pos_pz.Location = New System.Drawing.Point(254, 210)
        Me.c_odis_pos_pz.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_odis_pos_pz.Name = "c_odis_pos_pz"
        Me.c_odis_pos_pz.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_odis_pos_pz.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_odis_pos_pz.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_odis_pos_pz.Size = New System.Drawing.Size(60, 20)
        Me.c_odis_pos_pz.TabIndex = 133
        '
        'c_odis_pos_py
        '
        Me.c_odis_pos_py.ForeColor = System.Drawing.Color.Black
        Me.c_odis_pos_py.Location = New System.Drawing.Point(188, 210)
        Me.c_odis_pos_py.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_odis_pos_py.Name = "c_odis_pos_py"
        Me.c_odis_pos_py.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_odis_pos_py.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_odis_pos_py.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_odis_pos_py.Size = New System.Drawing.Size(60, 20)
        Me.c_odis_pos_py.TabIndex = 132
        '
        'c_odis_pos_px
        '
        Me.c_odis_pos_px.ForeColor = System.Drawing.Color.Black
        Me.c_odis_pos_px.Location = New System.Drawing.Point(122, 210)
        Me.c_odis_pos_px.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_odis_pos_px.Name = "c_odis_pos_px"
        Me.c_odis_pos_px.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Assoluta, 1.0R)
        Me.c_odis_pos_px.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_odis_pos_px.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positiva
        Me.c_odis_pos_px.Size = New System.Drawing.Size(60, 20)
        Me.c_odis_pos_px.TabIndex = 131
        '
        'c_odis_neb_att
        '
        Me.c_odis_neb_att.AutoSize = True
        Me.c_odis_neb_att.Location = New System.Drawing.Point(6, 282)
        Me.c_odis_neb_att.Name = "c_odis_neb_att"
        Me.c_odis_neb_att.Size = New System.Drawing.Size(120, 17)
        Me.c_odis_neb_att.TabIndex = 130
        Me.c_odis_neb_att.Text = "Nebbia per distanza"
        Me.c_odis_neb_att.UseVisualStyleBackColor = True
        '
        'c_odis_luc_uni
        '
        Me.c_odis_luc_uni.Image = CType(resources.GetObject("c_odis_luc_uni.Image"), System.Drawing.Image)
        Me.c_odis_luc_uni.Location = New System.Drawing.Point(230, 277)
        Me.c_odis_luc_uni.Name = "c_odis_luc_uni"
        Me.c_odis_luc_uni.Size = New System.Drawing.Size(25, 25)
        Me.c_odis_luc_uni.TabIndex = 129
        Me.c_tip.SetToolTip(Me.c_odis_luc_uni, "Ristabilisce le impostazioni di" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "illuminazione iniziali.")
        Me.c_odis_luc_uni.UseVisualStyleBackColor = True
        '
        'c_odis_luc_res
        '
        Me.c_odis_luc_res.Image = CType(resources.GetObject("c_odis_luc_res.Image"), System.Drawing.Image)
        Me.c_odis_luc_res.Location = New System.Drawing.Point(199, 277)
        Me.c_odis_luc_res.Name = "c_odis_luc_res"
        Me.c_odis_luc_res.Size = New System.Drawing.Size(25, 25)
        Me.c_odis_luc_res.TabIndex = 128
        Me.c_tip.SetToolTip(Me.c_odis_luc_res, "Spegne le luci direzionali e mantiene soltanto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "la luce uniformemente diffusa.")
        Me.c_odis_luc_res.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 11)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(88, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "Luce ambientale:"
        Me.c_tip.SetToolTip(Me.Label28, "Luce diffusa che ha effetto su" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tutti gli oggetti in modo uniforme.")
        '
        'c_odis_luc_amb
        '
        Me.c_odis_luc_amb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_odis_luc_amb.LargeChange = 10
        Me.c_odis_luc_amb.Location = New System.Drawing.Point(122, 5)
        Me.c_odis_luc_amb.Maximum = 100
        Me.c_odis_luc_amb.Name = "c_odis_luc_amb"
        Me.c_odis_luc_amb.Size = New System.Drawing.Size(207, 45)
        Me.c_odis_luc_amb.TabIndex = 6
        Me.c_odis_luc_amb.TickFrequency = 10
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 164)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Luce verticale:"
        Me.c_tip.SetToolTip(Me.Label27, resources.GetString("Label27.ToolTip"))
        '
        'c_odis_luc_ver
        '
        Me.c_odis_luc_ver.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_odis_luc_ver.LargeChange = 10
        Me.c_odis_luc_ver.Location = New System.Drawing.Point(122, 158)
        Me.c_odis_luc_ver.Maximum = 100
        Me.c_odis_luc_ver.Name = "c_odis_luc_ver"
        Me.c_odis_luc_ver.Size = New System.Drawing.Size(207, 45)
        Me.c_odis_luc_ver.TabIndex = 4
        Me.c_odis_luc_ver.TickFrequency = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Luce laterale:"
        Me.c_tip.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
        '
        'c_odis_luc_lat
        '
        Me.c_odis_luc_lat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_odis_luc_lat.LargeChange = 10
        Me.c_odis_luc_lat.Location = New System.Drawing.Point(122, 107)
        Me.c_odis_luc_lat.Maximum = 100
        Me.c_odis_luc_lat.Name = "c_odis_luc_lat"
        Me.c_odis_luc_lat.Size = New System.Drawing.Size(207, 45)
        Me.c_odis_luc_lat.TabIndex = 2
        Me.c_odis_luc_lat.TickFrequency = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Luce frontale:"
        Me.c_tip.SetToolTip(Me.Label4, "Luce direzionale nella direzione dello sguardo." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "L'effetto dipende dalla direzione dei ra" &
        "ggi luminosi," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dalla normale della superficie illuminata e dalla" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "posizione dell'osservatore.")
        '
        'c_odis_luc_fro
        '
        Me.c_odis_luc_fro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_odis_luc_fro.LargeChange = 10
        Me.c_odis_luc_fro.Location = New System.Drawing.Point(122, 56)
        Me.c_odis_luc_fro.Maximum = 100
        Me.c_odis_luc_fro.Name = "c_odis_luc_fro"
        Me.c_odis_luc_fro.Size = New System.Drawing.Size(207, 45)
        Me.c_odis_luc_fro.TabIndex = 0
        Me.c_odis_luc_fro.TickFrequency = 10
        '
        'c_ten1_dis
        '
        Me.c_ten1_dis.Controls.Add(Me.c_pan1_dis)
        Me.c_ten1_dis.Location = New System.Drawing.Point(3, 335)
        Me.c_ten1_dis.Name = "c_ten1_dis"
        Me.c_ten1_dis.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten1_dis.PanAttivaPassoAltezza = True
        Me.c_ten1_dis.PanColoreSfondoTitolo0 = System.Drawing.Color.PapayaWhip
        Me.c_ten1_dis.PanColoreSfondoTitolo1 = System.Drawing.Color.White
        Me.c_ten1_dis.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten1_dis.PanImmagine = CType(resources.GetObject("c_ten1_dis.PanImmagine"), System.Drawing.Image)
        Me.c_ten1_dis.PanTitolo = "Disegno Dati"
        Me.c_ten1_dis.Size = New System.Drawing.Size(332, 236)
        Me.c_ten1_dis.TabIndex = 5
        '
        'c_pan1_dis
        '
        Me.c_pan1_dis.Controls.Add(Me.c_odis_disgates)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_versbor)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_versfum)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_riltrasp)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_rilevati)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_iiptes)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_iip)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_sezgra)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_bargra)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_seztes)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_bartes)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_seztrasp)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_sezioni)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_boe)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_traiett_tes)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_bartrasp)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_barriere)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_velini)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_vertrasp)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_assGlo)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_estFron)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_disgaggio)
        Me.c_pan1_dis.Controls.Add(Me.Label37)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_traiett)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_vertipo)
        Me.c_pan1_dis.Controls.Add(Me.c_odis_quoFron)
        Me.c_pan1_dis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan1_dis.Location = New System.Drawing.Point(0, 20)
        Me.c_pan1_dis.Name = "c_pan1_dis"
        Me.c_pan1_dis.Size = New System.Drawing.Size(332, 216)
        Me.c_pan1_dis.TabIndex = 1
        '
        'c_odis_disgates
        '
        Me.c_odis_disgates.AutoSize = True
        Me.c_odis_disgates.Location = New System.Drawing.Point(182, 55)
        Me.c_odis_disgates.Name = "c_odis_disgates"
        Me.c_odis_disgates.Size = New System.Drawing.Size(53, 17)
        Me.c_odis_disgates.TabIndex = 172
        Me.c_odis_disgates.Text = "Testo"
        Me.c_odis_disgates.UseVisualStyleBackColor = True
        '
        'c_odis_versbor
        '
        Me.c_odis_versbor.AutoSize = True
        Me.c_odis_versbor.Location = New System.Drawing.Point(257, 172)
        Me.c_odis_versbor.Name = "c_odis_versbor"
        Me.c_odis_versbor.Size = New System.Drawing.Size(50, 17)
        Me.c_odis_versbor.TabIndex = 171
        Me.c_odis_versbor.Text = "Bordi"
        Me.c_odis_versbor.UseVisualStyleBackColor = True
        '
        'c_odis_versfum
        '
        Me.c_odis_versfum.AutoSize = True
        Me.c_odis_versfum.Location = New System.Drawing.Point(182, 172)
        Me.c_odis_versfum.Name = "c_odis_versfum"
        Me.c_odis_versfum.Size = New System.Drawing.Size(65, 17)
        Me.c_odis_versfum.TabIndex = 170
        Me.c_odis_versfum.Text = "Sfumato"
        Me.c_odis_versfum.UseVisualStyleBackColor = True
        '
        'c_odis_riltrasp
        '
        Me.c_odis_riltrasp.AutoSize = True
        Me.c_odis_riltrasp.Checked = True
        Me.c_odis_riltrasp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_riltrasp.Location = New System.Drawing.Point(89, 124)
        Me.c_odis_riltrasp.Name = "c_odis_riltrasp"
        Me.c_odis_riltrasp.Size = New System.Drawing.Size(79, 17)
        Me.c_odis_riltrasp.TabIndex = 169
        Me.c_odis_riltrasp.Text = "Trasparenti"
        Me.c_odis_riltrasp.UseVisualStyleBackColor = True
        '
        'c_odis_rilevati
        '
        Me.c_odis_rilevati.AutoSize = True
        Me.c_odis_rilevati.Checked = True
        Me.c_odis_rilevati.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_rilevati.Location = New System.Drawing.Point(5, 124)
        Me.c_odis_rilevati.Name = "c_odis_rilevati"
        Me.c_odis_rilevati.Size = New System.Drawing.Size(61, 17)
        Me.c_odis_rilevati.TabIndex = 168
        Me.c_odis_rilevati.Text = "Rilevati"
        Me.c_odis_rilevati.UseVisualStyleBackColor = True
        '
        'c_odis_iiptes
        '
        Me.c_odis_iiptes.AutoSize = True
        Me.c_odis_iiptes.Checked = True
        Me.c_odis_iiptes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_iiptes.Location = New System.Drawing.Point(182, 32)
        Me.c_odis_iiptes.Name = "c_odis_iiptes"
        Me.c_odis_iiptes.Size = New System.Drawing.Size(53, 17)
        Me.c_odis_iiptes.TabIndex = 167
        Me.c_odis_iiptes.Text = "Testo"
        Me.c_odis_iiptes.UseVisualStyleBackColor = True
        '
        'c_odis_iip
        '
        Me.c_odis_iip.AutoSize = True
        Me.c_odis_iip.Checked = True
        Me.c_odis_iip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_iip.Location = New System.Drawing.Point(89, 32)
        Me.c_odis_iip.Name = "c_odis_iip"
        Me.c_odis_iip.Size = New System.Drawing.Size(59, 17)
        Me.c_odis_iip.TabIndex = 166
        Me.c_odis_iip.Text = "Isoipse"
        Me.c_odis_iip.UseVisualStyleBackColor = True
        '
        'c_odis_sezgra
        '
        Me.c_odis_sezgra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_odis_sezgra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_odis_sezgra.FormattingEnabled = True
        Me.c_odis_sezgra.Location = New System.Drawing.Point(241, 145)
        Me.c_odis_sezgra.Name = "c_odis_sezgra"
        Me.c_odis_sezgra.Size = New System.Drawing.Size(88, 21)
        Me.c_odis_sezgra.TabIndex = 165
        '
        'c_odis_bargra
        '
        Me.c_odis_bargra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_odis_bargra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_odis_bargra.FormattingEnabled = True
        Me.c_odis_bargra.Location = New System.Drawing.Point(241, 99)
        Me.c_odis_bargra.Name = "c_odis_bargra"
        Me.c_odis_bargra.Size = New System.Drawing.Size(88, 21)
        Me.c_odis_bargra.TabIndex = 164
        '
        'c_odis_seztes
        '
        Me.c_odis_seztes.AutoSize = True
        Me.c_odis_seztes.Location = New System.Drawing.Point(182, 147)
        Me.c_odis_seztes.Name = "c_odis_seztes"
        Me.c_odis_seztes.Size = New System.Drawing.Size(53, 17)
        Me.c_odis_seztes.TabIndex = 163
        Me.c_odis_seztes.Text = "Testo"
        Me.c_odis_seztes.UseVisualStyleBackColor = True
        '
        'c_odis_bartes
        '
        Me.c_odis_bartes.AutoSize = True
        Me.c_odis_bartes.Location = New System.Drawing.Point(182, 101)
        Me.c_odis_bartes.Name = "c_odis_bartes"
        Me.c_odis_bartes.Size = New System.Drawing.Size(53, 17)
        Me.c_odis_bartes.TabIndex = 162
        Me.c_odis_bartes.Text = "Testo"
        Me.c_odis_bartes.UseVisualStyleBackColor = True
        '
        'c_odis_seztrasp
        '
        Me.c_odis_seztrasp.AutoSize = True
        Me.c_odis_seztrasp.Checked = True
        Me.c_odis_seztrasp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_seztrasp.Location = New System.Drawing.Point(89, 147)
        Me.c_odis_seztrasp.Name = "c_odis_seztrasp"
        Me.c_odis_seztrasp.Size = New System.Drawing.Size(79, 17)
        Me.c_odis_seztrasp.TabIndex = 161
        Me.c_odis_seztrasp.Text = "Trasparenti"
        Me.c_odis_seztrasp.UseVisualStyleBackColor = True
        '
        'c_odis_sezioni
        '
        Me.c_odis_sezioni.AutoSize = True
        Me.c_odis_sezioni.Checked = True
        Me.c_odis_sezioni.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_sezioni.Location = New System.Drawing.Point(5, 147)
        Me.c_odis_sezioni.Name = "c_odis_sezioni"
        Me.c_odis_sezioni.Size = New System.Drawing.Size(60, 17)
        Me.c_odis_sezioni.TabIndex = 160
        Me.c_odis_sezioni.Text = "Sezioni"
        Me.c_odis_sezioni.UseVisualStyleBackColor = True
        '
        'c_odis_boe
        '
        Me.c_odis_boe.AutoSize = True
        Me.c_odis_boe.Checked = True
        Me.c_odis_boe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_boe.Location = New System.Drawing.Point(5, 32)
        Me.c_odis_boe.Name = "c_odis_boe"
        Me.c_odis_boe.Size = New System.Drawing.Size(56, 17)
        Me.c_odis_boe.TabIndex = 159
        Me.c_odis_boe.Text = "Ometti"
        Me.c_odis_boe.UseVisualStyleBackColor = True
        '
        'c_odis_traiett_tes
        '
        Me.c_odis_traiett_tes.AutoSize = True
        Me.c_odis_traiett_tes.Checked = True
        Me.c_odis_traiett_tes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_traiett_tes.Location = New System.Drawing.Point(89, 78)
        Me.c_odis_traiett_tes.Name = "c_odis_traiett_tes"
        Me.c_odis_traiett_tes.Size = New System.Drawing.Size(99, 17)
        Me.c_odis_traiett_tes.TabIndex = 158
        Me.c_odis_traiett_tes.Text = "Testo traiettorie"
        Me.c_odis_traiett_tes.UseVisualStyleBackColor = True
        '
        'c_odis_bartrasp
        '
        Me.c_odis_bartrasp.AutoSize = True
        Me.c_odis_bartrasp.Checked = True
        Me.c_odis_bartrasp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_bartrasp.Location = New System.Drawing.Point(89, 101)
        Me.c_odis_bartrasp.Name = "c_odis_bartrasp"
        Me.c_odis_bartrasp.Size = New System.Drawing.Size(79, 17)
        Me.c_odis_bartrasp.TabIndex = 157
        Me.c_odis_bartrasp.Text = "Trasparenti"
        Me.c_odis_bartrasp.UseVisualStyleBackColor = True
        '
        'c_odis_barriere
        '
        Me.c_odis_barriere.AutoSize = True
        Me.c_odis_barriere.Checked = True
        Me.c_odis_barriere.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_barriere.Location = New System.Drawing.Point(5, 101)
        Me.c_odis_barriere.Name = "c_odis_barriere"
        Me.c_odis_barriere.Size = New System.Drawing.Size(62, 17)
        Me.c_odis_barriere.TabIndex = 156
        Me.c_odis_barriere.Text = "Barriere"
        Me.c_odis_barriere.UseVisualStyleBackColor = True
        '
        'c_odis_velini
        '
        Me.c_odis_velini.AutoSize = True
        Me.c_odis_velini.Location = New System.Drawing.Point(89, 55)
        Me.c_odis_velini.Name = "c_odis_velini"
        Me.c_odis_velini.Size = New System.Drawing.Size(78, 17)
        Me.c_odis_velini.TabIndex = 155
        Me.c_odis_velini.Text = "Vel. iniziale"
        Me.c_odis_velini.UseVisualStyleBackColor = True
        '
        'c_odis_vertrasp
        '
        Me.c_odis_vertrasp.AutoSize = True
        Me.c_odis_vertrasp.Location = New System.Drawing.Point(89, 172)
        Me.c_odis_vertrasp.Name = "c_odis_vertrasp"
        Me.c_odis_vertrasp.Size = New System.Drawing.Size(83, 17)
        Me.c_odis_vertrasp.TabIndex = 154
        Me.c_odis_vertrasp.Text = "Trasparente"
        Me.c_odis_vertrasp.UseVisualStyleBackColor = True
        '
        'c_odis_assGlo
        '
        Me.c_odis_assGlo.AutoSize = True
        Me.c_odis_assGlo.Checked = True
        Me.c_odis_assGlo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_assGlo.Location = New System.Drawing.Point(5, 9)
        Me.c_odis_assGlo.Name = "c_odis_assGlo"
        Me.c_odis_assGlo.Size = New System.Drawing.Size(78, 17)
        Me.c_odis_assGlo.TabIndex = 153
        Me.c_odis_assGlo.Text = "Assi globali"
        Me.c_odis_assGlo.UseVisualStyleBackColor = True
        '
        'c_odis_estFron
        '
        Me.c_odis_estFron.AutoSize = True
        Me.c_odis_estFron.Location = New System.Drawing.Point(182, 9)
        Me.c_odis_estFron.Name = "c_odis_estFron"
        Me.c_odis_estFron.Size = New System.Drawing.Size(92, 17)
        Me.c_odis_estFron.TabIndex = 152
        Me.c_odis_estFron.Text = "Estremi Profilo"
        Me.c_odis_estFron.UseVisualStyleBackColor = True
        '
        'c_odis_disgaggio
        '
        Me.c_odis_disgaggio.AutoSize = True
        Me.c_odis_disgaggio.Checked = True
        Me.c_odis_disgaggio.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_disgaggio.Location = New System.Drawing.Point(5, 55)
        Me.c_odis_disgaggio.Name = "c_odis_disgaggio"
        Me.c_odis_disgaggio.Size = New System.Drawing.Size(68, 17)
        Me.c_odis_disgaggio.TabIndex = 151
        Me.c_odis_disgaggio.Text = "Distacco"
        Me.c_odis_disgaggio.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 173)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(52, 13)
        Me.Label37.TabIndex = 150
        Me.Label37.Text = "Versante:"
        '
        'c_odis_traiett
        '
        Me.c_odis_traiett.AutoSize = True
        Me.c_odis_traiett.Checked = True
        Me.c_odis_traiett.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_odis_traiett.Location = New System.Drawing.Point(5, 78)
        Me.c_odis_traiett.Name = "c_odis_traiett"
        Me.c_odis_traiett.Size = New System.Drawing.Size(73, 17)
        Me.c_odis_traiett.TabIndex = 149
        Me.c_odis_traiett.Text = "Traiettorie"
    End Sub

End Class
