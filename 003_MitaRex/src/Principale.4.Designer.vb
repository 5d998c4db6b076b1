Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        Me.c_odis_traiett.UseVisualStyleBackColor = True
        '
        'c_odis_vertipo
        '
        Me.c_odis_vertipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_odis_vertipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_odis_vertipo.FormattingEnabled = True
        Me.c_odis_vertipo.Location = New System.Drawing.Point(3, 192)
        Me.c_odis_vertipo.Name = "c_odis_vertipo"
        Me.c_odis_vertipo.Size = New System.Drawing.Size(326, 21)
        Me.c_odis_vertipo.TabIndex = 148
        '
        'c_odis_quoFron
        '
        Me.c_odis_quoFron.AutoSize = True
        Me.c_odis_quoFron.Location = New System.Drawing.Point(89, 9)
        Me.c_odis_quoFron.Name = "c_odis_quoFron"
        Me.c_odis_quoFron.Size = New System.Drawing.Size(87, 17)
        Me.c_odis_quoFron.TabIndex = 147
        Me.c_odis_quoFron.Text = "Quote Profilo"
        Me.c_odis_quoFron.UseVisualStyleBackColor = True
        '
        'c_ten2_dis
        '
        Me.c_ten2_dis.Controls.Add(Me.c_pan2_dis)
        Me.c_ten2_dis.Location = New System.Drawing.Point(3, 577)
        Me.c_ten2_dis.Name = "c_ten2_dis"
        Me.c_ten2_dis.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten2_dis.PanAttivaPassoAltezza = True
        Me.c_ten2_dis.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten2_dis.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten2_dis.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten2_dis.PanImmagine = CType(resources.GetObject("c_ten2_dis.PanImmagine"), System.Drawing.Image)
        Me.c_ten2_dis.PanTitolo = "Disegno risultati - Traiettorie"
        Me.c_ten2_dis.Size = New System.Drawing.Size(332, 100)
        Me.c_ten2_dis.TabIndex = 4
        '
        'c_pan2_dis
        '
        Me.c_pan2_dis.Controls.Add(Me.c_od_dtra_tmot)
        Me.c_pan2_dis.Controls.Add(Me.c_od_dtra_maxtot)
        Me.c_pan2_dis.Controls.Add(Me.c_od_dtra_dori)
        Me.c_pan2_dis.Controls.Add(Me.c_od_dtra_vel)
        Me.c_pan2_dis.Controls.Add(Me.c_od_dtra_ene)
        Me.c_pan2_dis.Controls.Add(Me.c_od_dtra_null)
        Me.c_pan2_dis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan2_dis.Location = New System.Drawing.Point(0, 20)
        Me.c_pan2_dis.Name = "c_pan2_dis"
        Me.c_pan2_dis.Size = New System.Drawing.Size(332, 80)
        Me.c_pan2_dis.TabIndex = 0
        '
        'c_od_dtra_tmot
        '
        Me.c_od_dtra_tmot.AutoSize = True
        Me.c_od_dtra_tmot.Location = New System.Drawing.Point(6, 32)
        Me.c_od_dtra_tmot.Name = "c_od_dtra_tmot"
        Me.c_od_dtra_tmot.Size = New System.Drawing.Size(83, 17)
        Me.c_od_dtra_tmot.TabIndex = 162
        Me.c_od_dtra_tmot.Text = "Tipo di moto"
        Me.c_od_dtra_tmot.UseVisualStyleBackColor = True
        '
        'c_od_dtra_maxtot
        '
        Me.c_od_dtra_maxtot.AutoSize = True
        Me.c_od_dtra_maxtot.Checked = True
        Me.c_od_dtra_maxtot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_od_dtra_maxtot.Location = New System.Drawing.Point(6, 56)
        Me.c_od_dtra_maxtot.Name = "c_od_dtra_maxtot"
        Me.c_od_dtra_maxtot.Size = New System.Drawing.Size(241, 17)
        Me.c_od_dtra_maxtot.TabIndex = 161
        Me.c_od_dtra_maxtot.Text = "Scala dei massimi tra tutte le traiettorie trattate"
        Me.c_tip.SetToolTip(Me.c_od_dtra_maxtot, resources.GetString("c_od_dtra_maxtot.ToolTip"))
        Me.c_od_dtra_maxtot.UseVisualStyleBackColor = True
        '
        'c_od_dtra_dori
        '
        Me.c_od_dtra_dori.AutoSize = True
        Me.c_od_dtra_dori.Location = New System.Drawing.Point(125, 32)
        Me.c_od_dtra_dori.Name = "c_od_dtra_dori"
        Me.c_od_dtra_dori.Size = New System.Drawing.Size(115, 17)
        Me.c_od_dtra_dori.TabIndex = 7
        Me.c_od_dtra_dori.Text = "Distanza da origine"
        Me.c_od_dtra_dori.UseVisualStyleBackColor = True
        '
        'c_od_dtra_vel
        '
        Me.c_od_dtra_vel.AutoSize = True
        Me.c_od_dtra_vel.Location = New System.Drawing.Point(125, 9)
        Me.c_od_dtra_vel.Name = "c_od_dtra_vel"
        Me.c_od_dtra_vel.Size = New System.Drawing.Size(63, 17)
        Me.c_od_dtra_vel.TabIndex = 6
        Me.c_od_dtra_vel.Text = "Velocità"
        Me.c_od_dtra_vel.UseVisualStyleBackColor = True
        '
        'c_od_dtra_ene
        '
        Me.c_od_dtra_ene.AutoSize = True
        Me.c_od_dtra_ene.Location = New System.Drawing.Point(214, 9)
        Me.c_od_dtra_ene.Name = "c_od_dtra_ene"
        Me.c_od_dtra_ene.Size = New System.Drawing.Size(61, 17)
        Me.c_od_dtra_ene.TabIndex = 5
        Me.c_od_dtra_ene.Text = "Energia"
        Me.c_od_dtra_ene.UseVisualStyleBackColor = True
        '
        'c_od_dtra_null
        '
        Me.c_od_dtra_null.AutoSize = True
        Me.c_od_dtra_null.Checked = True
        Me.c_od_dtra_null.Location = New System.Drawing.Point(6, 9)
        Me.c_od_dtra_null.Name = "c_od_dtra_null"
        Me.c_od_dtra_null.Size = New System.Drawing.Size(93, 17)
        Me.c_od_dtra_null.TabIndex = 4
        Me.c_od_dtra_null.TabStop = True
        Me.c_od_dtra_null.Text = "Nessun valore"
        Me.c_od_dtra_null.UseVisualStyleBackColor = True
        '
        'c_ten3_dis
        '
        Me.c_ten3_dis.Controls.Add(Me.c_pan3_dis)
        Me.c_ten3_dis.Location = New System.Drawing.Point(3, 683)
        Me.c_ten3_dis.Name = "c_ten3_dis"
        Me.c_ten3_dis.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten3_dis.PanAttivaPassoAltezza = True
        Me.c_ten3_dis.PanColoreSfondoTitolo0 = System.Drawing.Color.PapayaWhip
        Me.c_ten3_dis.PanColoreSfondoTitolo1 = System.Drawing.Color.White
        Me.c_ten3_dis.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten3_dis.PanImmagine = CType(resources.GetObject("c_ten3_dis.PanImmagine"), System.Drawing.Image)
        Me.c_ten3_dis.PanTitolo = "Disegno risultati - Versante"
        Me.c_ten3_dis.Size = New System.Drawing.Size(332, 122)
        Me.c_ten3_dis.TabIndex = 3
        '
        'c_pan3_dis
        '
        Me.c_pan3_dis.Controls.Add(Me.c_od_dpro)
        Me.c_pan3_dis.Controls.Add(Me.c_od_dpro_hpr)
        Me.c_pan3_dis.Controls.Add(Me.c_od_dpro_conele)
        Me.c_pan3_dis.Controls.Add(Me.c_od_dpro_nfer)
        Me.c_pan3_dis.Controls.Add(Me.c_od_dpro_nimp)
        Me.c_pan3_dis.Controls.Add(Me.c_od_dpro_vel)
        Me.c_pan3_dis.Controls.Add(Me.c_od_dpro_ene)
        Me.c_pan3_dis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan3_dis.Location = New System.Drawing.Point(0, 20)
        Me.c_pan3_dis.Name = "c_pan3_dis"
        Me.c_pan3_dis.Size = New System.Drawing.Size(332, 102)
        Me.c_pan3_dis.TabIndex = 1
        '
        'c_od_dpro
        '
        Me.c_od_dpro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_od_dpro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_od_dpro.FormattingEnabled = True
        Me.c_od_dpro.Location = New System.Drawing.Point(6, 6)
        Me.c_od_dpro.Name = "c_od_dpro"
        Me.c_od_dpro.Size = New System.Drawing.Size(210, 21)
        Me.c_od_dpro.TabIndex = 162
        '
        'c_od_dpro_hpr
        '
        Me.c_od_dpro_hpr.AutoSize = True
        Me.c_od_dpro_hpr.Location = New System.Drawing.Point(168, 57)
        Me.c_od_dpro_hpr.Name = "c_od_dpro_hpr"
        Me.c_od_dpro_hpr.Size = New System.Drawing.Size(106, 17)
        Me.c_od_dpro_hpr.TabIndex = 161
        Me.c_od_dpro_hpr.Text = "Altezza sul profilo"
        Me.c_tip.SetToolTip(Me.c_od_dpro_hpr, "Altezza delle traiettorie che transitano sul profilo.")
        Me.c_od_dpro_hpr.UseVisualStyleBackColor = True
        '
        'c_od_dpro_conele
        '
        Me.c_od_dpro_conele.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_od_dpro_conele.AutoSize = True
        Me.c_od_dpro_conele.Checked = True
        Me.c_od_dpro_conele.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_od_dpro_conele.Location = New System.Drawing.Point(230, 10)
        Me.c_od_dpro_conele.Name = "c_od_dpro_conele"
        Me.c_od_dpro_conele.Size = New System.Drawing.Size(99, 17)
        Me.c_od_dpro_conele.TabIndex = 160
        Me.c_od_dpro_conele.Text = "Con elevazione"
        Me.c_od_dpro_conele.UseVisualStyleBackColor = True
        '
        'c_od_dpro_nfer
        '
        Me.c_od_dpro_nfer.AutoSize = True
        Me.c_od_dpro_nfer.Location = New System.Drawing.Point(6, 80)
        Me.c_od_dpro_nfer.Name = "c_od_dpro_nfer"
        Me.c_od_dpro_nfer.Size = New System.Drawing.Size(116, 17)
        Me.c_od_dpro_nfer.TabIndex = 9
        Me.c_od_dpro_nfer.Text = "Numero massi fermi"
        Me.c_tip.SetToolTip(Me.c_od_dpro_nfer, "Numero di traiettorie che si arrestano in un punto.")
        Me.c_od_dpro_nfer.UseVisualStyleBackColor = True
        '
        'c_od_dpro_nimp
        '
        Me.c_od_dpro_nimp.AutoSize = True
        Me.c_od_dpro_nimp.Location = New System.Drawing.Point(6, 57)
        Me.c_od_dpro_nimp.Name = "c_od_dpro_nimp"
        Me.c_od_dpro_nimp.Size = New System.Drawing.Size(133, 17)
        Me.c_od_dpro_nimp.TabIndex = 8
        Me.c_od_dpro_nimp.Text = "Numero massi transitati"
        Me.c_tip.SetToolTip(Me.c_od_dpro_nimp, "Numero di traiettorie che colpiscono la zona o che transitano al di sopra di essa." & _
                "")
        Me.c_od_dpro_nimp.UseVisualStyleBackColor = True
        '
        'c_od_dpro_vel
        '
        Me.c_od_dpro_vel.AutoSize = True
        Me.c_od_dpro_vel.Location = New System.Drawing.Point(168, 33)
        Me.c_od_dpro_vel.Name = "c_od_dpro_vel"
        Me.c_od_dpro_vel.Size = New System.Drawing.Size(63, 17)
        Me.c_od_dpro_vel.TabIndex = 7
        Me.c_od_dpro_vel.Text = "Velocità"
        Me.c_tip.SetToolTip(Me.c_od_dpro_vel, "Velocità massima tra le traiettorie intersecate.")
        Me.c_od_dpro_vel.UseVisualStyleBackColor = True
        '
        'c_od_dpro_ene
        '
        Me.c_od_dpro_ene.AutoSize = True
        Me.c_od_dpro_ene.Checked = True
        Me.c_od_dpro_ene.Location = New System.Drawing.Point(6, 33)
        Me.c_od_dpro_ene.Name = "c_od_dpro_ene"
        Me.c_od_dpro_ene.Size = New System.Drawing.Size(61, 17)
        Me.c_od_dpro_ene.TabIndex = 6
        Me.c_od_dpro_ene.TabStop = True
        Me.c_od_dpro_ene.Text = "Energia"
        Me.c_tip.SetToolTip(Me.c_od_dpro_ene, "Energia massima tra le traiettorie intersecate.")
        Me.c_od_dpro_ene.UseVisualStyleBackColor = True
        '
        'c_ten4_dis
        '
        Me.c_ten4_dis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ten4_dis.Controls.Add(Me.c_pan4_dis)
        Me.c_ten4_dis.Location = New System.Drawing.Point(3, 811)
        Me.c_ten4_dis.Name = "c_ten4_dis"
        Me.c_ten4_dis.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten4_dis.PanAttivaPassoAltezza = True
        Me.c_ten4_dis.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten4_dis.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten4_dis.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten4_dis.PanImmagine = CType(resources.GetObject("c_ten4_dis.PanImmagine"), System.Drawing.Image)
        Me.c_ten4_dis.PanTitolo = "Ometti"
        Me.c_ten4_dis.Size = New System.Drawing.Size(332, 200)
        Me.c_ten4_dis.TabIndex = 7
        '
        'c_pan4_dis
        '
        Me.c_pan4_dis.Controls.Add(Me.c_boe_pti)
        Me.c_pan4_dis.Controls.Add(Me.c_boe_svu)
        Me.c_pan4_dis.Controls.Add(Me.c_boe_agg)
        Me.c_pan4_dis.Controls.Add(Me.c_boe_eli)
        Me.c_pan4_dis.Controls.Add(Me.c_boe)
        Me.c_pan4_dis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan4_dis.Location = New System.Drawing.Point(0, 20)
        Me.c_pan4_dis.Name = "c_pan4_dis"
        Me.c_pan4_dis.Size = New System.Drawing.Size(332, 180)
        Me.c_pan4_dis.TabIndex = 0
        '
        'c_boe_pti
        '
        Me.c_boe_pti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_boe_pti.Image = CType(resources.GetObject("c_boe_pti.Image"), System.Drawing.Image)
        Me.c_boe_pti.Location = New System.Drawing.Point(304, 152)
        Me.c_boe_pti.Name = "c_boe_pti"
        Me.c_boe_pti.Size = New System.Drawing.Size(25, 25)
        Me.c_boe_pti.TabIndex = 163
        Me.c_tip.SetToolTip(Me.c_boe_pti, "Definisci le coordinate dell'ometto attualmente selezionato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul ver" & _
                "sante")
        Me.c_boe_pti.UseVisualStyleBackColor = True
        '
        'c_boe_svu
        '
        Me.c_boe_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_boe_svu.Image = CType(resources.GetObject("c_boe_svu.Image"), System.Drawing.Image)
        Me.c_boe_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_boe_svu.Location = New System.Drawing.Point(165, 154)
        Me.c_boe_svu.Name = "c_boe_svu"
        Me.c_boe_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_boe_svu.TabIndex = 94
        Me.c_boe_svu.Text = "    Svuota"
        Me.c_boe_svu.UseVisualStyleBackColor = True
        '
        'c_boe_agg
        '
        Me.c_boe_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_boe_agg.Image = CType(resources.GetObject("c_boe_agg.Image"), System.Drawing.Image)
        Me.c_boe_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_boe_agg.Location = New System.Drawing.Point(3, 154)
        Me.c_boe_agg.Name = "c_boe_agg"
        Me.c_boe_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_boe_agg.TabIndex = 92
        Me.c_boe_agg.Text = "    Aggiungi"
        Me.c_boe_agg.UseVisualStyleBackColor = True
        '
        'c_boe_eli
        '
        Me.c_boe_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_boe_eli.Image = CType(resources.GetObject("c_boe_eli.Image"), System.Drawing.Image)
        Me.c_boe_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_boe_eli.Location = New System.Drawing.Point(84, 154)
        Me.c_boe_eli.Name = "c_boe_eli"
        Me.c_boe_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_boe_eli.TabIndex = 93
        Me.c_boe_eli.Text = "    Elimina"
        Me.c_boe_eli.UseVisualStyleBackColor = True
        '
        'c_boe
        '
        Me.c_boe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_boe.AutoScroll = True
        Me.c_boe.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_boe.BackColor = System.Drawing.SystemColors.Window
        Me.c_boe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_boe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_boe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_boe.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Errore
        Me.c_boe.GriTitoloColLar = 20
        Me.c_boe.Location = New System.Drawing.Point(3, 3)
        Me.c_boe.Name = "c_boe"
        Me.c_boe.Size = New System.Drawing.Size(326, 145)
        Me.c_boe.TabIndex = 91
        '
        'c_tablat_sel
        '
        Me.c_tablat_sel.AutoScroll = True
        Me.c_tablat_sel.Controls.Add(Me.c_pancol_sel)
        Me.c_tablat_sel.ImageIndex = 3
        Me.c_tablat_sel.Location = New System.Drawing.Point(4, 42)
        Me.c_tablat_sel.Name = "c_tablat_sel"
        Me.c_tablat_sel.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tablat_sel.Size = New System.Drawing.Size(344, 1044)
        Me.c_tablat_sel.TabIndex = 3
        Me.c_tablat_sel.Text = "Selezioni"
        Me.c_tablat_sel.UseVisualStyleBackColor = True
        '
        'c_pancol_sel
        '
        Me.c_pancol_sel.AutoSize = True
        Me.c_pancol_sel.Controls.Add(Me.c_ten0_sel)
        Me.c_pancol_sel.Controls.Add(Me.c_ten1_sel)
        Me.c_pancol_sel.Controls.Add(Me.c_ten2_sel)
        Me.c_pancol_sel.Location = New System.Drawing.Point(6, 6)
        Me.c_pancol_sel.Name = "c_pancol_sel"
        Me.c_pancol_sel.Size = New System.Drawing.Size(338, 0)
        Me.c_pancol_sel.TabIndex = 3
        '
        'c_ten0_sel
        '
        Me.c_ten0_sel.Controls.Add(Me.c_pan0_sel)
        Me.c_ten0_sel.Location = New System.Drawing.Point(3, 3)
        Me.c_ten0_sel.Name = "c_ten0_sel"
        Me.c_ten0_sel.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten0_sel.PanAttivaPassoAltezza = True
        Me.c_ten0_sel.PanColoreSfondoTitolo0 = System.Drawing.Color.PapayaWhip
        Me.c_ten0_sel.PanColoreSfondoTitolo1 = System.Drawing.Color.White
        Me.c_ten0_sel.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten0_sel.PanImmagine = CType(resources.GetObject("c_ten0_sel.PanImmagine"), System.Drawing.Image)
        Me.c_ten0_sel.PanTitolo = "Piano verticale"
        Me.c_ten0_sel.Size = New System.Drawing.Size(332, 159)
        Me.c_ten0_sel.TabIndex = 5
        '
        'c_pan0_sel
        '
        Me.c_pan0_sel.Controls.Add(Me.GroupBox2)
        Me.c_pan0_sel.Controls.Add(Me.c_p2d_dis)
        Me.c_pan0_sel.Controls.Add(Me.c_p2d_p1)
        Me.c_pan0_sel.Controls.Add(Me.c_p2d_p0)
        Me.c_pan0_sel.Controls.Add(Me.Label41)
        Me.c_pan0_sel.Controls.Add(Me.c_p2d_x1)
        Me.c_pan0_sel.Controls.Add(Me.Label42)
        Me.c_pan0_sel.Controls.Add(Me.c_p2d_y1)
        Me.c_pan0_sel.Controls.Add(Me.Label43)
        Me.c_pan0_sel.Controls.Add(Me.c_p2d_x0)
        Me.c_pan0_sel.Controls.Add(Me.Label45)
        Me.c_pan0_sel.Controls.Add(Me.c_p2d_y0)
        Me.c_pan0_sel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan0_sel.Location = New System.Drawing.Point(0, 20)
        Me.c_pan0_sel.Name = "c_pan0_sel"
        Me.c_pan0_sel.Size = New System.Drawing.Size(332, 139)
        Me.c_pan0_sel.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.c_p2d_esp_dxf)
        Me.GroupBox2.Controls.Add(Me.c_p2d_esp_georocce)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 85)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(332, 49)
        Me.GroupBox2.TabIndex = 163
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Operazioni"
        '
        'c_p2d_esp_dxf
        '
        Me.c_p2d_esp_dxf.Image = CType(resources.GetObject("c_p2d_esp_dxf.Image"), System.Drawing.Image)
        Me.c_p2d_esp_dxf.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_p2d_esp_dxf.Location = New System.Drawing.Point(84, 19)
        Me.c_p2d_esp_dxf.Name = "c_p2d_esp_dxf"
        Me.c_p2d_esp_dxf.Size = New System.Drawing.Size(75, 23)
        Me.c_p2d_esp_dxf.TabIndex = 159
        Me.c_p2d_esp_dxf.Text = "    Esporta"
        Me.c_tip.SetToolTip(Me.c_p2d_esp_dxf, "Seziona il versante con in piano verticale definito ed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "esporta il profilo ottenuto in" & _
                " un file .dxf")
        Me.c_p2d_esp_dxf.UseVisualStyleBackColor = True
        '
        'c_p2d_esp_georocce
        '
        Me.c_p2d_esp_georocce.Image = CType(resources.GetObject("c_p2d_esp_georocce.Image"), System.Drawing.Image)
        Me.c_p2d_esp_georocce.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_p2d_esp_georocce.Location = New System.Drawing.Point(3, 19)
        Me.c_p2d_esp_georocce.Name = "c_p2d_esp_georocce"
        Me.c_p2d_esp_georocce.Size = New System.Drawing.Size(75, 23)
        Me.c_p2d_esp_georocce.TabIndex = 158
        Me.c_p2d_esp_georocce.Text = "    Esporta"
        Me.c_tip.SetToolTip(Me.c_p2d_esp_georocce, "Seziona il versante con in piano verticale definito ed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "esporta i tipi di terreno, " & _
                "la posizione di distacco," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "le barriere ed il profilo generato in IS " & _
                "GeoRocce")
        Me.c_p2d_esp_georocce.UseVisualStyleBackColor = True
        '
        'c_p2d_dis
        '
        Me.c_p2d_dis.AutoSize = True
        Me.c_p2d_dis.Location = New System.Drawing.Point(5, 6)
        Me.c_p2d_dis.Name = "c_p2d_dis"
        Me.c_p2d_dis.Size = New System.Drawing.Size(144, 17)
        Me.c_p2d_dis.TabIndex = 154
        Me.c_p2d_dis.Text = "Rappresenta nel disegno"
        Me.c_p2d_dis.UseVisualStyleBackColor = True
        '
        'c_p2d_p1
        '
        Me.c_p2d_p1.Image = CType(resources.GetObject("c_p2d_p1.Image"), System.Drawing.Image)
        Me.c_p2d_p1.Location = New System.Drawing.Point(246, 32)
        Me.c_p2d_p1.Name = "c_p2d_p1"
        Me.c_p2d_p1.Size = New System.Drawing.Size(25, 25)
        Me.c_p2d_p1.TabIndex = 127
        Me.c_tip.SetToolTip(Me.c_p2d_p1, "Scegli il secondo punto di passaggio del piano verticale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_p2d_p1.UseVisualStyleBackColor = True
        '
        'c_p2d_p0
        '
        Me.c_p2d_p0.Image = CType(resources.GetObject("c_p2d_p0.Image"), System.Drawing.Image)
        Me.c_p2d_p0.Location = New System.Drawing.Point(102, 32)
        Me.c_p2d_p0.Name = "c_p2d_p0"
        Me.c_p2d_p0.Size = New System.Drawing.Size(25, 25)
        Me.c_p2d_p0.TabIndex = 126
        Me.c_tip.SetToolTip(Me.c_p2d_p0, "Scegli il primo punto di passaggio del piano verticale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_p2d_p0.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(147, 36)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(23, 13)
        Me.Label41.TabIndex = 123
        Me.Label41.Text = "X ="
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_p2d_x1
        '
        Me.c_p2d_x1.ForeColor = System.Drawing.Color.Black
        Me.c_p2d_x1.Location = New System.Drawing.Point(180, 32)
        Me.c_p2d_x1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_p2d_x1.Name = "c_p2d_x1"
        Me.c_p2d_x1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Standard, 1.0R)
        Me.c_p2d_x1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ConCifreDecimali, 2, 6, -1, MideVan.UMis.OpzTestoNumero.TipoNotazione.Standard)
        Me.c_p2d_x1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_p2d_x1.Size = New System.Drawing.Size(60, 20)
        Me.c_p2d_x1.TabIndex = 122
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(147, 64)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(23, 13)
        Me.Label42.TabIndex = 125
        Me.Label42.Text = "Y ="
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_p2d_y1
        '
        Me.c_p2d_y1.ForeColor = System.Drawing.Color.Black
        Me.c_p2d_y1.Location = New System.Drawing.Point(180, 60)
        Me.c_p2d_y1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_p2d_y1.Name = "c_p2d_y1"
        Me.c_p2d_y1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Standard, 1.0R)
        Me.c_p2d_y1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ConCifreDecimali, 2, 6, -1, MideVan.UMis.OpzTestoNumero.TipoNotazione.Standard)
        Me.c_p2d_y1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_p2d_y1.Size = New System.Drawing.Size(60, 20)
        Me.c_p2d_y1.TabIndex = 124
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 36)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(23, 13)
        Me.Label43.TabIndex = 119
        Me.Label43.Text = "X ="
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_p2d_x0
        '
        Me.c_p2d_x0.ForeColor = System.Drawing.Color.Black
        Me.c_p2d_x0.Location = New System.Drawing.Point(36, 32)
        Me.c_p2d_x0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_p2d_x0.Name = "c_p2d_x0"
        Me.c_p2d_x0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Standard, 1.0R)
        Me.c_p2d_x0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ConCifreDecimali, 2, 6, -1, MideVan.UMis.OpzTestoNumero.TipoNotazione.Standard)
        Me.c_p2d_x0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_p2d_x0.Size = New System.Drawing.Size(60, 20)
        Me.c_p2d_x0.TabIndex = 118
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 64)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(23, 13)
        Me.Label45.TabIndex = 121
        Me.Label45.Text = "Y ="
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_p2d_y0
        '
        Me.c_p2d_y0.ForeColor = System.Drawing.Color.Black
        Me.c_p2d_y0.Location = New System.Drawing.Point(36, 60)
        Me.c_p2d_y0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_p2d_y0.Name = "c_p2d_y0"
        Me.c_p2d_y0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Standard, 1.0R)
        Me.c_p2d_y0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ConCifreDecimali, 2, 6, -1, MideVan.UMis.OpzTestoNumero.TipoNotazione.Standard)
        Me.c_p2d_y0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_p2d_y0.Size = New System.Drawing.Size(60, 20)
        Me.c_p2d_y0.TabIndex = 120
        '
        'c_ten1_sel
        '
        Me.c_ten1_sel.Controls.Add(Me.c_pan1_sel)
        Me.c_ten1_sel.Location = New System.Drawing.Point(3, 168)
        Me.c_ten1_sel.Name = "c_ten1_sel"
        Me.c_ten1_sel.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten1_sel.PanAttivaPassoAltezza = True
        Me.c_ten1_sel.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten1_sel.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten1_sel.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten1_sel.PanImmagine = CType(resources.GetObject("c_ten1_sel.PanImmagine"), System.Drawing.Image)
        Me.c_ten1_sel.PanTitolo = "Sequenza di piani verticali"
        Me.c_ten1_sel.Size = New System.Drawing.Size(332, 300)
        Me.c_ten1_sel.TabIndex = 6
        '
        'c_pan1_sel
        '
        Me.c_pan1_sel.Controls.Add(Me.GroupBox3)
        Me.c_pan1_sel.Controls.Add(Me.c_s2d_ptm)
        Me.c_pan1_sel.Controls.Add(Me.c_s2d_pti)
        Me.c_pan1_sel.Controls.Add(Me.c_s2d_svu)
        Me.c_pan1_sel.Controls.Add(Me.c_s2d_agg)
        Me.c_pan1_sel.Controls.Add(Me.c_s2d_eli)
        Me.c_pan1_sel.Controls.Add(Me.c_s2d)
        Me.c_pan1_sel.Controls.Add(Me.c_s2d_dis)
        Me.c_pan1_sel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan1_sel.Location = New System.Drawing.Point(0, 20)
        Me.c_pan1_sel.Name = "c_pan1_sel"
        Me.c_pan1_sel.Size = New System.Drawing.Size(332, 280)
        Me.c_pan1_sel.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.c_s2d_esp_dxf)
        Me.GroupBox3.Controls.Add(Me.c_s2d_esp_georocce)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 228)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(335, 49)
        Me.GroupBox3.TabIndex = 162
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Operazioni"
        '
        'c_s2d_esp_dxf
        '
        Me.c_s2d_esp_dxf.Image = CType(resources.GetObject("c_s2d_esp_dxf.Image"), System.Drawing.Image)
        Me.c_s2d_esp_dxf.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_s2d_esp_dxf.Location = New System.Drawing.Point(87, 19)
        Me.c_s2d_esp_dxf.Name = "c_s2d_esp_dxf"
        Me.c_s2d_esp_dxf.Size = New System.Drawing.Size(75, 23)
        Me.c_s2d_esp_dxf.TabIndex = 161
        Me.c_s2d_esp_dxf.Text = "    Esporta"
        Me.c_tip.SetToolTip(Me.c_s2d_esp_dxf, "Seziona il versante con in piano verticale definito ed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "esporta il profilo ottenuto in" & _
                " un file .dxf")
        Me.c_s2d_esp_dxf.UseVisualStyleBackColor = True
        '
        'c_s2d_esp_georocce
        '
        Me.c_s2d_esp_georocce.Image = CType(resources.GetObject("c_s2d_esp_georocce.Image"), System.Drawing.Image)
        Me.c_s2d_esp_georocce.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_s2d_esp_georocce.Location = New System.Drawing.Point(6, 19)
        Me.c_s2d_esp_georocce.Name = "c_s2d_esp_georocce"
        Me.c_s2d_esp_georocce.Size = New System.Drawing.Size(75, 23)
        Me.c_s2d_esp_georocce.TabIndex = 160
        Me.c_s2d_esp_georocce.Text = "    Esporta"
        Me.c_tip.SetToolTip(Me.c_s2d_esp_georocce, "Seziona il versante con in piano verticale definito ed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "esporta i tipi di terreno, " & _
                "la posizione di distacco," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "le barriere ed il profilo generato in IS " & _
                "GeoRocce")
        Me.c_s2d_esp_georocce.UseVisualStyleBackColor = True
        '
        'c_s2d_ptm
        '
        Me.c_s2d_ptm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_s2d_ptm.Image = CType(resources.GetObject("c_s2d_ptm.Image"), System.Drawing.Image)
        Me.c_s2d_ptm.Location = New System.Drawing.Point(273, 199)
        Me.c_s2d_ptm.Name = "c_s2d_ptm"
        Me.c_s2d_ptm.Size = New System.Drawing.Size(25, 25)
        Me.c_s2d_ptm.TabIndex = 161
        Me.c_tip.SetToolTip(Me.c_s2d_ptm, "Ridefinisci tutti i vertici del poligono" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_s2d_ptm.UseVisualStyleBackColor = True
        '
        'c_s2d_pti
        '
        Me.c_s2d_pti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_s2d_pti.Image = CType(resources.GetObject("c_s2d_pti.Image"), System.Drawing.Image)
        Me.c_s2d_pti.Location = New System.Drawing.Point(304, 199)
        Me.c_s2d_pti.Name = "c_s2d_pti"
        Me.c_s2d_pti.Size = New System.Drawing.Size(25, 25)
        Me.c_s2d_pti.TabIndex = 160
        Me.c_tip.SetToolTip(Me.c_s2d_pti, "Definisci le coordinate del vertice attualmente selezionato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versant" & _
                "e")
        Me.c_s2d_pti.UseVisualStyleBackColor = True
        '
        'c_s2d_svu
        '
        Me.c_s2d_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_s2d_svu.Image = CType(resources.GetObject("c_s2d_svu.Image"), System.Drawing.Image)
        Me.c_s2d_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_s2d_svu.Location = New System.Drawing.Point(165, 199)
        Me.c_s2d_svu.Name = "c_s2d_svu"
        Me.c_s2d_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_s2d_svu.TabIndex = 159
        Me.c_s2d_svu.Text = "    Svuota"
        Me.c_s2d_svu.UseVisualStyleBackColor = True
        '
        'c_s2d_agg
        '
        Me.c_s2d_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_s2d_agg.Image = CType(resources.GetObject("c_s2d_agg.Image"), System.Drawing.Image)
        Me.c_s2d_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_s2d_agg.Location = New System.Drawing.Point(3, 199)
        Me.c_s2d_agg.Name = "c_s2d_agg"
        Me.c_s2d_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_s2d_agg.TabIndex = 157
        Me.c_s2d_agg.Text = "    Aggiungi"
        Me.c_s2d_agg.UseVisualStyleBackColor = True
        '
        'c_s2d_eli
        '
        Me.c_s2d_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_s2d_eli.Image = CType(resources.GetObject("c_s2d_eli.Image"), System.Drawing.Image)
        Me.c_s2d_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_s2d_eli.Location = New System.Drawing.Point(84, 199)
        Me.c_s2d_eli.Name = "c_s2d_eli"
        Me.c_s2d_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_s2d_eli.TabIndex = 158
        Me.c_s2d_eli.Text = "    Elimina"
        Me.c_s2d_eli.UseVisualStyleBackColor = True
        '
        'c_s2d
        '
        Me.c_s2d.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_s2d.AutoScroll = True
        Me.c_s2d.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_s2d.BackColor = System.Drawing.SystemColors.Window
        Me.c_s2d.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_s2d.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_s2d.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_s2d.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Errore
        Me.c_s2d.GriTitoloColLar = 20
        Me.c_s2d.Location = New System.Drawing.Point(3, 29)
        Me.c_s2d.Name = "c_s2d"
        Me.c_s2d.Size = New System.Drawing.Size(326, 164)
        Me.c_s2d.TabIndex = 156
        '
        'c_s2d_dis
        '
        Me.c_s2d_dis.AutoSize = True
        Me.c_s2d_dis.Location = New System.Drawing.Point(5, 6)
        Me.c_s2d_dis.Name = "c_s2d_dis"
        Me.c_s2d_dis.Size = New System.Drawing.Size(144, 17)
        Me.c_s2d_dis.TabIndex = 155
        Me.c_s2d_dis.Text = "Rappresenta nel disegno"
        Me.c_s2d_dis.UseVisualStyleBackColor = True
        '
        'c_ten2_sel
        '
        Me.c_ten2_sel.Controls.Add(Me.c_pan2_sel)
        Me.c_ten2_sel.Location = New System.Drawing.Point(3, 474)
        Me.c_ten2_sel.Name = "c_ten2_sel"
        Me.c_ten2_sel.PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleCenter
        Me.c_ten2_sel.PanAttivaPassoAltezza = True
        Me.c_ten2_sel.PanColoreSfondoTitolo0 = System.Drawing.Color.White
        Me.c_ten2_sel.PanColoreSfondoTitolo1 = System.Drawing.Color.PapayaWhip
        Me.c_ten2_sel.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.c_ten2_sel.PanImmagine = CType(resources.GetObject("c_ten2_sel.PanImmagine"), System.Drawing.Image)
        Me.c_ten2_sel.PanTitolo = "Cilindro verticale"
        Me.c_ten2_sel.Size = New System.Drawing.Size(332, 300)
        Me.c_ten2_sel.TabIndex = 4
        '
        'c_pan2_sel
        '
        Me.c_pan2_sel.Controls.Add(Me.GroupBox1)
        Me.c_pan2_sel.Controls.Add(Me.c_c2d_ptm)
        Me.c_pan2_sel.Controls.Add(Me.c_c2d_pti)
        Me.c_pan2_sel.Controls.Add(Me.c_c2d_svu)
        Me.c_pan2_sel.Controls.Add(Me.c_c2d_agg)
        Me.c_pan2_sel.Controls.Add(Me.c_c2d_eli)
        Me.c_pan2_sel.Controls.Add(Me.c_c2d)
        Me.c_pan2_sel.Controls.Add(Me.c_c2d_dis)
        Me.c_pan2_sel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pan2_sel.Location = New System.Drawing.Point(0, 20)
        Me.c_pan2_sel.Name = "c_pan2_sel"
        Me.c_pan2_sel.Size = New System.Drawing.Size(332, 280)
        Me.c_pan2_sel.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.c_c2d_assver)
        Me.GroupBox1.Controls.Add(Me.c_c2d_elitri)
        Me.GroupBox1.Controls.Add(Me.c_c2d_traver)
        Me.GroupBox1.Controls.Add(Me.c_c2d_assterps)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 229)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(335, 48)
        Me.GroupBox1.TabIndex = 162
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Operazioni"
        '
        'c_c2d_assver
        '
        Me.c_c2d_assver.Image = CType(resources.GetObject("c_c2d_assver.Image"), System.Drawing.Image)
        Me.c_c2d_assver.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_c2d_assver.Location = New System.Drawing.Point(165, 19)
        Me.c_c2d_assver.Name = "c_c2d_assver"
        Me.c_c2d_assver.Size = New System.Drawing.Size(75, 23)
        Me.c_c2d_assver.TabIndex = 161
        Me.c_c2d_assver.Text = "    Assegna"
        Me.c_tip.SetToolTip(Me.c_c2d_assver, "Impone le coordinate di tutti i vertici" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "contenuti nel cilindro a base poligonale " & _
                "definito per la selezione")
        Me.c_c2d_assver.UseVisualStyleBackColor = True
        '
        'c_c2d_elitri
        '
        Me.c_c2d_elitri.Image = CType(resources.GetObject("c_c2d_elitri.Image"), System.Drawing.Image)
        Me.c_c2d_elitri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_c2d_elitri.Location = New System.Drawing.Point(246, 19)
        Me.c_c2d_elitri.Name = "c_c2d_elitri"
        Me.c_c2d_elitri.Size = New System.Drawing.Size(75, 23)
        Me.c_c2d_elitri.TabIndex = 160
        Me.c_c2d_elitri.Text = "    Elimina"
        Me.c_tip.SetToolTip(Me.c_c2d_elitri, "Elimina dal versante tutti i triangoli interni o esterni" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al cilindro a base poligonale " & _
                "definito per la selezione")
        Me.c_c2d_elitri.UseVisualStyleBackColor = True
        '
        'c_c2d_traver
        '
        Me.c_c2d_traver.Image = CType(resources.GetObject("c_c2d_traver.Image"), System.Drawing.Image)
        Me.c_c2d_traver.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_c2d_traver.Location = New System.Drawing.Point(84, 19)
        Me.c_c2d_traver.Name = "c_c2d_traver"
        Me.c_c2d_traver.Size = New System.Drawing.Size(75, 23)
        Me.c_c2d_traver.TabIndex = 159
        Me.c_c2d_traver.Text = "    Trasla"
        Me.c_tip.SetToolTip(Me.c_c2d_traver, "Trasla le coordinate di tutti i vertici" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "contenuti nel cilindro a base poligonale " & _
                "definito per la selezione")
        Me.c_c2d_traver.UseVisualStyleBackColor = True
        '
        'c_c2d_assterps
        '
        Me.c_c2d_assterps.Image = CType(resources.GetObject("c_c2d_assterps.Image"), System.Drawing.Image)
        Me.c_c2d_assterps.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_c2d_assterps.Location = New System.Drawing.Point(3, 19)
        Me.c_c2d_assterps.Name = "c_c2d_assterps"
        Me.c_c2d_assterps.Size = New System.Drawing.Size(75, 23)
        Me.c_c2d_assterps.TabIndex = 158
        Me.c_c2d_assterps.Text = "    Terreno"
        Me.c_tip.SetToolTip(Me.c_c2d_assterps, "Assegna un tipo di terreno scelto dall'utente a tutti i triangoli" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "contenuti nel cil" & _
                "indro a base poligonale definito per la selezione")
        Me.c_c2d_assterps.UseVisualStyleBackColor = True
        '
        'c_c2d_ptm
        '
        Me.c_c2d_ptm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_c2d_ptm.Image = CType(resources.GetObject("c_c2d_ptm.Image"), System.Drawing.Image)
        Me.c_c2d_ptm.Location = New System.Drawing.Point(273, 200)
        Me.c_c2d_ptm.Name = "c_c2d_ptm"
        Me.c_c2d_ptm.Size = New System.Drawing.Size(25, 25)
        Me.c_c2d_ptm.TabIndex = 161
        Me.c_tip.SetToolTip(Me.c_c2d_ptm, "Ridefinisci tutti i vertici del poligono" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versante")
        Me.c_c2d_ptm.UseVisualStyleBackColor = True
        '
        'c_c2d_pti
        '
        Me.c_c2d_pti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_c2d_pti.Image = CType(resources.GetObject("c_c2d_pti.Image"), System.Drawing.Image)
        Me.c_c2d_pti.Location = New System.Drawing.Point(304, 200)
        Me.c_c2d_pti.Name = "c_c2d_pti"
        Me.c_c2d_pti.Size = New System.Drawing.Size(25, 25)
        Me.c_c2d_pti.TabIndex = 160
        Me.c_tip.SetToolTip(Me.c_c2d_pti, "Definisci le coordinate del vertice attualmente selezionato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con il mouse sul versant" & _
                "e")
        Me.c_c2d_pti.UseVisualStyleBackColor = True
        '
        'c_c2d_svu
        '
        Me.c_c2d_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_c2d_svu.Image = CType(resources.GetObject("c_c2d_svu.Image"), System.Drawing.Image)
        Me.c_c2d_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_c2d_svu.Location = New System.Drawing.Point(165, 200)
        Me.c_c2d_svu.Name = "c_c2d_svu"
        Me.c_c2d_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_c2d_svu.TabIndex = 159
        Me.c_c2d_svu.Text = "    Svuota"
        Me.c_c2d_svu.UseVisualStyleBackColor = True
        '
        'c_c2d_agg
        '
        Me.c_c2d_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_c2d_agg.Image = CType(resources.GetObject("c_c2d_agg.Image"), System.Drawing.Image)
        Me.c_c2d_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_c2d_agg.Location = New System.Drawing.Point(3, 200)
        Me.c_c2d_agg.Name = "c_c2d_agg"
        Me.c_c2d_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_c2d_agg.TabIndex = 157
        Me.c_c2d_agg.Text = "    Aggiungi"
        Me.c_c2d_agg.UseVisualStyleBackColor = True
        '
        'c_c2d_eli
        '
        Me.c_c2d_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_c2d_eli.Image = CType(resources.GetObject("c_c2d_eli.Image"), System.Drawing.Image)
        Me.c_c2d_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_c2d_eli.Location = New System.Drawing.Point(84, 200)
        Me.c_c2d_eli.Name = "c_c2d_eli"
        Me.c_c2d_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_c2d_eli.TabIndex = 158
        Me.c_c2d_eli.Text = "    Elimina"
        Me.c_c2d_eli.UseVisualStyleBackColor = True
        '
        'c_c2d
        '
        Me.c_c2d.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_c2d.AutoScroll = True
        Me.c_c2d.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_c2d.BackColor = System.Drawing.SystemColors.Window
        Me.c_c2d.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_c2d.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_c2d.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_c2d.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Errore
        Me.c_c2d.GriTitoloColLar = 20
        Me.c_c2d.Location = New System.Drawing.Point(3, 29)
        Me.c_c2d.Name = "c_c2d"
        Me.c_c2d.Size = New System.Drawing.Size(326, 165)
        Me.c_c2d.TabIndex = 156
        '
        'c_c2d_dis
        '
        Me.c_c2d_dis.AutoSize = True
        Me.c_c2d_dis.Location = New System.Drawing.Point(5, 6)
        Me.c_c2d_dis.Name = "c_c2d_dis"
        Me.c_c2d_dis.Size = New System.Drawing.Size(144, 17)
        Me.c_c2d_dis.TabIndex = 155
        Me.c_c2d_dis.Text = "Rappresenta nel disegno"
        Me.c_c2d_dis.UseVisualStyleBackColor = True
        '
        'c_iml_tablat
        '
        Me.c_iml_tablat.ImageStream = CType(resources.GetObject("c_iml_tablat.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.c_iml_tablat.TransparentColor = System.Drawing.Color.Transparent
        Me.c_iml_tablat.Images.SetKeyName(0, "ShowRulerHS.png")
        Me.c_iml_tablat.Images.SetKeyName(1, "gears_preferences.png")
        Me.c_iml_tablat.Images.SetKeyName(2, "palette2.png")
        Me.c_iml_tablat.Images.SetKeyName(3, "elements_selection.png")
        Me.c_iml_tablat.Images.SetKeyName(4, "shield1.png")
        Me.c_iml_tablat.Images.SetKeyName(5, "wall.png")
        Me.c_iml_tablat.Images.SetKeyName(6, "column-chart.png")
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_file, Me.m_dati, Me.m_calc, Me.m_stru, Me.m_info})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(1142, 24)
        Me.c_menu.TabIndex = 1
    End Sub

End Class
