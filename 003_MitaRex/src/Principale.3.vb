Imports MideVan
Imports MideVan.UMis

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        Dim resources As New ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'c_rpa_ftt0
        '
        Me.c_rpa_ftt0.Name = "c_rpa_ftt0"
        Me.c_rpa_ftt0.Size = New System.Drawing.Size(196, 21)
        Me.c_rpa_ftt0.TabIndex = 189
        Me.c_tip.SetToolTip(Me.c_rpa_ftt0, "Tipo di terreno da assegnare alla faccia 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del fossato")
        '
        'c_rpa_fttb
        '
        Me.c_rpa_fttb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_rpa_fttb.FormattingEnabled = True
        Me.c_rpa_fttb.Location = New System.Drawing.Point(121, 139)
        Me.c_rpa_fttb.Name = "c_rpa_fttb"
        Me.c_rpa_fttb.Size = New System.Drawing.Size(196, 21)
        Me.c_rpa_fttb.TabIndex = 199
        Me.c_tip.SetToolTip(Me.c_rpa_fttb, "Tipo di terreno da assegnare alla base" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del fossato")
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(3, 88)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(82, 13)
        Me.Label62.TabIndex = 190
        Me.Label62.Text = "Tipo terreno 1 ="
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_rpa_ftt1
        '
        Me.c_rpa_ftt1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_rpa_ftt1.FormattingEnabled = True
        Me.c_rpa_ftt1.Location = New System.Drawing.Point(121, 112)
        Me.c_rpa_ftt1.Name = "c_rpa_ftt1"
        Me.c_rpa_ftt1.Size = New System.Drawing.Size(196, 21)
        Me.c_rpa_ftt1.TabIndex = 191
        Me.c_tip.SetToolTip(Me.c_rpa_ftt1, "Tipo di terreno da assegnare alla faccia 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del fossato")
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(173, 62)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(45, 13)
        Me.Label63.TabIndex = 198
        Me.Label63.Text = "Incl. 2 ="
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(3, 115)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(82, 13)
        Me.Label64.TabIndex = 192
        Me.Label64.Text = "Tipo terreno 2 ="
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_rpa_fi1
        '
        Me.c_rpa_fi1.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_fi1.Location = New System.Drawing.Point(237, 59)
        Me.c_rpa_fi1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_fi1.Name = "c_rpa_fi1"
        Me.c_rpa_fi1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.deg, 1.0R)
        Me.c_rpa_fi1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, 0)
        Me.c_rpa_fi1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ImpostatoDaUtente
        Me.c_rpa_fi1.NumToolTip = "Inclinazione faccia 2, rispetto al piano orizzontale"
        Me.c_rpa_fi1.Size = New System.Drawing.Size(80, 20)
        Me.c_rpa_fi1.TabIndex = 197
        Me.c_tip.SetToolTip(Me.c_rpa_fi1, "Inclinazione faccia 2, rispetto al piano orizzontale")
        '
        'c_rpa_flb
        '
        Me.c_rpa_flb.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_flb.Location = New System.Drawing.Point(237, 31)
        Me.c_rpa_flb.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_flb.Name = "c_rpa_flb"
        Me.c_rpa_flb.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.m, 1.0R)
        Me.c_rpa_flb.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, 0)
        Me.c_rpa_flb.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ImpostatoDaUtente
        Me.c_rpa_flb.NumToolTip = "Larghezza alla base"
        Me.c_rpa_flb.Size = New System.Drawing.Size(80, 20)
        Me.c_rpa_flb.TabIndex = 193
        Me.c_tip.SetToolTip(Me.c_rpa_flb, "Larghezza alla base")
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(4, 62)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(45, 13)
        Me.Label65.TabIndex = 196
        Me.Label65.Text = "Incl. 1 ="
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(173, 34)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(49, 13)
        Me.Label66.TabIndex = 194
        Me.Label66.Text = "Larg b. ="
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_rpa_fi0
        '
        Me.c_rpa_fi0.ForeColor = System.Drawing.Color.Black
        Me.c_rpa_fi0.Location = New System.Drawing.Point(87, 59)
        Me.c_rpa_fi0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rpa_fi0.Name = "c_rpa_fi0"
        Me.c_rpa_fi0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.deg, 1.0R)
        Me.c_rpa_fi0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, 0)
        Me.c_rpa_fi0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ImpostatoDaUtente
        Me.c_rpa_fi0.NumToolTip = "Inclinazione faccia 1, rispetto al piano orizzontale"
        Me.c_rpa_fi0.Size = New System.Drawing.Size(80, 20)
        Me.c_rpa_fi0.TabIndex = 195
        Me.c_tip.SetToolTip(Me.c_rpa_fi0, "Inclinazione faccia 1, rispetto al piano orizzontale")
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(12, 33)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(71, 13)
        Me.Label59.TabIndex = 132
        Me.Label59.Text = "Descrizione ="
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_rpa_desc
        '
        Me.c_rpa_desc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_desc.Location = New System.Drawing.Point(99, 30)
        Me.c_rpa_desc.Name = "c_rpa_desc"
        Me.c_rpa_desc.Size = New System.Drawing.Size(230, 20)
        Me.c_rpa_desc.TabIndex = 131
        Me.c_tip.SetToolTip(Me.c_rpa_desc, "Descrizione del rilevato")
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(5, 6)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(116, 13)
        Me.Label60.TabIndex = 130
        Me.Label60.Text = "Elemento selezionato ="
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_rpa
        '
        Me.c_rpa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_rpa.FormattingEnabled = True
        Me.c_rpa.Location = New System.Drawing.Point(129, 3)
        Me.c_rpa.Name = "c_rpa"
        Me.c_rpa.Size = New System.Drawing.Size(200, 21)
        Me.c_rpa.TabIndex = 109
        '
        'c_rpa_svu
        '
        Me.c_rpa_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_svu.Image = CType(resources.GetObject("c_rpa_svu.Image"), System.Drawing.Image)
        Me.c_rpa_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_svu.Location = New System.Drawing.Point(165, 280)
        Me.c_rpa_svu.Name = "c_rpa_svu"
        Me.c_rpa_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_rpa_svu.TabIndex = 98
        Me.c_rpa_svu.Text = "    Svuota"
        Me.c_tip.SetToolTip(Me.c_rpa_svu, "Elimina tutti i rilevati")
        Me.c_rpa_svu.UseVisualStyleBackColor = True
        '
        'c_rpa_agg
        '
        Me.c_rpa_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_agg.Image = CType(resources.GetObject("c_rpa_agg.Image"), System.Drawing.Image)
        Me.c_rpa_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_agg.Location = New System.Drawing.Point(3, 280)
        Me.c_rpa_agg.Name = "c_rpa_agg"
        Me.c_rpa_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_rpa_agg.TabIndex = 96
        Me.c_rpa_agg.Text = "    Aggiungi"
        Me.c_tip.SetToolTip(Me.c_rpa_agg, "Aggiunge un nuovo rilevato")
        Me.c_rpa_agg.UseVisualStyleBackColor = True
        '
        'c_rpa_eli
        '
        Me.c_rpa_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_eli.Image = CType(resources.GetObject("c_rpa_eli.Image"), System.Drawing.Image)
        Me.c_rpa_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_rpa_eli.Location = New System.Drawing.Point(84, 280)
        Me.c_rpa_eli.Name = "c_rpa_eli"
        Me.c_rpa_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_rpa_eli.TabIndex = 97
        Me.c_rpa_eli.Text = "    Elimina"
        Me.c_tip.SetToolTip(Me.c_rpa_eli, "Elimina il rilevato selezionato")
        Me.c_rpa_eli.UseVisualStyleBackColor = True
        '
        'c_ten1_ril
        '
        Me.c_ten1_ril.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ten1_ril.Controls.Add(Me.c_pan1_ril)
        Me.c_ten1_ril.Location = New System.Drawing.Point(3, 336)
        Me.c_ten1_ril.Name = "c_ten1_ril"
        Me.c_ten1_ril.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten1_ril.PanAttivaPassoAltezza = True
        Me.c_ten1_ril.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten1_ril.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten1_ril.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten1_ril.PanImmagine = CType(resources.GetObject("c_ten1_ril.PanImmagine"), System.Drawing.Image)
        Me.c_ten1_ril.PanTitolo = "Vertici dell'elemento selezionato"
        Me.c_ten1_ril.Size = New System.Drawing.Size(332, 202)
        Me.c_ten1_ril.TabIndex = 11
        '
        'c_pan1_ril
        '
        Me.c_pan1_ril.Controls.Add(Me.c_rpa_pt)
        Me.c_pan1_ril.Controls.Add(Me.c_rpa_pti)
        Me.c_pan1_ril.Controls.Add(Me.c_rpa_ptm)
        Me.c_pan1_ril.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan1_ril.Location = New System.Drawing.Point(0, 20)
        Me.c_pan1_ril.Name = "c_pan1_ril"
        Me.c_pan1_ril.Size = New System.Drawing.Size(332, 182)
        Me.c_pan1_ril.TabIndex = 0
        '
        'c_rpa_pt
        '
        Me.c_rpa_pt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_pt.AutoScroll = True
        Me.c_rpa_pt.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_rpa_pt.BackColor = System.Drawing.SystemColors.Window
        Me.c_rpa_pt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_rpa_pt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rpa_pt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_rpa_pt.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.ImpostatoDaUtente
        Me.c_rpa_pt.GriTitoloColLar = 20
        Me.c_rpa_pt.Location = New System.Drawing.Point(3, 3)
        Me.c_rpa_pt.Name = "c_rpa_pt"
        Me.c_rpa_pt.Size = New System.Drawing.Size(326, 145)
        Me.c_rpa_pt.TabIndex = 95
        '
        'c_rpa_pti
        '
        Me.c_rpa_pti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_pti.Image = CType(resources.GetObject("c_rpa_pti.Image"), System.Drawing.Image)
        Me.c_rpa_pti.Location = New System.Drawing.Point(304, 154)
        Me.c_rpa_pti.Name = "c_rpa_pti"
        Me.c_rpa_pti.Size = New System.Drawing.Size(25, 25)
        Me.c_rpa_pti.TabIndex = 162
        Me.c_tip.SetToolTip(Me.c_rpa_pti, "Definisci le coordinate del punto attualmente selezionato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_rpa_pti.UseVisualStyleBackColor = True
        '
        'c_rpa_ptm
        '
        Me.c_rpa_ptm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_ptm.Image = CType(resources.GetObject("c_rpa_ptm.Image"), System.Drawing.Image)
        Me.c_rpa_ptm.Location = New System.Drawing.Point(273, 154)
        Me.c_rpa_ptm.Name = "c_rpa_ptm"
        Me.c_rpa_ptm.Size = New System.Drawing.Size(25, 25)
        Me.c_rpa_ptm.TabIndex = 163
        Me.c_tip.SetToolTip(Me.c_rpa_ptm, "Ridefinisci tutti i punti del rilevato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_rpa_ptm.UseVisualStyleBackColor = True
        '
        'c_tablat_ana
        '
        Me.c_tablat_ana.AutoScroll = True
        Me.c_tablat_ana.Controls.Add(Me.c_pancol_ana)
        Me.c_tablat_ana.ImageKey = "gears_preferences.png"
        Me.c_tablat_ana.Location = New System.Drawing.Point(4, 42)
        Me.c_tablat_ana.Name = "c_tablat_ana"
        Me.c_tablat_ana.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tablat_ana.Size = New System.Drawing.Size(344, 1044)
        Me.c_tablat_ana.TabIndex = 0
        Me.c_tablat_ana.Text = "Analisi e Risultati"
        Me.c_tablat_ana.UseVisualStyleBackColor = True
        '
        'c_pancol_ana
        '
        Me.c_pancol_ana.AutoSize = True
        Me.c_pancol_ana.Controls.Add(Me.c_ten0_ana)
        Me.c_pancol_ana.Controls.Add(Me.c_ten1_ana)
        Me.c_pancol_ana.Controls.Add(Me.c_ten2_ana)
        Me.c_pancol_ana.Controls.Add(Me.c_ten5_par)
        Me.c_pancol_ana.Controls.Add(Me.c_ten3_ana)
        Me.c_pancol_ana.Controls.Add(Me.c_ten4_ana)
        Me.c_pancol_ana.Location = New System.Drawing.Point(3, 3)
        Me.c_pancol_ana.Name = "c_pancol_ana"
        Me.c_pancol_ana.Size = New System.Drawing.Size(338, 0)
        Me.c_pancol_ana.TabIndex = 1
        '
        'c_ten0_ana
        '
        Me.c_ten0_ana.Controls.Add(Me.c_pan0_ana)
        Me.c_ten0_ana.Location = New System.Drawing.Point(3, 3)
        Me.c_ten0_ana.Name = "c_ten0_ana"
        Me.c_ten0_ana.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten0_ana.PanAttivaPassoAltezza = True
        Me.c_ten0_ana.PanColoreSfondoTitolo0 = System.Drawing.Color.PapayaWhip
        Me.c_ten0_ana.PanColoreSfondoTitolo1 = System.Drawing.Color.White
        Me.c_ten0_ana.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten0_ana.PanImmagine = CType(resources.GetObject("c_ten0_ana.PanImmagine"), System.Drawing.Image)
        Me.c_ten0_ana.PanTitolo = "Avvio analisi e risultati animati"
        Me.c_ten0_ana.Size = New System.Drawing.Size(332, 123)
        Me.c_ten0_ana.TabIndex = 4
        '
        'c_pan0_ana
        '
        Me.c_pan0_ana.Controls.Add(Me.c_an_calc_are)
        Me.c_pan0_ana.Controls.Add(Me.c_an_calc_sez)
        Me.c_pan0_ana.Controls.Add(Me.c_an_calc_bar)
        Me.c_pan0_ana.Controls.Add(Me.c_an_st_play)
        Me.c_pan0_ana.Controls.Add(Me.c_an_st_pause)
        Me.c_pan0_ana.Controls.Add(Me.c_an_st_turtle)
        Me.c_pan0_ana.Controls.Add(Me.c_an_st_ffo)
        Me.c_pan0_ana.Controls.Add(Me.c_an_st_snail)
        Me.c_pan0_ana.Controls.Add(Me.c_an_st_rew)
        Me.c_pan0_ana.Controls.Add(Me.c_an_cam_stop)
        Me.c_pan0_ana.Controls.Add(Me.c_an_cam_play)
        Me.c_pan0_ana.Controls.Add(Me.c_an_st)
        Me.c_pan0_ana.Controls.Add(Me.c_an_mas_stop)
        Me.c_pan0_ana.Controls.Add(Me.Label22)
        Me.c_pan0_ana.Controls.Add(Me.c_an_mas_play)
        Me.c_pan0_ana.Controls.Add(Me.c_an_calc)
        Me.c_pan0_ana.Controls.Add(Me.Label18)
        Me.c_pan0_ana.Controls.Add(Me.Label26)
        Me.c_pan0_ana.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan0_ana.Location = New System.Drawing.Point(0, 20)
        Me.c_pan0_ana.Name = "c_pan0_ana"
        Me.c_pan0_ana.Size = New System.Drawing.Size(332, 103)
        Me.c_pan0_ana.TabIndex = 0
        '
        'c_an_calc_are
        '
        Me.c_an_calc_are.AutoSize = True
        Me.c_an_calc_are.Checked = True
        Me.c_an_calc_are.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_an_calc_are.Location = New System.Drawing.Point(241, 3)
        Me.c_an_calc_are.Name = "c_an_calc_are"
        Me.c_an_calc_are.Size = New System.Drawing.Size(48, 17)
        Me.c_an_calc_are.TabIndex = 256
        Me.c_an_calc_are.Text = "Aree"
        Me.c_tip.SetToolTip(Me.c_an_calc_are, "Stabilisce se effettuare l'analisi statistica dei risultati per i triangoli ed i t" &
        "erreni del versante.")
        Me.c_an_calc_are.UseVisualStyleBackColor = True
        '
        'c_an_calc_sez
        '
        Me.c_an_calc_sez.AutoSize = True
        Me.c_an_calc_sez.Checked = True
        Me.c_an_calc_sez.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_an_calc_sez.Location = New System.Drawing.Point(175, 3)
        Me.c_an_calc_sez.Name = "c_an_calc_sez"
        Me.c_an_calc_sez.Size = New System.Drawing.Size(60, 17)
        Me.c_an_calc_sez.TabIndex = 255
        Me.c_an_calc_sez.Text = "Sezioni"
        Me.c_tip.SetToolTip(Me.c_an_calc_sez, "Stabilisce se effettuare l'analisi statistica dei risultati per le sezioni.")
        Me.c_an_calc_sez.UseVisualStyleBackColor = True
        '
        'c_an_calc_bar
        '
        Me.c_an_calc_bar.AutoSize = True
        Me.c_an_calc_bar.Checked = True
        Me.c_an_calc_bar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_an_calc_bar.Location = New System.Drawing.Point(107, 3)
        Me.c_an_calc_bar.Name = "c_an_calc_bar"
        Me.c_an_calc_bar.Size = New System.Drawing.Size(62, 17)
        Me.c_an_calc_bar.TabIndex = 254
        Me.c_an_calc_bar.Text = "Barriere"
        Me.c_tip.SetToolTip(Me.c_an_calc_bar, "Stabilisce se effettuare l'analisi statistica dei risultati per le barriere.")
        Me.c_an_calc_bar.UseVisualStyleBackColor = True
        '
        'c_an_st_play
        '
        Me.c_an_st_play.Image = CType(resources.GetObject("c_an_st_play.Image"), System.Drawing.Image)
        Me.c_an_st_play.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_st_play.Location = New System.Drawing.Point(238, 71)
        Me.c_an_st_play.Name = "c_an_st_play"
        Me.c_an_st_play.Size = New System.Drawing.Size(25, 25)
        Me.c_an_st_play.TabIndex = 253
        Me.c_tip.SetToolTip(Me.c_an_st_play, "Avanti")
        Me.c_an_st_play.UseVisualStyleBackColor = False
        '
        'c_an_st_pause
        '
        Me.c_an_st_pause.Image = CType(resources.GetObject("c_an_st_pause.Image"), System.Drawing.Image)
        Me.c_an_st_pause.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_st_pause.Location = New System.Drawing.Point(214, 71)
        Me.c_an_st_pause.Name = "c_an_st_pause"
        Me.c_an_st_pause.Size = New System.Drawing.Size(25, 25)
        Me.c_an_st_pause.TabIndex = 252
        Me.c_tip.SetToolTip(Me.c_an_st_pause, "Pausa")
        Me.c_an_st_pause.UseVisualStyleBackColor = False
        '
        'c_an_st_turtle
        '
        Me.c_an_st_turtle.Image = CType(resources.GetObject("c_an_st_turtle.Image"), System.Drawing.Image)
        Me.c_an_st_turtle.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_st_turtle.Location = New System.Drawing.Point(262, 71)
        Me.c_an_st_turtle.Name = "c_an_st_turtle"
        Me.c_an_st_turtle.Size = New System.Drawing.Size(25, 25)
        Me.c_an_st_turtle.TabIndex = 251
        Me.c_tip.SetToolTip(Me.c_an_st_turtle, "Avanti lentamente")
        Me.c_an_st_turtle.UseVisualStyleBackColor = False
        '
        'c_an_st_ffo
        '
        Me.c_an_st_ffo.Image = CType(resources.GetObject("c_an_st_ffo.Image"), System.Drawing.Image)
        Me.c_an_st_ffo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_st_ffo.Location = New System.Drawing.Point(238, 47)
        Me.c_an_st_ffo.Name = "c_an_st_ffo"
        Me.c_an_st_ffo.Size = New System.Drawing.Size(25, 25)
        Me.c_an_st_ffo.TabIndex = 250
        Me.c_tip.SetToolTip(Me.c_an_st_ffo, "Avanti veloce")
        Me.c_an_st_ffo.UseVisualStyleBackColor = False
        '
        'c_an_st_snail
        '
        Me.c_an_st_snail.Image = CType(resources.GetObject("c_an_st_snail.Image"), System.Drawing.Image)
        Me.c_an_st_snail.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_st_snail.Location = New System.Drawing.Point(262, 47)
        Me.c_an_st_snail.Name = "c_an_st_snail"
        Me.c_an_st_snail.Size = New System.Drawing.Size(25, 25)
        Me.c_an_st_snail.TabIndex = 249
        Me.c_tip.SetToolTip(Me.c_an_st_snail, "Avanti molto lentamente")
        Me.c_an_st_snail.UseVisualStyleBackColor = False
        '
        'c_an_st_rew
        '
        Me.c_an_st_rew.Image = CType(resources.GetObject("c_an_st_rew.Image"), System.Drawing.Image)
        Me.c_an_st_rew.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_st_rew.Location = New System.Drawing.Point(214, 47)
        Me.c_an_st_rew.Name = "c_an_st_rew"
        Me.c_an_st_rew.Size = New System.Drawing.Size(25, 25)
        Me.c_an_st_rew.TabIndex = 248
        Me.c_tip.SetToolTip(Me.c_an_st_rew, "Indietro veloce")
        Me.c_an_st_rew.UseVisualStyleBackColor = False
        '
        'c_an_cam_stop
        '
        Me.c_an_cam_stop.Image = CType(resources.GetObject("c_an_cam_stop.Image"), System.Drawing.Image)
        Me.c_an_cam_stop.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_cam_stop.Location = New System.Drawing.Point(100, 71)
        Me.c_an_cam_stop.Name = "c_an_cam_stop"
        Me.c_an_cam_stop.Size = New System.Drawing.Size(25, 25)
        Me.c_an_cam_stop.TabIndex = 247
        Me.c_tip.SetToolTip(Me.c_an_cam_stop, "Stop")
        Me.c_an_cam_stop.UseVisualStyleBackColor = False
        '
        'c_an_cam_play
        '
        Me.c_an_cam_play.Image = CType(resources.GetObject("c_an_cam_play.Image"), System.Drawing.Image)
        Me.c_an_cam_play.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_cam_play.Location = New System.Drawing.Point(76, 71)
        Me.c_an_cam_play.Name = "c_an_cam_play"
        Me.c_an_cam_play.Size = New System.Drawing.Size(25, 25)
        Me.c_an_cam_play.TabIndex = 246
        Me.c_tip.SetToolTip(Me.c_an_cam_play, "Segue la caduta massi con il punto di vista della telecamera")
        Me.c_an_cam_play.UseVisualStyleBackColor = False
        '
        'c_an_st
        '
        Me.c_an_st.ForeColor = System.Drawing.Color.Black
        Me.c_an_st.Location = New System.Drawing.Point(151, 70)
        Me.c_an_st.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_an_st.Name = "c_an_st"
        Me.c_an_st.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_an_st.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, 0)
        Me.c_an_st.NumValore = 1.0R
        Me.c_an_st.Size = New System.Drawing.Size(40, 20)
        Me.c_an_st.TabIndex = 243
        '
        'c_an_mas_stop
        '
        Me.c_an_mas_stop.Image = CType(resources.GetObject("c_an_mas_stop.Image"), System.Drawing.Image)
        Me.c_an_mas_stop.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_mas_stop.Location = New System.Drawing.Point(100, 47)
        Me.c_an_mas_stop.Name = "c_an_mas_stop"
        Me.c_an_mas_stop.Size = New System.Drawing.Size(25, 25)
        Me.c_an_mas_stop.TabIndex = 242
        Me.c_tip.SetToolTip(Me.c_an_mas_stop, "Stop")
        Me.c_an_mas_stop.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(3, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(125, 13)
        Me.Label22.TabIndex = 241
        Me.Label22.Text = "Avvia animazione risultati"
        '
        'c_an_mas_play
        '
        Me.c_an_mas_play.Image = CType(resources.GetObject("c_an_mas_play.Image"), System.Drawing.Image)
        Me.c_an_mas_play.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_mas_play.Location = New System.Drawing.Point(76, 47)
        Me.c_an_mas_play.Name = "c_an_mas_play"
        Me.c_an_mas_play.Size = New System.Drawing.Size(25, 25)
        Me.c_an_mas_play.TabIndex = 240
        Me.c_tip.SetToolTip(Me.c_an_mas_play, "Riproduce l'animazione della caduta massi")
        Me.c_an_mas_play.UseVisualStyleBackColor = False
        '
        'c_an_calc
        '
        Me.c_an_calc.Image = CType(resources.GetObject("c_an_calc.Image"), System.Drawing.Image)
        Me.c_an_calc.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.c_an_calc.Location = New System.Drawing.Point(76, 3)
        Me.c_an_calc.Name = "c_an_calc"
        Me.c_an_calc.Size = New System.Drawing.Size(25, 25)
        Me.c_an_calc.TabIndex = 238
        Me.c_tip.SetToolTip(Me.c_an_calc, "Avvia l'analisi di caduta massi")
        Me.c_an_calc.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(3, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 239
        Me.Label18.Text = "Avvia analisi"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(135, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 13)
        Me.Label26.TabIndex = 244
        Me.Label26.Text = "(scala tempo)"
        '
        'c_ten1_ana
        '
        Me.c_ten1_ana.Controls.Add(Me.c_pan1_ana)
        Me.c_ten1_ana.Location = New System.Drawing.Point(3, 132)
        Me.c_ten1_ana.Name = "c_ten1_ana"
        Me.c_ten1_ana.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten1_ana.PanAttivaPassoAltezza = True
        Me.c_ten1_ana.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten1_ana.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten1_ana.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten1_ana.PanImmagine = CType(resources.GetObject("c_ten1_ana.PanImmagine"), System.Drawing.Image)
        Me.c_ten1_ana.PanTitolo = "Opzioni generazione valori casuali"
        Me.c_ten1_ana.Size = New System.Drawing.Size(332, 96)
        Me.c_ten1_ana.TabIndex = 3
        '
        'c_pan1_ana
        '
        Me.c_pan1_ana.Controls.Add(Me.c_oc2_cas_sem)
        Me.c_pan1_ana.Controls.Add(Me.c_oc2_cas_fis)
        Me.c_pan1_ana.Controls.Add(Me.c_oc_scartoNul)
        Me.c_pan1_ana.Controls.Add(Me.c_oc_scartoFis)
        Me.c_pan1_ana.Controls.Add(Me.c_oc_scartoAle)
        Me.c_pan1_ana.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan1_ana.Location = New System.Drawing.Point(0, 20)
        Me.c_pan1_ana.Name = "c_pan1_ana"
        Me.c_pan1_ana.Size = New System.Drawing.Size(332, 76)
        Me.c_pan1_ana.TabIndex = 0
        '
        'c_oc2_cas_sem
        '
        Me.c_oc2_cas_sem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_oc2_cas_sem.Location = New System.Drawing.Point(209, 39)
        Me.c_oc2_cas_sem.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.c_oc2_cas_sem.Name = "c_oc2_cas_sem"
        Me.c_oc2_cas_sem.Size = New System.Drawing.Size(109, 20)
        Me.c_oc2_cas_sem.TabIndex = 228
        '
        'c_oc2_cas_fis
        '
        Me.c_oc2_cas_fis.AutoSize = True
        Me.c_oc2_cas_fis.Location = New System.Drawing.Point(209, 16)
        Me.c_oc2_cas_fis.Name = "c_oc2_cas_fis"
        Me.c_oc2_cas_fis.Size = New System.Drawing.Size(77, 17)
        Me.c_oc2_cas_fis.TabIndex = 227
        Me.c_oc2_cas_fis.Text = "Seme fisso"
        Me.c_tip.SetToolTip(Me.c_oc2_cas_fis, "Garantisce l'utilizzo della stessa sequenza sequenza di numeri pseudo-casuali.")
        Me.c_oc2_cas_fis.UseVisualStyleBackColor = True
        '
        'c_oc_scartoNul
        '
        Me.c_oc_scartoNul.AutoSize = True
        Me.c_oc_scartoNul.Checked = True
        Me.c_oc_scartoNul.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_oc_scartoNul.Location = New System.Drawing.Point(11, 5)
        Me.c_oc_scartoNul.Name = "c_oc_scartoNul"
        Me.c_oc_scartoNul.Size = New System.Drawing.Size(68, 18)
        Me.c_oc_scartoNul.TabIndex = 226
        Me.c_oc_scartoNul.TabStop = True
        Me.c_oc_scartoNul.Text = "Nessuno"
        Me.c_tip.SetToolTip(Me.c_oc_scartoNul, "Analisi di tipo deterministico." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Non vengono generati valori " &
        "casuali.")
        Me.c_oc_scartoNul.UseVisualStyleBackColor = True
        '
        'c_oc_scartoFis
        '
        Me.c_oc_scartoFis.AutoSize = True
        Me.c_oc_scartoFis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_oc_scartoFis.Location = New System.Drawing.Point(11, 29)
        Me.c_oc_scartoFis.Name = "c_oc_scartoFis"
        Me.c_oc_scartoFis.Size = New System.Drawing.Size(158, 18)
        Me.c_oc_scartoFis.TabIndex = 224
        Me.c_oc_scartoFis.Text = "Fissi per la vita di un masso"
        Me.c_tip.SetToolTip(Me.c_oc_scartoFis, "La deviazione standard viene stabilita una sola volta per ciascun masso," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ed applica" &
        "ta a tutti i valori che ne influenzano la traiettoria.")
        Me.c_oc_scartoFis.UseVisualStyleBackColor = True
        '
        'c_oc_scartoAle
        '
        Me.c_oc_scartoAle.AutoSize = True
        Me.c_oc_scartoAle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_oc_scartoAle.Location = New System.Drawing.Point(11, 53)
        Me.c_oc_scartoAle.Name = "c_oc_scartoAle"
        Me.c_oc_scartoAle.Size = New System.Drawing.Size(148, 18)
        Me.c_oc_scartoAle.TabIndex = 225
        Me.c_oc_scartoAle.Text = "Generati ad ogni ""evento"""
        Me.c_tip.SetToolTip(Me.c_oc_scartoAle, "Per ciascun evento lungo la traiettoria del masso," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ogni volta che è necessario (valor" &
        "e iniziale, rimbalzo, scivolamento, ecc)," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "viene generato un nuovo valore casuale.")
        Me.c_oc_scartoAle.UseVisualStyleBackColor = True
        '
        'c_ten2_ana
        '
        Me.c_ten2_ana.Controls.Add(Me.c_pan2_ana)
        Me.c_ten2_ana.Location = New System.Drawing.Point(3, 234)
        Me.c_ten2_ana.Name = "c_ten2_ana"
        Me.c_ten2_ana.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten2_ana.PanAttivaPassoAltezza = True
        Me.c_ten2_ana.PanColoreSfondoTitolo0 = System.Drawing.Color.PapayaWhip
        Me.c_ten2_ana.PanColoreSfondoTitolo1 = System.Drawing.Color.White
        Me.c_ten2_ana.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten2_ana.PanImmagine = CType(resources.GetObject("c_ten2_ana.PanImmagine"), System.Drawing.Image)
        Me.c_ten2_ana.PanTitolo = "Opzioni tipo moto"
        Me.c_ten2_ana.Size = New System.Drawing.Size(332, 109)
        Me.c_ten2_ana.TabIndex = 5
        '
        'c_pan2_ana
        '
        Me.c_pan2_ana.Controls.Add(Me.Label6)
        Me.c_pan2_ana.Controls.Add(Me.Label34)
        Me.c_pan2_ana.Controls.Add(Me.Label33)
        Me.c_pan2_ana.Controls.Add(Me.c_oc_scivXvel)
        Me.c_pan2_ana.Controls.Add(Me.c_oc_scivXdis)
        Me.c_pan2_ana.Controls.Add(Me.Label32)
        Me.c_pan2_ana.Controls.Add(Me.c_oc_scivXtem)
        Me.c_pan2_ana.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan2_ana.Location = New System.Drawing.Point(0, 20)
        Me.c_pan2_ana.Name = "c_pan2_ana"
        Me.c_pan2_ana.Size = New System.Drawing.Size(332, 89)
        Me.c_pan2_ana.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 13)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "Passa da volo ad attrito se:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(18, 65)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(172, 13)
        Me.Label34.TabIndex = 114
        Me.Label34.Text = "Velocità normale al profilo minore di"
        Me.c_tip.SetToolTip(Me.Label34, "Se la componente della velocità perpendicolare al profilo è minore di questo vale" &
        "re" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "il tipo di moto passa da ""volo"" ad ""attrito""")
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(18, 45)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(215, 13)
        Me.Label33.TabIndex = 113
        Me.Label33.Text = "Rimbalzo con (distanza / diametro) minore di"
        Me.c_tip.SetToolTip(Me.Label33, "Se la distanza tra un rimbalzo e l'altro è minore di questo valore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "moltiplica" &
        "to per il diametro del masso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "il tipo di moto passa da ""volo"" a" &
        "d ""attrito""")
        '
        'c_oc_scivXvel
        '
        Me.c_oc_scivXvel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_oc_scivXvel.ForeColor = System.Drawing.Color.Black
        Me.c_oc_scivXvel.Location = New System.Drawing.Point(258, 62)
        Me.c_oc_scivXvel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_oc_scivXvel.Name = "c_oc_scivXvel"
        Me.c_oc_scivXvel.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_oc_scivXvel.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ImpostatoDaUtente
        Me.c_oc_scivXvel.NumValore = 10.0R
        Me.c_oc_scivXvel.Size = New System.Drawing.Size(60, 20)
        Me.c_oc_scivXvel.TabIndex = 112
        '
        'c_oc_scivXdis
        '
        Me.c_oc_scivXdis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_oc_scivXdis.ForeColor = System.Drawing.Color.Black
        Me.c_oc_scivXdis.Location = New System.Drawing.Point(258, 41)
        Me.c_oc_scivXdis.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_oc_scivXdis.Name = "c_oc_scivXdis"
        Me.c_oc_scivXdis.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_oc_scivXdis.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ImpostatoDaUtente
        Me.c_oc_scivXdis.NumValore = 10.0R
        Me.c_oc_scivXdis.Size = New System.Drawing.Size(60, 20)
        Me.c_oc_scivXdis.TabIndex = 111
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(18, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(137, 13)
        Me.Label32.TabIndex = 110
        Me.Label32.Text = "Tempo tra rimbalzi minore di"
        Me.c_tip.SetToolTip(Me.Label32, "Se il tempo tra un rimbalzo e l'altro è minore di questo valore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "il tipo di moto" &
        " passa da ""volo"" ad ""attrito""")
        '
        'c_oc_scivXtem
        '
        Me.c_oc_scivXtem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_oc_scivXtem.ForeColor = System.Drawing.Color.Black
        Me.c_oc_scivXtem.Location = New System.Drawing.Point(258, 20)
        Me.c_oc_scivXtem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_oc_scivXtem.Name = "c_oc_scivXtem"
        Me.c_oc_scivXtem.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_oc_scivXtem.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ImpostatoDaUtente
        Me.c_oc_scivXtem.NumValore = 10.0R
        Me.c_oc_scivXtem.Size = New System.Drawing.Size(60, 20)
        Me.c_oc_scivXtem.TabIndex = 109
        '
        'c_ten5_par
        '
        Me.c_ten5_par.Controls.Add(Me.c_pan5_par)
        Me.c_ten5_par.Location = New System.Drawing.Point(3, 349)
        Me.c_ten5_par.Name = "c_ten5_par"
        Me.c_ten5_par.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten5_par.PanAttivaPassoAltezza = True
        Me.c_ten5_par.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten5_par.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten5_par.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten5_par.PanImmagine = CType(resources.GetObject("c_ten5_par.PanImmagine"), System.Drawing.Image)
        Me.c_ten5_par.PanTitolo = "Opzioni parametri moto"
        Me.c_ten5_par.Size = New System.Drawing.Size(332, 70)
        Me.c_ten5_par.TabIndex = 8
        '
        'c_pan5_par
        '
        Me.c_pan5_par.Controls.Add(Me.c_oc_rnm)
        Me.c_pan5_par.Controls.Add(Me.c_oc_rnv)
        Me.c_pan5_par.Controls.Add(Me.c_oc_rnm_k)
        Me.c_pan5_par.Controls.Add(Me.c_oc_rnv_k)
        Me.c_pan5_par.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan5_par.Location = New System.Drawing.Point(0, 20)
        Me.c_pan5_par.Name = "c_pan5_par"
        Me.c_pan5_par.Size = New System.Drawing.Size(332, 50)
        Me.c_pan5_par.TabIndex = 0
        '
        'c_oc_rnm
        '
        Me.c_oc_rnm.AutoSize = True
        Me.c_oc_rnm.Location = New System.Drawing.Point(11, 26)
        Me.c_oc_rnm.Name = "c_oc_rnm"
        Me.c_oc_rnm.Size = New System.Drawing.Size(169, 17)
        Me.c_oc_rnm.TabIndex = 115
        Me.c_oc_rnm.Text = "Applica correzione a Rn per M"
        Me.c_tip.SetToolTip(Me.c_oc_rnm, "Stabilisce se applicare un fattore di scala al" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "coefficiente di restituzione" &
        " normale in funzione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della massa di un masso")
        Me.c_oc_rnm.UseVisualStyleBackColor = True
        '
        'c_oc_rnv
        '
        Me.c_oc_rnv.AutoSize = True
        Me.c_oc_rnv.Location = New System.Drawing.Point(11, 5)
        Me.c_oc_rnv.Name = "c_oc_rnv"
        Me.c_oc_rnv.Size = New System.Drawing.Size(167, 17)
        Me.c_oc_rnv.TabIndex = 114
        Me.c_oc_rnv.Text = "Applica correzione a Rn per V"
        Me.c_tip.SetToolTip(Me.c_oc_rnv, "Stabilisce se applicare un fattore di scala al" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "coefficiente di restituzione" &
        " normale in funzione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della velocità perpendicolare al profilo" &
        " di un masso")
        Me.c_oc_rnv.UseVisualStyleBackColor = True
        '
        'c_oc_rnm_k
        '
        Me.c_oc_rnm_k.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_oc_rnm_k.ForeColor = System.Drawing.Color.Black
        Me.c_oc_rnm_k.Location = New System.Drawing.Point(258, 25)
        Me.c_oc_rnm_k.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_oc_rnm_k.Name = "c_oc_rnm_k"
        Me.c_oc_rnm_k.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_oc_rnm_k.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ImpostatoDaUtente
        Me.c_oc_rnm_k.Size = New System.Drawing.Size(60, 20)
        Me.c_oc_rnm_k.TabIndex = 111
        '
        'c_oc_rnv_k
        '
        Me.c_oc_rnv_k.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_oc_rnv_k.ForeColor = System.Drawing.Color.Black
        Me.c_oc_rnv_k.Location = New System.Drawing.Point(258, 4)
        Me.c_oc_rnv_k.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_oc_rnv_k.Name = "c_oc_rnv_k"
        Me.c_oc_rnv_k.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_oc_rnv_k.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ImpostatoDaUtente
        Me.c_oc_rnv_k.Size = New System.Drawing.Size(60, 20)
        Me.c_oc_rnv_k.TabIndex = 109
        Me.c_tip.SetToolTip(Me.c_oc_rnv_k, "Parametro di ancoraggio della scala")
        '
        'c_ten3_ana
        '
        Me.c_ten3_ana.Controls.Add(Me.c_pan3_ana)
        Me.c_ten3_ana.Location = New System.Drawing.Point(3, 425)
        Me.c_ten3_ana.Name = "c_ten3_ana"
        Me.c_ten3_ana.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten3_ana.PanAttivaPassoAltezza = True
        Me.c_ten3_ana.PanColoreSfondoTitolo0 = System.Drawing.Color.PapayaWhip
        Me.c_ten3_ana.PanColoreSfondoTitolo1 = System.Drawing.Color.White
        Me.c_ten3_ana.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten3_ana.PanImmagine = CType(resources.GetObject("c_ten3_ana.PanImmagine"), System.Drawing.Image)
        Me.c_ten3_ana.PanTitolo = "Opzioni arresto massi"
        Me.c_ten3_ana.Size = New System.Drawing.Size(332, 89)
        Me.c_ten3_ana.TabIndex = 6
        '
        'c_pan3_ana
        '
        Me.c_pan3_ana.Controls.Add(Me.c_oc_stopXentrambi)
        Me.c_pan3_ana.Controls.Add(Me.c_oc_stopXvel)
        Me.c_pan3_ana.Controls.Add(Me.c_oc_stopXvel_val)
        Me.c_pan3_ana.Controls.Add(Me.c_oc_stopXen_val)
        Me.c_pan3_ana.Controls.Add(Me.Label25)
        Me.c_pan3_ana.Controls.Add(Me.c_oc_stopXen)
        Me.c_pan3_ana.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan3_ana.Location = New System.Drawing.Point(0, 20)
        Me.c_pan3_ana.Name = "c_pan3_ana"
        Me.c_pan3_ana.Size = New System.Drawing.Size(332, 69)
        Me.c_pan3_ana.TabIndex = 0
        '
        'c_oc_stopXentrambi
        '
        Me.c_oc_stopXentrambi.AutoSize = True
        Me.c_oc_stopXentrambi.Location = New System.Drawing.Point(187, 25)
        Me.c_oc_stopXentrambi.Name = "c_oc_stopXentrambi"
        Me.c_oc_stopXentrambi.Size = New System.Drawing.Size(104, 17)
        Me.c_oc_stopXentrambi.TabIndex = 116
        Me.c_oc_stopXentrambi.Text = "In entrambi i casi"
        Me.c_oc_stopXentrambi.UseVisualStyleBackColor = True
        '
        'c_oc_stopXvel
        '
        Me.c_oc_stopXvel.AutoSize = True
        Me.c_oc_stopXvel.Checked = True
        Me.c_oc_stopXvel.Location = New System.Drawing.Point(11, 9)
        Me.c_oc_stopXvel.Name = "c_oc_stopXvel"
        Me.c_oc_stopXvel.Size = New System.Drawing.Size(72, 17)
        Me.c_oc_stopXvel.TabIndex = 114
        Me.c_oc_stopXvel.TabStop = True
        Me.c_oc_stopXvel.Text = "Velocità <"
        Me.c_oc_stopXvel.UseVisualStyleBackColor = True
        '
        'c_oc_stopXvel_val
        '
        Me.c_oc_stopXvel_val.ForeColor = System.Drawing.Color.Black
        Me.c_oc_stopXvel_val.Location = New System.Drawing.Point(86, 8)
        Me.c_oc_stopXvel_val.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_oc_stopXvel_val.Name = "c_oc_stopXvel_val"
        Me.c_oc_stopXvel_val.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_oc_stopXvel_val.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ImpostatoDaUtente
        Me.c_oc_stopXvel_val.NumValore = 10.0R
        Me.c_oc_stopXvel_val.Size = New System.Drawing.Size(63, 20)
        Me.c_oc_stopXvel_val.TabIndex = 111
        '
        'c_oc_stopXen_val
        '
        Me.c_oc_stopXen_val.ForeColor = System.Drawing.Color.Black
    End Sub

#End Region


End Class
