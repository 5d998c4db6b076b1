Option Strict Off
Option Explicit On

Imports MideVan.BaseDati
Imports MideVan.EsterniBase
Imports MideVan.EsterniCond3
Imports MideVan.Elementi
Imports MideVan.ElementiBase
Imports MideVan.ElementiLinea
Imports MideVan.EsterniGeo

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        c_tip.SetToolTip(Me.c_bar_ib, "Inclinazione della barriera rispetto al piano verticale")
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(28, 171)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(85, 13)
        Me.Label49.TabIndex = 175
        Me.Label49.Text = "Tipo di verifica ="
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.c_bar_veri.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_veri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_bar_veri.FormattingEnabled = True
        Me.c_bar_veri.Location = New System.Drawing.Point(129, 168)
        Me.c_bar_veri.Name = "c_bar_veri"
        Me.c_bar_veri.Size = New System.Drawing.Size(200, 21)
        Me.c_bar_veri.TabIndex = 174
        Me.c_bar_cs1.ForeColor = System.Drawing.Color.Black
        Me.c_bar_cs1.Location = New System.Drawing.Point(288, 141)
        Me.c_bar_cs1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_cs1.Name = "c_bar_cs1"
        Me.c_bar_cs1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_bar_cs1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_bar_cs1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_cs1.NumToolTip = "Coefficiente per ricavare SEL e MEL nella zona superiore (estremo in alto)"
        Me.c_bar_cs1.Size = New System.Drawing.Size(41, 20)
        Me.c_bar_cs1.TabIndex = 173
        c_tip.SetToolTip(Me.c_bar_cs1, "Coefficiente per ricavare SEL e MEL nella zona superiore (estremo in alto)")
        Me.c_bar_pzs.Location = New System.Drawing.Point(98, 141)
        Me.c_bar_pzs.Name = "c_bar_pzs"
        Me.c_bar_pzs.Size = New System.Drawing.Size(60, 20)
        Me.c_bar_pzs.TabIndex = 172
        c_tip.SetToolTip(Me.c_bar_pzs, "Percentuale dell'altezza della barriera" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "corrispondente all'inizio della ""zona superior" & _
                "e""")
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(195, 143)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(44, 13)
        Me.Label44.TabIndex = 171
        Me.Label44.Text = "Coeff. ="
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bar_cs0.ForeColor = System.Drawing.Color.Black
        Me.c_bar_cs0.Location = New System.Drawing.Point(249, 141)
        Me.c_bar_cs0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_cs0.Name = "c_bar_cs0"
        Me.c_bar_cs0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_bar_cs0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_bar_cs0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_cs0.NumToolTip = "Coefficiente per ricavare SEL e MEL nella zona superiore (estremo in basso)"
        Me.c_bar_cs0.Size = New System.Drawing.Size(40, 20)
        Me.c_bar_cs0.TabIndex = 170
        c_tip.SetToolTip(Me.c_bar_cs0, "Coefficiente per ricavare SEL e MEL nella zona superiore (estremo in basso)")
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(12, 143)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(75, 13)
        Me.Label46.TabIndex = 169
        Me.Label46.Text = "Zona sup. % ="
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(195, 116)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 13)
        Me.Label40.TabIndex = 167
        Me.Label40.Text = "Coeff. ="
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bar_cem.ForeColor = System.Drawing.Color.Black
        Me.c_bar_cem.Location = New System.Drawing.Point(248, 113)
        Me.c_bar_cem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_cem.Name = "c_bar_cem"
        Me.c_bar_cem.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_bar_cem.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_bar_cem.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_cem.NumToolTip = "Coefficiente per ricavare SEL e MEL nella zona di interesse dei montanti"
        Me.c_bar_cem.Size = New System.Drawing.Size(81, 20)
        Me.c_bar_cem.TabIndex = 166
        c_tip.SetToolTip(Me.c_bar_cem, "Coefficiente per ricavare SEL e MEL nella zona di interesse dei montanti")
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(11, 116)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(77, 13)
        Me.Label39.TabIndex = 165
        Me.Label39.Text = "Lar. montanti ="
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bar_lm.ForeColor = System.Drawing.Color.Black
        Me.c_bar_lm.Location = New System.Drawing.Point(98, 113)
        Me.c_bar_lm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_lm.Name = "c_bar_lm"
        Me.c_bar_lm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_bar_lm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_bar_lm.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_lm.NumToolTip = "Larghezza delle strutture di sostegno della barriera"
        Me.c_bar_lm.Size = New System.Drawing.Size(80, 20)
        Me.c_bar_lm.TabIndex = 164
        c_tip.SetToolTip(Me.c_bar_lm, "Larghezza delle strutture di sostegno della barriera")
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(202, 87)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 13)
        Me.Label38.TabIndex = 137
        Me.Label38.Text = "MEL ="
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bar_mel.ForeColor = System.Drawing.Color.Black
        Me.c_bar_mel.Location = New System.Drawing.Point(249, 85)
        Me.c_bar_mel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_mel.Name = "c_bar_mel"
        Me.c_bar_mel.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Qtà, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_bar_mel.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_bar_mel.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_mel.NumToolTip = "Livello massimo di energia (MEL)"
        Me.c_bar_mel.Size = New System.Drawing.Size(80, 20)
        Me.c_bar_mel.TabIndex = 136
        c_tip.SetToolTip(Me.c_bar_mel, "Livello massimo di energia (MEL)")
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(53, 87)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(36, 13)
        Me.Label36.TabIndex = 135
        Me.Label36.Text = "SEL ="
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bar_sel.ForeColor = System.Drawing.Color.Black
        Me.c_bar_sel.Location = New System.Drawing.Point(99, 85)
        Me.c_bar_sel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_bar_sel.Name = "c_bar_sel"
        Me.c_bar_sel.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Qtà, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_bar_sel.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_bar_sel.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_sel.NumToolTip = "Livello di energia di servizio (SEL)"
        Me.c_bar_sel.Size = New System.Drawing.Size(80, 20)
        Me.c_bar_sel.TabIndex = 134
        c_tip.SetToolTip(Me.c_bar_sel, "Livello di energia di servizio (SEL)")
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(92, 33)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(71, 13)
        Me.Label35.TabIndex = 132
        Me.Label35.Text = "Descrizione ="
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.c_bar_desc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_desc.Location = New System.Drawing.Point(169, 30)
        Me.c_bar_desc.Name = "c_bar_desc"
        Me.c_bar_desc.Size = New System.Drawing.Size(160, 20)
        Me.c_bar_desc.TabIndex = 131
        c_tip.SetToolTip(Me.c_bar_desc, "Descrizione della barriera")
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(5, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(108, 13)
        Me.Label29.TabIndex = 130
        Me.Label29.Text = "Barriera selezionata ="
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.c_bar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_bar.FormattingEnabled = True
        Me.c_bar.Location = New System.Drawing.Point(129, 3)
        Me.c_bar.Name = "c_bar"
        Me.c_bar.Size = New System.Drawing.Size(200, 21)
        Me.c_bar.TabIndex = 109
        Me.c_bar_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_bar_svu.Image = CType(resources.GetObject("c_bar_svu.Image"), System.Drawing.Image)
        Me.c_bar_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bar_svu.Location = New System.Drawing.Point(165, 226)
        Me.c_bar_svu.Name = "c_bar_svu"
        Me.c_bar_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_bar_svu.TabIndex = 98
        Me.c_bar_svu.Text = "    Svuota"
        c_tip.SetToolTip(Me.c_bar_svu, "Elimina tutte le barriere")
        Me.c_bar_svu.UseVisualStyleBackColor = True
        Me.c_bar_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_bar_agg.Image = CType(resources.GetObject("c_bar_agg.Image"), System.Drawing.Image)
        Me.c_bar_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bar_agg.Location = New System.Drawing.Point(3, 226)
        Me.c_bar_agg.Name = "c_bar_agg"
        Me.c_bar_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_bar_agg.TabIndex = 96
        Me.c_bar_agg.Text = "    Aggiungi"
        c_tip.SetToolTip(Me.c_bar_agg, "Aggiunge una nuova barriera")
        Me.c_bar_agg.UseVisualStyleBackColor = True
        Me.c_bar_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_bar_eli.Image = CType(resources.GetObject("c_bar_eli.Image"), System.Drawing.Image)
        Me.c_bar_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bar_eli.Location = New System.Drawing.Point(84, 226)
        Me.c_bar_eli.Name = "c_bar_eli"
        Me.c_bar_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_bar_eli.TabIndex = 97
        Me.c_bar_eli.Text = "    Elimina"
        c_tip.SetToolTip(Me.c_bar_eli, "Elimina la barriera selezionata")
        Me.c_bar_eli.UseVisualStyleBackColor = True
        Me.c_ten1_bar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ten1_bar.Controls.Add(Me.c_pan1_bar)
        Me.c_ten1_bar.Location = New System.Drawing.Point(3, 281)
        Me.c_ten1_bar.Name = "c_ten1_bar"
        Me.c_ten1_bar.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten1_bar.PanAttivaPassoAltezza = True
        Me.c_ten1_bar.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten1_bar.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten1_bar.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten1_bar.PanImmagine = CType(resources.GetObject("c_ten1_bar.PanImmagine"), System.Drawing.Image)
        Me.c_ten1_bar.PanTitolo = "Vertici della barriera selezionata"
        Me.c_ten1_bar.Size = New System.Drawing.Size(332, 242)
        Me.c_ten1_bar.TabIndex = 9
        Me.c_pan1_bar.Controls.Add(Me.c_bar_pt)
        Me.c_pan1_bar.Controls.Add(Me.c_bar_pti)
        Me.c_pan1_bar.Controls.Add(Me.c_bar_moc)
        Me.c_pan1_bar.Controls.Add(Me.c_bar_ptm)
        Me.c_pan1_bar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan1_bar.Location = New System.Drawing.Point(0, 20)
        Me.c_pan1_bar.Name = "c_pan1_bar"
        Me.c_pan1_bar.Size = New System.Drawing.Size(332, 222)
        Me.c_pan1_bar.TabIndex = 0
        Me.c_bar_pt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_pt.AutoScroll = True
        Me.c_bar_pt.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_bar_pt.BackColor = System.Drawing.SystemColors.Window
        Me.c_bar_pt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_bar_pt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_bar_pt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_bar_pt.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Errore
        Me.c_bar_pt.GriTitoloColLar = 20
        Me.c_bar_pt.Location = New System.Drawing.Point(3, 3)
        Me.c_bar_pt.Name = "c_bar_pt"
        Me.c_bar_pt.Size = New System.Drawing.Size(326, 185)
        Me.c_bar_pt.TabIndex = 95
        Me.c_bar_pti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_pti.Image = CType(resources.GetObject("c_bar_pti.Image"), System.Drawing.Image)
        Me.c_bar_pti.Location = New System.Drawing.Point(273, 194)
        Me.c_bar_pti.Name = "c_bar_pti"
        Me.c_bar_pti.Size = New System.Drawing.Size(25, 25)
        Me.c_bar_pti.TabIndex = 162
        c_tip.SetToolTip(Me.c_bar_pti, "Definisci le coordinate del montante attualmente selezionato" & _
                "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_bar_pti.UseVisualStyleBackColor = True
        Me.c_bar_ptm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_ptm.Image = CType(resources.GetObject("c_bar_ptm.Image"), System.Drawing.Image)
        Me.c_bar_ptm.Location = New System.Drawing.Point(242, 194)
        Me.c_bar_ptm.Name = "c_bar_ptm"
        Me.c_bar_ptm.Size = New System.Drawing.Size(25, 25)
        Me.c_bar_ptm.TabIndex = 163
        c_tip.SetToolTip(Me.c_bar_ptm, "Ridefinisci tutti i montanti della barriera" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_bar_ptm.UseVisualStyleBackColor = True
        Me.c_ten1_mod.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ten1_mod.Controls.Add(Me.c_pan1_mod)
        Me.c_ten1_mod.Location = New System.Drawing.Point(3, 529)
        Me.c_ten1_mod.Name = "c_ten1_mod"
        Me.c_ten1_mod.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten1_mod.PanAttivaPassoAltezza = True
        Me.c_ten1_mod.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten1_mod.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten1_mod.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten1_mod.PanImmagine = CType(resources.GetObject("c_ten1_mod.PanImmagine"), System.Drawing.Image)
        Me.c_ten1_mod.PanTitolo = "Moduli della barriera selezionata"
        Me.c_ten1_mod.Size = New System.Drawing.Size(332, 242)
        Me.c_ten1_mod.TabIndex = 10
        Me.c_pan1_mod.Controls.Add(Me.c_bar_moi)
        Me.c_pan1_mod.Controls.Add(Me.Label72)
        Me.c_pan1_mod.Controls.Add(Me.c_bar_dir)
        Me.c_pan1_mod.Controls.Add(Me.c_bar_mod)
        Me.c_pan1_mod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan1_mod.Location = New System.Drawing.Point(0, 20)
        Me.c_pan1_mod.Name = "c_pan1_mod"
        Me.c_pan1_mod.Size = New System.Drawing.Size(332, 222)
        Me.c_pan1_mod.TabIndex = 0
        Me.c_bar_moi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_moi.Image = CType(resources.GetObject("c_bar_moi.Image"), System.Drawing.Image)
        Me.c_bar_moi.Location = New System.Drawing.Point(304, 194)
        Me.c_bar_moi.Name = "c_bar_moi"
        Me.c_bar_moi.Size = New System.Drawing.Size(25, 25)
        Me.c_bar_moi.TabIndex = 165
        c_tip.SetToolTip(Me.c_bar_moi, "Inserisce un montante in mezzo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al modulo selezionato")
        Me.c_bar_moi.UseVisualStyleBackColor = True
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(5, 198)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(59, 13)
        Me.Label72.TabIndex = 176
        Me.Label72.Text = "Punto fisso"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.c_bar_moc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_moc.Image = CType(resources.GetObject("c_bar_moc.Image"), System.Drawing.Image)
        Me.c_bar_moc.Location = New System.Drawing.Point(304, 194)
        Me.c_bar_moc.Name = "c_bar_moc"
        Me.c_bar_moc.Size = New System.Drawing.Size(25, 25)
        Me.c_bar_moc.TabIndex = 164
        c_tip.SetToolTip(Me.c_bar_moc, "Elimina il montante selezionato")
        Me.c_bar_moc.UseVisualStyleBackColor = True
        Me.c_bar_dir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_dir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_bar_dir.FormattingEnabled = True
        Me.c_bar_dir.Location = New System.Drawing.Point(79, 194)
        Me.c_bar_dir.Name = "c_bar_dir"
        Me.c_bar_dir.Size = New System.Drawing.Size(219, 21)
        Me.c_bar_dir.TabIndex = 175
        c_tip.SetToolTip(Me.c_bar_dir, "Punto fisso nella modifica di lunghezza dei campi")
        Me.c_bar_mod.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_mod.AutoScroll = True
        Me.c_bar_mod.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_bar_mod.BackColor = System.Drawing.SystemColors.Window
        Me.c_bar_mod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_bar_mod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_bar_mod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_bar_mod.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Errore
        Me.c_bar_mod.GriTitoloColLar = 20
        Me.c_bar_mod.Location = New System.Drawing.Point(3, 3)
        Me.c_bar_mod.Name = "c_bar_mod"
        Me.c_bar_mod.Size = New System.Drawing.Size(326, 185)
        Me.c_bar_mod.TabIndex = 95
        Me.c_tablat_ril.AutoScroll = True
        Me.c_tablat_ril.Controls.Add(Me.c_pancol_ril)
        Me.c_tablat_ril.ImageIndex = 5
        Me.c_tablat_ril.Location = New System.Drawing.Point(4, 42)
        Me.c_tablat_ril.Name = "c_tablat_ril"
        Me.c_tablat_ril.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tablat_ril.Size = New System.Drawing.Size(344, 1044)
        Me.c_tablat_ril.TabIndex = 5
        Me.c_tablat_ril.Text = "Rilevati"
        Me.c_tablat_ril.UseVisualStyleBackColor = True
        Me.c_pancol_ril.AutoSize = True
        Me.c_pancol_ril.Controls.Add(Me.c_ten0_ril)
        Me.c_pancol_ril.Controls.Add(Me.c_ten1_ril)
        Me.c_pancol_ril.Location = New System.Drawing.Point(6, 5)
        Me.c_pancol_ril.Name = "c_pancol_ril"
        Me.c_pancol_ril.Size = New System.Drawing.Size(338, 0)
        Me.c_pancol_ril.TabIndex = 5
        Me.c_ten0_ril.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ten0_ril.Controls.Add(Me.c_pan0_ril)
        Me.c_ten0_ril.Location = New System.Drawing.Point(3, 3)
        Me.c_ten0_ril.Name = "c_ten0_ril"
        Me.c_ten0_ril.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten0_ril.PanAttivaPassoAltezza = True
        Me.c_ten0_ril.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten0_ril.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten0_ril.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten0_ril.PanImmagine = CType(resources.GetObject("c_ten0_ril.PanImmagine"), System.Drawing.Image)
        Me.c_ten0_ril.PanTitolo = "Rilevati e Fossati"
        Me.c_ten0_ril.Size = New System.Drawing.Size(332, 327)
        Me.c_ten0_ril.TabIndex = 10
        Me.c_pan0_ril.Controls.Add(Me.c_rpa_tab)
        Me.c_pan0_ril.Controls.Add(Me.Label59)
        Me.c_pan0_ril.Controls.Add(Me.c_rpa_desc)
        Me.c_pan0_ril.Controls.Add(Me.Label60)
        Me.c_pan0_ril.Controls.Add(Me.c_rpa)
        Me.c_pan0_ril.Controls.Add(Me.c_rpa_svu)
        Me.c_pan0_ril.Controls.Add(Me.c_rpa_agg)
        Me.c_pan0_ril.Controls.Add(Me.c_rpa_eli)
        Me.c_pan0_ril.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan0_ril.Location = New System.Drawing.Point(0, 20)
        Me.c_pan0_ril.Name = "c_pan0_ril"
        Me.c_pan0_ril.Size = New System.Drawing.Size(332, 307)
        Me.c_pan0_ril.TabIndex = 0
        Me.c_rpa_tab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_tab.Controls.Add(Me.c_rpa_tab0)
        Me.c_rpa_tab.Controls.Add(Me.c_rpa_tab1)
        Me.c_rpa_tab.Location = New System.Drawing.Point(3, 56)
        Me.c_rpa_tab.Name = "c_rpa_tab"
        Me.c_rpa_tab.SelectedIndex = 0
        Me.c_rpa_tab.Size = New System.Drawing.Size(329, 219)
        Me.c_rpa_tab.TabIndex = 4
        Me.c_rpa_tab0.Controls.Add(Me.Label92)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_rda)
        Me.c_rpa_tab0.Controls.Add(Me.Label56)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_rspi)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_rht)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_rast)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_rver)
        Me.c_rpa_tab0.Controls.Add(Me.Label57)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_rtt0)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_rtts)
        Me.c_rpa_tab0.Controls.Add(Me.Label52)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_rtt1)
        Me.c_rpa_tab0.Controls.Add(Me.Label54)
        Me.c_rpa_tab0.Controls.Add(Me.Label51)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_ri1)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_rls)
        Me.c_rpa_tab0.Controls.Add(Me.Label55)
        Me.c_rpa_tab0.Controls.Add(Me.Label53)
        Me.c_rpa_tab0.Controls.Add(Me.c_rpa_ri0)
        Me.c_rpa_tab0.Location = New System.Drawing.Point(4, 22)
        Me.c_rpa_tab0.Name = "c_rpa_tab0"
        Me.c_rpa_tab0.Padding = New System.Windows.Forms.Padding(3)
        Me.c_rpa_tab0.Size = New System.Drawing.Size(321, 193)
        Me.c_rpa_tab0.TabIndex = 0
        Me.c_rpa_tab0.Text = "Rilevato"
        Me.c_rpa_tab0.UseVisualStyleBackColor = True
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(3, 34)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(57, 13)
        Me.Label92.TabIndex = 190
        Me.Label92.Text = "Distanza ="
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_rda.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_rda.Location = New System.Drawing.Point(87, 31)
        Me.c_rpa_rda.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_rda.Name = "c_rpa_rda"
        Me.c_rpa_rda.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_rpa_rda.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_rpa_rda.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_rpa_rda.NumToolTip = "Distanza dall'asse tracciato"
        Me.c_rpa_rda.Size = New System.Drawing.Size(80, 20)
        Me.c_rpa_rda.TabIndex = 189
        c_tip.SetToolTip(Me.c_rpa_rda, "Distanza dall'asse tracciato")
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 6)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(79, 13)
        Me.Label56.TabIndex = 165
        Me.Label56.Text = "Altezza totale ="
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_rspi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_rspi.Image = CType(resources.GetObject("c_rpa_rspi.Image"), System.Drawing.Image)
        Me.c_rpa_rspi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_rspi.Location = New System.Drawing.Point(162, 167)
        Me.c_rpa_rspi.Name = "c_rpa_rspi"
        Me.c_rpa_rspi.Size = New System.Drawing.Size(75, 23)
        Me.c_rpa_rspi.TabIndex = 188
        Me.c_rpa_rspi.Text = "    Spiana"
        c_tip.SetToolTip(Me.c_rpa_rspi, "Spiana la forma del versante sottostante il rilevato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "assegnadogli la quota della base de" & _
                "ll'intervento." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ATTENZIONE: operazione non annullabile.")
        Me.c_rpa_rspi.UseVisualStyleBackColor = True
        Me.c_rpa_rht.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_rht.Location = New System.Drawing.Point(87, 3)
        Me.c_rpa_rht.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_rht.Name = "c_rpa_rht"
        Me.c_rpa_rht.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_rpa_rht.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_rpa_rht.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_rpa_rht.NumToolTip = "Altezza totale del rilevato"
        Me.c_rpa_rht.Size = New System.Drawing.Size(230, 20)
        Me.c_rpa_rht.TabIndex = 164
        c_tip.SetToolTip(Me.c_rpa_rht, "Altezza totale del rilevato")
        Me.c_rpa_rast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_rast.Image = CType(resources.GetObject("c_rpa_rast.Image"), System.Drawing.Image)
        Me.c_rpa_rast.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_rast.Location = New System.Drawing.Point(243, 167)
        Me.c_rpa_rast.Name = "c_rpa_rast"
        Me.c_rpa_rast.Size = New System.Drawing.Size(75, 23)
        Me.c_rpa_rast.TabIndex = 187
        Me.c_rpa_rast.Text = "    Assegna"
        c_tip.SetToolTip(Me.c_rpa_rast, "Modifica il tipo di terreno per i triangoli sottostanti il rilevato." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ATTENZIONE: operazione non a" & _
                "nnullabile.")
        Me.c_rpa_rast.UseVisualStyleBackColor = True
        Me.c_rpa_rver.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_rver.Image = CType(resources.GetObject("c_rpa_rver.Image"), System.Drawing.Image)
        Me.c_rpa_rver.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_rver.Location = New System.Drawing.Point(81, 167)
        Me.c_rpa_rver.Name = "c_rpa_rver"
        Me.c_rpa_rver.Size = New System.Drawing.Size(75, 23)
        Me.c_rpa_rver.TabIndex = 184
        Me.c_rpa_rver.Text = "    Eleva"
        c_tip.SetToolTip(Me.c_rpa_rver, "Modella la forma del versante sottostante il rilevato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "assegnadogli la forma propria dell'in" & _
                "tervento." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ATTENZIONE: operazione non annullabile.")
        Me.c_rpa_rver.UseVisualStyleBackColor = True
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(3, 142)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(84, 13)
        Me.Label57.TabIndex = 186
        Me.Label57.Text = "Tipo terreno s. ="
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.c_rpa_rtt0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_rpa_rtt0.FormattingEnabled = True
        Me.c_rpa_rtt0.Location = New System.Drawing.Point(121, 85)
        Me.c_rpa_rtt0.Name = "c_rpa_rtt0"
        Me.c_rpa_rtt0.Size = New System.Drawing.Size(196, 21)
        Me.c_rpa_rtt0.TabIndex = 174
        c_tip.SetToolTip(Me.c_rpa_rtt0, "Tipo di terreno da assegnare alla faccia 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del rilevato")
        Me.c_rpa_rtts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_rpa_rtts.FormattingEnabled = True
        Me.c_rpa_rtts.Location = New System.Drawing.Point(121, 139)
        Me.c_rpa_rtts.Name = "c_rpa_rtts"
        Me.c_rpa_rtts.Size = New System.Drawing.Size(196, 21)
        Me.c_rpa_rtts.TabIndex = 185
        c_tip.SetToolTip(Me.c_rpa_rtts, "Tipo di terreno da assegnare alla sommità" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del rilevato")
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 88)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(82, 13)
        Me.Label52.TabIndex = 175
        Me.Label52.Text = "Tipo terreno 1 ="
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.c_rpa_rtt1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_rpa_rtt1.FormattingEnabled = True
        Me.c_rpa_rtt1.Location = New System.Drawing.Point(121, 112)
        Me.c_rpa_rtt1.Name = "c_rpa_rtt1"
        Me.c_rpa_rtt1.Size = New System.Drawing.Size(196, 21)
        Me.c_rpa_rtt1.TabIndex = 176
        c_tip.SetToolTip(Me.c_rpa_rtt1, "Tipo di terreno da assegnare alla faccia 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del rilevato")
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(173, 62)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(45, 13)
        Me.Label54.TabIndex = 183
        Me.Label54.Text = "Incl. 2 ="
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(3, 115)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(82, 13)
        Me.Label51.TabIndex = 177
        Me.Label51.Text = "Tipo terreno 2 ="
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.c_rpa_ri1.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_ri1.Location = New System.Drawing.Point(237, 59)
        Me.c_rpa_ri1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_ri1.Name = "c_rpa_ri1"
        Me.c_rpa_ri1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_rpa_ri1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_rpa_ri1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_rpa_ri1.NumToolTip = "Inclinazione faccia 2, rispetto al piano orizzontale"
        Me.c_rpa_ri1.Size = New System.Drawing.Size(80, 20)
        Me.c_rpa_ri1.TabIndex = 182
        c_tip.SetToolTip(Me.c_rpa_ri1, "Inclinazione faccia 2, rispetto al piano orizzontale")
        Me.c_rpa_rls.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_rls.Location = New System.Drawing.Point(237, 31)
        Me.c_rpa_rls.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_rls.Name = "c_rpa_rls"
        Me.c_rpa_rls.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_rpa_rls.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_rpa_rls.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_rpa_rls.NumToolTip = "Larghezza in sommità"
        Me.c_rpa_rls.Size = New System.Drawing.Size(80, 20)
        Me.c_rpa_rls.TabIndex = 178
        c_tip.SetToolTip(Me.c_rpa_rls, "Larghezza in sommità")
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(4, 62)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(45, 13)
        Me.Label55.TabIndex = 181
        Me.Label55.Text = "Incl. 1 ="
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(173, 34)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(48, 13)
        Me.Label53.TabIndex = 179
        Me.Label53.Text = "Larg s. ="
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_ri0.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_ri0.Location = New System.Drawing.Point(87, 59)
        Me.c_rpa_ri0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_ri0.Name = "c_rpa_ri0"
        Me.c_rpa_ri0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_rpa_ri0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_rpa_ri0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_rpa_ri0.NumToolTip = "Inclinazione faccia 1, rispetto al piano orizzontale"
        Me.c_rpa_ri0.Size = New System.Drawing.Size(80, 20)
        Me.c_rpa_ri0.TabIndex = 180
        c_tip.SetToolTip(Me.c_rpa_ri0, "Inclinazione faccia 1, rispetto al piano orizzontale")
        Me.c_rpa_tab1.Controls.Add(Me.Label67)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_fda)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_fspi)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_fast)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_fver)
        Me.c_rpa_tab1.Controls.Add(Me.Label58)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_fht)
        Me.c_rpa_tab1.Controls.Add(Me.Label61)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_ftt0)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_fttb)
        Me.c_rpa_tab1.Controls.Add(Me.Label62)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_ftt1)
        Me.c_rpa_tab1.Controls.Add(Me.Label63)
        Me.c_rpa_tab1.Controls.Add(Me.Label64)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_fi1)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_flb)
        Me.c_rpa_tab1.Controls.Add(Me.Label65)
        Me.c_rpa_tab1.Controls.Add(Me.Label66)
        Me.c_rpa_tab1.Controls.Add(Me.c_rpa_fi0)
        Me.c_rpa_tab1.Location = New System.Drawing.Point(4, 22)
        Me.c_rpa_tab1.Name = "c_rpa_tab1"
        Me.c_rpa_tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.c_rpa_tab1.Size = New System.Drawing.Size(321, 193)
        Me.c_rpa_tab1.TabIndex = 1
        Me.c_rpa_tab1.Text = "Fossato"
        Me.c_rpa_tab1.UseVisualStyleBackColor = True
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(3, 34)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(57, 13)
        Me.Label67.TabIndex = 205
        Me.Label67.Text = "Distanza ="
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_fda.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_fda.Location = New System.Drawing.Point(87, 31)
        Me.c_rpa_fda.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_fda.Name = "c_rpa_fda"
        Me.c_rpa_fda.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_rpa_fda.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_rpa_fda.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_rpa_fda.NumToolTip = "Distanza dall'asse tracciato"
        Me.c_rpa_fda.Size = New System.Drawing.Size(80, 20)
        Me.c_rpa_fda.TabIndex = 204
        c_tip.SetToolTip(Me.c_rpa_fda, "Distanza dall'asse tracciato")
        Me.c_rpa_fspi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_fspi.Image = CType(resources.GetObject("c_rpa_fspi.Image"), System.Drawing.Image)
        Me.c_rpa_fspi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_fspi.Location = New System.Drawing.Point(162, 167)
        Me.c_rpa_fspi.Name = "c_rpa_fspi"
        Me.c_rpa_fspi.Size = New System.Drawing.Size(75, 23)
        Me.c_rpa_fspi.TabIndex = 203
        Me.c_rpa_fspi.Text = "    Spiana"
        c_tip.SetToolTip(Me.c_rpa_fspi, "Spiana la forma del versante sottostante il fossato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "assegnadogli la quota della base de" & _
                "ll'intervento." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ATTENZIONE: operazione non annullabile.")
        Me.c_rpa_fspi.UseVisualStyleBackColor = True
        Me.c_rpa_fast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_fast.Image = CType(resources.GetObject("c_rpa_fast.Image"), System.Drawing.Image)
        Me.c_rpa_fast.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_fast.Location = New System.Drawing.Point(243, 167)
        Me.c_rpa_fast.Name = "c_rpa_fast"
        Me.c_rpa_fast.Size = New System.Drawing.Size(75, 23)
        Me.c_rpa_fast.TabIndex = 202
        Me.c_rpa_fast.Text = "    Assegna"
        c_tip.SetToolTip(Me.c_rpa_fast, "Modifica il tipo di terreno per i triangoli sottostanti il fossato." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ATTENZIONE: operazione non annu" & _
                "llabile.")
        Me.c_rpa_fast.UseVisualStyleBackColor = True
        Me.c_rpa_fver.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_fver.Image = CType(resources.GetObject("c_rpa_fver.Image"), System.Drawing.Image)
        Me.c_rpa_fver.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_fver.Location = New System.Drawing.Point(81, 167)
        Me.c_rpa_fver.Name = "c_rpa_fver"
        Me.c_rpa_fver.Size = New System.Drawing.Size(75, 23)
        Me.c_rpa_fver.TabIndex = 201
        Me.c_rpa_fver.Text = "    Scava"
        c_tip.SetToolTip(Me.c_rpa_fver, "Modella la forma del versante sottostante il fossato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "assegnadogli la forma propria dell'i" & _
                "ntervento." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ATTENZIONE: operazione non annullabile.")
        Me.c_rpa_fver.UseVisualStyleBackColor = True
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(3, 6)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(79, 13)
        Me.Label58.TabIndex = 188
        Me.Label58.Text = "Altezza totale ="
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_fht.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_fht.Location = New System.Drawing.Point(87, 3)
        Me.c_rpa_fht.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_fht.Name = "c_rpa_fht"
        Me.c_rpa_fht.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Grande, 1.0R)
        Me.c_rpa_fht.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, MideVan.UMis.OpzTestoNumero.MetodoSegno.Normale)
        Me.c_rpa_fht.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_rpa_fht.NumToolTip = "Altezza totale del fossato"
        Me.c_rpa_fht.Size = New System.Drawing.Size(230, 20)
        Me.c_rpa_fht.TabIndex = 187
        c_tip.SetToolTip(Me.c_rpa_fht, "Altezza totale del fossato")
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(3, 142)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(85, 13)
        Me.Label61.TabIndex = 200
        Me.Label61.Text = "Tipo terreno b. ="
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.c_rpa_ftt0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_rpa_ftt0.FormattingEnabled = True
        Me.c_rpa_ftt0.Location = New System.Drawing.Point(121, 85)
    End Sub
End Class
