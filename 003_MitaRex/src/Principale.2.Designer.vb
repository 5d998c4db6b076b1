Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        Me.c_ten2_dat.Controls.Add(Me.c_pan2_dat)
        Me.c_ten2_dat.Location = New System.Drawing.Point(3, 415)
        Me.c_ten2_dat.Name = "c_ten2_dat"
        Me.c_ten2_dat.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten2_dat.PanAttivaPassoAltezza = True
        Me.c_ten2_dat.PanColoreSfondoTitolo0 = System.Drawing.Color.PapayaWhip
        Me.c_ten2_dat.PanColoreSfondoTitolo1 = System.Drawing.Color.White
        Me.c_ten2_dat.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten2_dat.PanImmagine = CType(resources.GetObject("c_ten2_dat.PanImmagine"), System.Drawing.Image)
        Me.c_ten2_dat.PanTitolo = "Distacco"
        Me.c_ten2_dat.Size = New System.Drawing.Size(332, 320)
        Me.c_ten2_dat.TabIndex = 8
        '
        'c_pan2_dat
        '
        Me.c_pan2_dat.Controls.Add(Me.c_ma_att)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_col1)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_col0)
        Me.c_pan2_dat.Controls.Add(Me.Label48)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_desc)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_svu)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_agg)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_eli)
        Me.c_pan2_dat.Controls.Add(Me.Label47)
        Me.c_pan2_dat.Controls.Add(Me.c_maz)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_Di_sdv)
        Me.c_pan2_dat.Controls.Add(Me.Label2)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_Di)
        Me.c_pan2_dat.Controls.Add(Me.Label3)
        Me.c_pan2_dat.Controls.Add(Me.Label14)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_num)
        Me.c_pan2_dat.Controls.Add(Me.Label9)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_Pv)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_Vz_sdv)
        Me.c_pan2_dat.Controls.Add(Me.Label21)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_Vz)
        Me.c_pan2_dat.Controls.Add(Me.Label23)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_Vy_sdv)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_Vx_sdv)
        Me.c_pan2_dat.Controls.Add(Me.Label8)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_Vy)
        Me.c_pan2_dat.Controls.Add(Me.Label7)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_Vx)
        Me.c_pan2_dat.Controls.Add(Me.Label16)
        Me.c_pan2_dat.Controls.Add(Me.Label15)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_p1)
        Me.c_pan2_dat.Controls.Add(Me.Label24)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_z1)
        Me.c_pan2_dat.Controls.Add(Me.Label5)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_x1)
        Me.c_pan2_dat.Controls.Add(Me.Label10)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_y1)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_p0)
        Me.c_pan2_dat.Controls.Add(Me.Label12)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_z0)
        Me.c_pan2_dat.Controls.Add(Me.Label89)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_x0)
        Me.c_pan2_dat.Controls.Add(Me.Label91)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_y0)
        Me.c_pan2_dat.Controls.Add(Me.c_ma_dispun)
        Me.c_pan2_dat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan2_dat.Location = New System.Drawing.Point(0, 20)
        Me.c_pan2_dat.Name = "c_pan2_dat"
        Me.c_pan2_dat.Size = New System.Drawing.Size(332, 300)
        Me.c_pan2_dat.TabIndex = 0
        '
        'c_ma_att
        '
        Me.c_ma_att.Checked = True
        Me.c_ma_att.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ma_att.Location = New System.Drawing.Point(3, 34)
        Me.c_ma_att.Name = "c_ma_att"
        Me.c_ma_att.Size = New System.Drawing.Size(83, 17)
        Me.c_ma_att.TabIndex = 145
        Me.c_ma_att.Text = "Attivo"
        Me.c_ma_att.UseVisualStyleBackColor = True
        '
        'c_ma_col1
        '
        Me.c_ma_col1.Location = New System.Drawing.Point(237, 186)
        Me.c_ma_col1.Name = "c_ma_col1"
        Me.c_ma_col1.Size = New System.Drawing.Size(25, 25)
        Me.c_ma_col1.TabIndex = 144
        Me.c_tip.SetToolTip(Me.c_ma_col1, "Colore ""2"" per le traiettorie di questa zone di origine")
        '
        'c_ma_col0
        '
        Me.c_ma_col0.Location = New System.Drawing.Point(237, 155)
        Me.c_ma_col0.Name = "c_ma_col0"
        Me.c_ma_col0.Size = New System.Drawing.Size(25, 25)
        Me.c_ma_col0.TabIndex = 143
        Me.c_tip.SetToolTip(Me.c_ma_col0, "Colore ""1"" per le traiettorie di questa zone di origine")
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(92, 33)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(71, 13)
        Me.Label48.TabIndex = 142
        Me.Label48.Text = "Descrizione ="
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_ma_desc
        '
        Me.c_ma_desc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ma_desc.Location = New System.Drawing.Point(169, 30)
        Me.c_ma_desc.Name = "c_ma_desc"
        Me.c_ma_desc.Size = New System.Drawing.Size(160, 20)
        Me.c_ma_desc.TabIndex = 141
        Me.c_tip.SetToolTip(Me.c_ma_desc, "Descrizione della zona di distacco")
        '
        'c_ma_svu
        '
        Me.c_ma_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_ma_svu.Image = CType(resources.GetObject("c_ma_svu.Image"), System.Drawing.Image)
        Me.c_ma_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_ma_svu.Location = New System.Drawing.Point(165, 274)
        Me.c_ma_svu.Name = "c_ma_svu"
        Me.c_ma_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_ma_svu.TabIndex = 140
        Me.c_ma_svu.Text = "    Svuota"
        Me.c_tip.SetToolTip(Me.c_ma_svu, "Elimina tutte le zone")
        Me.c_ma_svu.UseVisualStyleBackColor = True
        '
        'c_ma_agg
        '
        Me.c_ma_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_ma_agg.Image = CType(resources.GetObject("c_ma_agg.Image"), System.Drawing.Image)
        Me.c_ma_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_ma_agg.Location = New System.Drawing.Point(3, 274)
        Me.c_ma_agg.Name = "c_ma_agg"
        Me.c_ma_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_ma_agg.TabIndex = 138
        Me.c_ma_agg.Text = "    Aggiungi"
        Me.c_tip.SetToolTip(Me.c_ma_agg, "Aggiunge una nuova zona di distacco")
        Me.c_ma_agg.UseVisualStyleBackColor = True
        '
        'c_ma_eli
        '
        Me.c_ma_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_ma_eli.Image = CType(resources.GetObject("c_ma_eli.Image"), System.Drawing.Image)
        Me.c_ma_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_ma_eli.Location = New System.Drawing.Point(84, 274)
        Me.c_ma_eli.Name = "c_ma_eli"
        Me.c_ma_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_ma_eli.TabIndex = 139
        Me.c_ma_eli.Text = "    Elimina"
        Me.c_tip.SetToolTip(Me.c_ma_eli, "Elimina la zona selezionata")
        Me.c_ma_eli.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(5, 6)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(97, 13)
        Me.Label47.TabIndex = 137
        Me.Label47.Text = "Zona selezionata ="
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_maz
        '
        Me.c_maz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_maz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_maz.FormattingEnabled = True
        Me.c_maz.Location = New System.Drawing.Point(129, 3)
        Me.c_maz.Name = "c_maz"
        Me.c_maz.Size = New System.Drawing.Size(200, 21)
        Me.c_maz.TabIndex = 136
        '
        'c_ma_Di_sdv
        '
        Me.c_ma_Di_sdv.ForeColor = System.Drawing.Color.Black
        Me.c_ma_Di_sdv.Location = New System.Drawing.Point(146, 226)
        Me.c_ma_Di_sdv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_Di_sdv.Name = "c_ma_Di_sdv"
        Me.c_ma_Di_sdv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_Di_sdv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_Di_sdv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_Di_sdv.NumToolTip = "Deviazione standard"
        Me.c_ma_Di_sdv.Size = New System.Drawing.Size(80, 20)
        Me.c_ma_Di_sdv.TabIndex = 134
        Me.c_tip.SetToolTip(Me.c_ma_Di_sdv, "Deviazione standard")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 229)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 133
        Me.Label2.Text = "D ="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_Di
        '
        Me.c_ma_Di.ForeColor = System.Drawing.Color.Black
        Me.c_ma_Di.Location = New System.Drawing.Point(35, 226)
        Me.c_ma_Di.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_Di.Name = "c_ma_Di"
        Me.c_ma_Di.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_Di.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_Di.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_Di.NumToolTip = "Diametro dei massi"
        Me.c_ma_Di.Size = New System.Drawing.Size(80, 20)
        Me.c_ma_Di.TabIndex = 132
        Me.c_tip.SetToolTip(Me.c_ma_Di, "Diametro dei massi")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(118, 228)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 14)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "±"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(145, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 14)
        Me.Label14.TabIndex = 131
        Me.Label14.Text = "n° di massi ="
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_ma_num
        '
        Me.c_ma_num.ForeColor = System.Drawing.Color.Black
        Me.c_ma_num.Location = New System.Drawing.Point(233, 55)
        Me.c_ma_num.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_num.Name = "c_ma_num"
        Me.c_ma_num.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.numero_intero, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_num.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_num.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_num.Size = New System.Drawing.Size(60, 20)
        Me.c_ma_num.TabIndex = 130
        Me.c_tip.SetToolTip(Me.c_ma_num, "Numero di massi da simulare nella prossima analisi")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 13)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "Peso di volume ="
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_ma_Pv
        '
        Me.c_ma_Pv.ForeColor = System.Drawing.Color.Black
        Me.c_ma_Pv.Location = New System.Drawing.Point(120, 249)
        Me.c_ma_Pv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_Pv.Name = "c_ma_Pv"
        Me.c_ma_Pv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.peso_volume, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_Pv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_Pv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_Pv.NumToolTip = "Peso di volume dei massi"
        Me.c_ma_Pv.Size = New System.Drawing.Size(106, 20)
        Me.c_ma_Pv.TabIndex = 128
        Me.c_tip.SetToolTip(Me.c_ma_Pv, "Peso di volume dei massi")
        '
        'c_ma_Vz_sdv
        '
        Me.c_ma_Vz_sdv.ForeColor = System.Drawing.Color.Black
        Me.c_ma_Vz_sdv.Location = New System.Drawing.Point(146, 197)
        Me.c_ma_Vz_sdv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_Vz_sdv.Name = "c_ma_Vz_sdv"
        Me.c_ma_Vz_sdv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.velocita, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_Vz_sdv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_Vz_sdv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_Vz_sdv.NumToolTip = "Deviazione standard"
        Me.c_ma_Vz_sdv.Size = New System.Drawing.Size(80, 20)
        Me.c_ma_Vz_sdv.TabIndex = 126
        Me.c_tip.SetToolTip(Me.c_ma_Vz_sdv, "Deviazione standard")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 200)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 125
        Me.Label21.Text = "Vz ="
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_Vz
        '
        Me.c_ma_Vz.ForeColor = System.Drawing.Color.Black
        Me.c_ma_Vz.Location = New System.Drawing.Point(35, 197)
        Me.c_ma_Vz.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_Vz.Name = "c_ma_Vz"
        Me.c_ma_Vz.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.velocita, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_Vz.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_Vz.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_Vz.NumToolTip = "Velocità iniziale (lungo Z)"
        Me.c_ma_Vz.Size = New System.Drawing.Size(80, 20)
        Me.c_ma_Vz.TabIndex = 124
        Me.c_tip.SetToolTip(Me.c_ma_Vz, "Velocità iniziale (lungo Z)")
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(118, 197)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 14)
        Me.Label23.TabIndex = 127
        Me.Label23.Text = "±"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_ma_Vy_sdv
        '
        Me.c_ma_Vy_sdv.ForeColor = System.Drawing.Color.Black
        Me.c_ma_Vy_sdv.Location = New System.Drawing.Point(146, 176)
        Me.c_ma_Vy_sdv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_Vy_sdv.Name = "c_ma_Vy_sdv"
        Me.c_ma_Vy_sdv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.velocita, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_Vy_sdv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_Vy_sdv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_Vy_sdv.NumToolTip = "Deviazione standard"
        Me.c_ma_Vy_sdv.Size = New System.Drawing.Size(80, 20)
        Me.c_ma_Vy_sdv.TabIndex = 122
        Me.c_tip.SetToolTip(Me.c_ma_Vy_sdv, "Deviazione standard")
        '
        'c_ma_Vx_sdv
        '
        Me.c_ma_Vx_sdv.ForeColor = System.Drawing.Color.Black
        Me.c_ma_Vx_sdv.Location = New System.Drawing.Point(146, 155)
        Me.c_ma_Vx_sdv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_Vx_sdv.Name = "c_ma_Vx_sdv"
        Me.c_ma_Vx_sdv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.velocita, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_Vx_sdv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_Vx_sdv.NumToolTip = "Deviazione standard"
        Me.c_ma_Vx_sdv.Size = New System.Drawing.Size(80, 20)
        Me.c_ma_Vx_sdv.TabIndex = 120
        Me.c_tip.SetToolTip(Me.c_ma_Vx_sdv, "Deviazione standard")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 179)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 119
        Me.Label8.Text = "Vy ="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_Vy
        '
        Me.c_ma_Vy.ForeColor = System.Drawing.Color.Black
        Me.c_ma_Vy.Location = New System.Drawing.Point(35, 176)
        Me.c_ma_Vy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_Vy.Name = "c_ma_Vy"
        Me.c_ma_Vy.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.velocita, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_Vy.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_Vy.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_Vy.NumToolTip = "Velocità iniziale (lungo Y)"
        Me.c_ma_Vy.Size = New System.Drawing.Size(80, 20)
        Me.c_ma_Vy.TabIndex = 118
        Me.c_tip.SetToolTip(Me.c_ma_Vy, "Velocità iniziale (lungo Y)")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 117
        Me.Label7.Text = "Vx ="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_Vx
        '
        Me.c_ma_Vx.ForeColor = System.Drawing.Color.Black
        Me.c_ma_Vx.Location = New System.Drawing.Point(35, 155)
        Me.c_ma_Vx.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_Vx.Name = "c_ma_Vx"
        Me.c_ma_Vx.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.velocita, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_Vx.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_Vx.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_Vx.NumToolTip = "Velocità iniziale (lungo X)"
        Me.c_ma_Vx.Size = New System.Drawing.Size(80, 20)
        Me.c_ma_Vx.TabIndex = 116
        Me.c_tip.SetToolTip(Me.c_ma_Vx, "Velocità iniziale (lungo X)")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(118, 176)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 14)
        Me.Label16.TabIndex = 123
        Me.Label16.Text = "±"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(118, 156)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 14)
        Me.Label15.TabIndex = 121
        Me.Label15.Text = "±"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_ma_p1
        '
        Me.c_ma_p1.Image = CType(resources.GetObject("c_ma_p1.Image"), System.Drawing.Image)
        Me.c_ma_p1.Location = New System.Drawing.Point(268, 82)
        Me.c_ma_p1.Name = "c_ma_p1"
        Me.c_ma_p1.Size = New System.Drawing.Size(25, 25)
        Me.c_ma_p1.TabIndex = 115
        Me.c_tip.SetToolTip(Me.c_ma_p1, "Scegli il punto iniziale con il mouse sul versante")
        Me.c_ma_p1.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(169, 127)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(26, 13)
        Me.Label24.TabIndex = 114
        Me.Label24.Text = "Zf ="
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_z1
        '
        Me.c_ma_z1.ForeColor = System.Drawing.Color.Black
        Me.c_ma_z1.Location = New System.Drawing.Point(202, 124)
        Me.c_ma_z1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_z1.Name = "c_ma_z1"
        Me.c_ma_z1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_z1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_z1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_z1.NumToolTip = "Coordinata del punto"
        Me.c_ma_z1.Size = New System.Drawing.Size(60, 20)
        Me.c_ma_z1.TabIndex = 113
        Me.c_tip.SetToolTip(Me.c_ma_z1, "Coordinata del punto")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(170, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Xf ="
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_x1
        '
        Me.c_ma_x1.ForeColor = System.Drawing.Color.Black
        Me.c_ma_x1.Location = New System.Drawing.Point(202, 82)
        Me.c_ma_x1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_x1.Name = "c_ma_x1"
        Me.c_ma_x1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_x1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_x1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_x1.NumToolTip = "Coordinata del punto"
        Me.c_ma_x1.Size = New System.Drawing.Size(60, 20)
        Me.c_ma_x1.TabIndex = 109
        Me.c_tip.SetToolTip(Me.c_ma_x1, "Coordinata del punto")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(169, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 112
        Me.Label10.Text = "Yf ="
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_y1
        '
        Me.c_ma_y1.ForeColor = System.Drawing.Color.Black
        Me.c_ma_y1.Location = New System.Drawing.Point(202, 103)
        Me.c_ma_y1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_y1.Name = "c_ma_y1"
        Me.c_ma_y1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_y1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_y1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_y1.NumToolTip = "Coordinata del punto"
        Me.c_ma_y1.Size = New System.Drawing.Size(60, 20)
        Me.c_ma_y1.TabIndex = 111
        Me.c_tip.SetToolTip(Me.c_ma_y1, "Coordinata del punto")
        '
        'c_ma_p0
        '
        Me.c_ma_p0.Image = CType(resources.GetObject("c_ma_p0.Image"), System.Drawing.Image)
        Me.c_ma_p0.Location = New System.Drawing.Point(101, 82)
        Me.c_ma_p0.Name = "c_ma_p0"
        Me.c_ma_p0.Size = New System.Drawing.Size(25, 25)
        Me.c_ma_p0.TabIndex = 108
        Me.c_tip.SetToolTip(Me.c_ma_p0, "Scegli il punto iniziale con il mouse sul versante")
        Me.c_ma_p0.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(2, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 13)
        Me.Label12.TabIndex = 107
        Me.Label12.Text = "Zi ="
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_z0
        '
        Me.c_ma_z0.ForeColor = System.Drawing.Color.Black
        Me.c_ma_z0.Location = New System.Drawing.Point(35, 124)
        Me.c_ma_z0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_z0.Name = "c_ma_z0"
        Me.c_ma_z0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_z0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_z0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_z0.NumToolTip = "Coordinata del punto"
        Me.c_ma_z0.Size = New System.Drawing.Size(60, 20)
        Me.c_ma_z0.TabIndex = 106
        Me.c_tip.SetToolTip(Me.c_ma_z0, "Coordinata del punto")
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(3, 85)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(25, 13)
        Me.Label89.TabIndex = 103
        Me.Label89.Text = "Xi ="
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_x0
        '
        Me.c_ma_x0.ForeColor = System.Drawing.Color.Black
        Me.c_ma_x0.Location = New System.Drawing.Point(35, 82)
        Me.c_ma_x0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_x0.Name = "c_ma_x0"
        Me.c_ma_x0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_x0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_x0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_x0.NumToolTip = "Coordinata del punto"
        Me.c_ma_x0.Size = New System.Drawing.Size(60, 20)
        Me.c_ma_x0.TabIndex = 102
        Me.c_tip.SetToolTip(Me.c_ma_x0, "Coordinata del punto")
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(2, 106)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(25, 13)
        Me.Label91.TabIndex = 105
        Me.Label91.Text = "Yi ="
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_ma_y0
        '
        Me.c_ma_y0.ForeColor = System.Drawing.Color.Black
        Me.c_ma_y0.Location = New System.Drawing.Point(35, 103)
        Me.c_ma_y0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ma_y0.Name = "c_ma_y0"
        Me.c_ma_y0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_ma_y0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_ma_y0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_ma_y0.NumToolTip = "Coordinata del punto"
        Me.c_ma_y0.Size = New System.Drawing.Size(60, 20)
        Me.c_ma_y0.TabIndex = 104
        Me.c_tip.SetToolTip(Me.c_ma_y0, "Coordinata del punto")
        '
        'c_ma_dispun
        '
        Me.c_ma_dispun.Checked = True
        Me.c_ma_dispun.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ma_dispun.Location = New System.Drawing.Point(3, 58)
        Me.c_ma_dispun.Name = "c_ma_dispun"
        Me.c_ma_dispun.Size = New System.Drawing.Size(140, 17)
        Me.c_ma_dispun.TabIndex = 72
        Me.c_ma_dispun.Text = "distacco puntiforme"
        Me.c_tip.SetToolTip(Me.c_ma_dispun, "Sceglie la forma dell'origine di distacco")
        Me.c_ma_dispun.UseVisualStyleBackColor = True
        '
        'c_tablat_sez
        '
        Me.c_tablat_sez.AutoScroll = True
        Me.c_tablat_sez.Controls.Add(Me.c_pancol_sez)
        Me.c_tablat_sez.ImageIndex = 6
        Me.c_tablat_sez.Location = New System.Drawing.Point(4, 42)
        Me.c_tablat_sez.Name = "c_tablat_sez"
        Me.c_tablat_sez.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tablat_sez.Size = New System.Drawing.Size(344, 1044)
        Me.c_tablat_sez.TabIndex = 6
        Me.c_tablat_sez.Text = "Sezioni"
        Me.c_tablat_sez.UseVisualStyleBackColor = True
        '
        'c_pancol_sez
        '
        Me.c_pancol_sez.AutoSize = True
        Me.c_pancol_sez.Controls.Add(Me.c_ten0_sez)
        Me.c_pancol_sez.Location = New System.Drawing.Point(6, 6)
        Me.c_pancol_sez.Name = "c_pancol_sez"
        Me.c_pancol_sez.Size = New System.Drawing.Size(338, 0)
        Me.c_pancol_sez.TabIndex = 5
        '
        'c_ten0_sez
        '
        Me.c_ten0_sez.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.c_ten0_sez.Controls.Add(Me.c_pan5_ana)
        Me.c_ten0_sez.Location = New System.Drawing.Point(3, 3)
        Me.c_ten0_sez.Name = "c_ten0_sez"
        Me.c_ten0_sez.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten0_sez.PanAttivaPassoAltezza = True
        Me.c_ten0_sez.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten0_sez.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten0_sez.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten0_sez.PanImmagine = CType(resources.GetObject("c_ten0_sez.PanImmagine"), System.Drawing.Image)
        Me.c_ten0_sez.PanTitolo = "Sezioni di campionamento"
        Me.c_ten0_sez.Size = New System.Drawing.Size(332, 200)
        Me.c_ten0_sez.TabIndex = 9
        '
        'c_pan5_ana
        '
        Me.c_pan5_ana.Controls.Add(Me.c_seca_aggmu)
        Me.c_pan5_ana.Controls.Add(Me.c_seca_pti0)
        Me.c_pan5_ana.Controls.Add(Me.c_seca_pti1)
        Me.c_pan5_ana.Controls.Add(Me.c_seca_svu)
        Me.c_pan5_ana.Controls.Add(Me.c_seca_agg)
        Me.c_pan5_ana.Controls.Add(Me.c_seca_eli)
        Me.c_pan5_ana.Controls.Add(Me.c_seca)
        Me.c_pan5_ana.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan5_ana.Location = New System.Drawing.Point(0, 20)
        Me.c_pan5_ana.Name = "c_pan5_ana"
        Me.c_pan5_ana.Size = New System.Drawing.Size(332, 180)
        Me.c_pan5_ana.TabIndex = 0
        '
        'c_seca_aggmu
        '
        Me.c_seca_aggmu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_seca_aggmu.Image = CType(resources.GetObject("c_seca_aggmu.Image"), System.Drawing.Image)
        Me.c_seca_aggmu.Location = New System.Drawing.Point(242, 152)
        Me.c_seca_aggmu.Name = "c_seca_aggmu"
        Me.c_seca_aggmu.Size = New System.Drawing.Size(25, 25)
        Me.c_seca_aggmu.TabIndex = 165
        Me.c_tip.SetToolTip(Me.c_seca_aggmu, "Aggiunge sezioni multiple definendo un percorso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per segmenti lungo il fronte")
        Me.c_seca_aggmu.UseVisualStyleBackColor = True
        '
        'c_seca_pti0
        '
        Me.c_seca_pti0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_seca_pti0.Image = CType(resources.GetObject("c_seca_pti0.Image"), System.Drawing.Image)
        Me.c_seca_pti0.Location = New System.Drawing.Point(273, 152)
        Me.c_seca_pti0.Name = "c_seca_pti0"
        Me.c_seca_pti0.Size = New System.Drawing.Size(25, 25)
        Me.c_seca_pti0.TabIndex = 164
        Me.c_tip.SetToolTip(Me.c_seca_pti0, "Definisci le coordinate del primo vertice della sezione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_seca_pti0.UseVisualStyleBackColor = True
        '
        'c_seca_pti1
        '
        Me.c_seca_pti1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_seca_pti1.Image = CType(resources.GetObject("c_seca_pti1.Image"), System.Drawing.Image)
        Me.c_seca_pti1.Location = New System.Drawing.Point(304, 152)
        Me.c_seca_pti1.Name = "c_seca_pti1"
        Me.c_seca_pti1.Size = New System.Drawing.Size(25, 25)
        Me.c_seca_pti1.TabIndex = 163
        Me.c_tip.SetToolTip(Me.c_seca_pti1, "Definisci le coordinate del secondo vertice della sezione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_seca_pti1.UseVisualStyleBackColor = True
        '
        'c_seca_svu
        '
        Me.c_seca_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_seca_svu.Image = CType(resources.GetObject("c_seca_svu.Image"), System.Drawing.Image)
        Me.c_seca_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_seca_svu.Location = New System.Drawing.Point(165, 154)
        Me.c_seca_svu.Name = "c_seca_svu"
        Me.c_seca_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_seca_svu.TabIndex = 94
        Me.c_seca_svu.Text = "    Svuota"
        Me.c_seca_svu.UseVisualStyleBackColor = True
        '
        'c_seca_agg
        '
        Me.c_seca_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_seca_agg.Image = CType(resources.GetObject("c_seca_agg.Image"), System.Drawing.Image)
        Me.c_seca_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_seca_agg.Location = New System.Drawing.Point(3, 154)
        Me.c_seca_agg.Name = "c_seca_agg"
        Me.c_seca_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_seca_agg.TabIndex = 92
        Me.c_seca_agg.Text = "    Aggiungi"
        Me.c_seca_agg.UseVisualStyleBackColor = True
        '
        'c_seca_eli
        '
        Me.c_seca_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_seca_eli.Image = CType(resources.GetObject("c_seca_eli.Image"), System.Drawing.Image)
        Me.c_seca_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_seca_eli.Location = New System.Drawing.Point(84, 154)
        Me.c_seca_eli.Name = "c_seca_eli"
        Me.c_seca_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_seca_eli.TabIndex = 93
        Me.c_seca_eli.Text = "    Elimina"
        Me.c_seca_eli.UseVisualStyleBackColor = True
        '
        'c_seca
        '
        Me.c_seca.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_seca.AutoScroll = True
        Me.c_seca.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_seca.BackColor = System.Drawing.SystemColors.Window
        Me.c_seca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_seca.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_seca.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_seca.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.TreviDoppi_Bianco
        Me.c_seca.GriTitoloColLar = 20
        Me.c_seca.Location = New System.Drawing.Point(3, 3)
        Me.c_seca.Name = "c_seca"
        Me.c_seca.Size = New System.Drawing.Size(326, 145)
        Me.c_seca.TabIndex = 91
        '
        'c_tablat_bar
        '
        Me.c_tablat_bar.AutoScroll = True
        Me.c_tablat_bar.Controls.Add(Me.c_pancol_bar)
        Me.c_tablat_bar.ImageIndex = 4
        Me.c_tablat_bar.Location = New System.Drawing.Point(4, 42)
        Me.c_tablat_bar.Name = "c_tablat_bar"
        Me.c_tablat_bar.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tablat_bar.Size = New System.Drawing.Size(344, 1044)
        Me.c_tablat_bar.TabIndex = 4
        Me.c_tablat_bar.Text = "Barriere"
        Me.c_tablat_bar.UseVisualStyleBackColor = True
        '
        'c_pancol_bar
        '
        Me.c_pancol_bar.AutoSize = True
        Me.c_pancol_bar.Controls.Add(Me.c_ten0_bar)
        Me.c_pancol_bar.Controls.Add(Me.c_ten1_bar)
        Me.c_pancol_bar.Controls.Add(Me.c_ten1_mod)
        Me.c_pancol_bar.Location = New System.Drawing.Point(6, 6)
        Me.c_pancol_bar.Name = "c_pancol_bar"
        Me.c_pancol_bar.Size = New System.Drawing.Size(338, 774)
        Me.c_pancol_bar.TabIndex = 4
        '
        'c_ten0_bar
        '
        Me.c_ten0_bar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.c_ten0_bar.Controls.Add(Me.c_pan0_bar)
        Me.c_ten0_bar.Location = New System.Drawing.Point(3, 3)
        Me.c_ten0_bar.Name = "c_ten0_bar"
        Me.c_ten0_bar.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten0_bar.PanAttivaPassoAltezza = True
        Me.c_ten0_bar.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten0_bar.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten0_bar.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten0_bar.PanImmagine = CType(resources.GetObject("c_ten0_bar.PanImmagine"), System.Drawing.Image)
        Me.c_ten0_bar.PanTitolo = "Barriere"
        Me.c_ten0_bar.Size = New System.Drawing.Size(332, 272)
        Me.c_ten0_bar.TabIndex = 8
        '
        'c_pan0_bar
        '
        Me.c_pan0_bar.Controls.Add(Me.c_bar_att)
        Me.c_pan0_bar.Controls.Add(Me.Label68)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_colms)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_colrs)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_colm)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_colr)
        Me.c_pan0_bar.Controls.Add(Me.Label50)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_ib)
        Me.c_pan0_bar.Controls.Add(Me.Label49)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_veri)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_cs1)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_pzs)
        Me.c_pan0_bar.Controls.Add(Me.Label44)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_cs0)
        Me.c_pan0_bar.Controls.Add(Me.Label46)
        Me.c_pan0_bar.Controls.Add(Me.Label40)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_cem)
        Me.c_pan0_bar.Controls.Add(Me.Label39)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_lm)
        Me.c_pan0_bar.Controls.Add(Me.Label38)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_mel)
        Me.c_pan0_bar.Controls.Add(Me.Label36)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_sel)
        Me.c_pan0_bar.Controls.Add(Me.Label35)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_desc)
        Me.c_pan0_bar.Controls.Add(Me.Label29)
        Me.c_pan0_bar.Controls.Add(Me.c_bar)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_svu)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_agg)
        Me.c_pan0_bar.Controls.Add(Me.c_bar_eli)
        Me.c_pan0_bar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan0_bar.Location = New System.Drawing.Point(0, 20)
        Me.c_pan0_bar.Name = "c_pan0_bar"
        Me.c_pan0_bar.Size = New System.Drawing.Size(332, 252)
        Me.c_pan0_bar.TabIndex = 0
        '
        'c_bar_att
        '
        Me.c_bar_att.Checked = True
        Me.c_bar_att.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_bar_att.Location = New System.Drawing.Point(8, 34)
        Me.c_bar_att.Name = "c_bar_att"
        Me.c_bar_att.Size = New System.Drawing.Size(83, 17)
        Me.c_bar_att.TabIndex = 183
        Me.c_bar_att.Text = "Attivo"
        Me.c_bar_att.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(71, 201)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(42, 13)
        Me.Label68.TabIndex = 182
        Me.Label68.Text = "Colori ="
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_bar_colms
        '
        Me.c_bar_colms.Location = New System.Drawing.Point(222, 195)
        Me.c_bar_colms.Name = "c_bar_colms"
        Me.c_bar_colms.Size = New System.Drawing.Size(25, 25)
        Me.c_bar_colms.TabIndex = 181
        '
        'c_bar_colrs
        '
        Me.c_bar_colrs.Location = New System.Drawing.Point(191, 195)
        Me.c_bar_colrs.Name = "c_bar_colrs"
        Me.c_bar_colrs.Size = New System.Drawing.Size(25, 25)
        Me.c_bar_colrs.TabIndex = 180
        '
        'c_bar_colm
        '
        Me.c_bar_colm.Location = New System.Drawing.Point(160, 195)
        Me.c_bar_colm.Name = "c_bar_colm"
        Me.c_bar_colm.Size = New System.Drawing.Size(25, 25)
        Me.c_bar_colm.TabIndex = 179
        '
        'c_bar_colr
        '
        Me.c_bar_colr.Location = New System.Drawing.Point(129, 195)
        Me.c_bar_colr.Name = "c_bar_colr"
        Me.c_bar_colr.Size = New System.Drawing.Size(25, 25)
        Me.c_bar_colr.TabIndex = 178
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(13, 60)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(171, 13)
        Me.Label50.TabIndex = 177
        Me.Label50.Text = "Inclinazione rispetto alla verticale ="
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_bar_ib
        '
        Me.c_bar_ib.ForeColor = System.Drawing.Color.Black
        Me.c_bar_ib.Location = New System.Drawing.Point(199, 57)
        Me.c_bar_ib.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_ib.Name = "c_bar_ib"
        Me.c_bar_ib.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.angolo, MideVan.UMis.TipoDimensione.assoluta, 1.0R)
        Me.c_bar_ib.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.TroncaADieci, 2, 6, -1, MideVan.UMis.OpzTestoNumero.ModoVisualizzazione.Normale)
        Me.c_bar_ib.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.OpzioneNumerica
        Me.c_bar_ib.NumToolTip = "Larghezza delle strutture di sostegno della barriera"
        Me.c_bar_ib.Size = New System.Drawing.Size(130, 20)
        Me.c_bar_ib.TabIndex = 176
    End Sub

End Class
