Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        '
        'cb_opzcal_vermom_0cv
        '
        Me.cb_opzcal_vermom_0cv.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_vermom_0cv.Location = New System.Drawing.Point(92, 59)
        Me.cb_opzcal_vermom_0cv.Name = "cb_opzcal_vermom_0cv"
        Me.cb_opzcal_vermom_0cv.Size = New System.Drawing.Size(107, 16)
        Me.cb_opzcal_vermom_0cv.TabIndex = 233
        Me.cb_opzcal_vermom_0cv.Text = "Estremo fond. valle"
        Me.cb_opzcal_vermom_0cv.UseVisualStyleBackColor = True
        '
        'cb_opzcal_vermom_0fs
        '
        Me.cb_opzcal_vermom_0fs.AutoSize = True
        Me.cb_opzcal_vermom_0fs.Checked = True
        Me.cb_opzcal_vermom_0fs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_vermom_0fs.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_vermom_0fs.Location = New System.Drawing.Point(5, 59)
        Me.cb_opzcal_vermom_0fs.Name = "cb_opzcal_vermom_0fs"
        Me.cb_opzcal_vermom_0fs.Size = New System.Drawing.Size(71, 16)
        Me.cb_opzcal_vermom_0fs.TabIndex = 232
        Me.cb_opzcal_vermom_0fs.Text = "Cima fusto"
        Me.cb_opzcal_vermom_0fs.UseVisualStyleBackColor = True
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label205.Location = New System.Drawing.Point(3, 44)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(280, 12)
        Me.Label205.TabIndex = 231
        Me.Label205.Text = "Annulla il momento agente, per le verifiche, nelle sezioni estreme:"
        '
        'cb_opzcal_vermom_nfu
        '
        Me.cb_opzcal_vermom_nfu.AutoSize = True
        Me.cb_opzcal_vermom_nfu.Checked = True
        Me.cb_opzcal_vermom_nfu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_vermom_nfu.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_vermom_nfu.Location = New System.Drawing.Point(5, 3)
        Me.cb_opzcal_vermom_nfu.Name = "cb_opzcal_vermom_nfu"
        Me.cb_opzcal_vermom_nfu.Size = New System.Drawing.Size(220, 16)
        Me.cb_opzcal_vermom_nfu.TabIndex = 229
        Me.cb_opzcal_vermom_nfu.Text = "Fusto: considera l'effetto dello Sforzo Normale"
        Me.cb_opzcal_vermom_nfu.UseVisualStyleBackColor = True
        '
        'cb_opzcal_vermom_nfo
        '
        Me.cb_opzcal_vermom_nfo.AutoSize = True
        Me.cb_opzcal_vermom_nfo.Checked = True
        Me.cb_opzcal_vermom_nfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_vermom_nfo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_vermom_nfo.Location = New System.Drawing.Point(5, 25)
        Me.cb_opzcal_vermom_nfo.Name = "cb_opzcal_vermom_nfo"
        Me.cb_opzcal_vermom_nfo.Size = New System.Drawing.Size(243, 16)
        Me.cb_opzcal_vermom_nfo.TabIndex = 230
        Me.cb_opzcal_vermom_nfo.Text = "Fondazione: considera l'effetto dello Sforzo Normale"
        Me.cb_opzcal_vermom_nfo.UseVisualStyleBackColor = True
        '
        'CtrPanTendina_opz4
        '
        Me.CtrPanTendina_opz4.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz4.Controls.Add(Me.Panel16)
        Me.CtrPanTendina_opz4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz4.Location = New System.Drawing.Point(3, 423)
        Me.CtrPanTendina_opz4.Name = "CtrPanTendina_opz4"
        Me.CtrPanTendina_opz4.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz4.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz4.PanColoreSfondoTitolo0 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz4.PanColoreSfondoTitolo1 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz4.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz4.PanImmagine = Nothing
        Me.CtrPanTendina_opz4.PanTitolo = "  Verifica a taglio"
        Me.CtrPanTendina_opz4.Size = New System.Drawing.Size(318, 110)
        Me.CtrPanTendina_opz4.TabIndex = 8
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel16.Controls.Add(Me.cb_opzcal_vertag_tamu)
        Me.Panel16.Controls.Add(Me.cb_opzcal_vertag_ivfu)
        Me.Panel16.Controls.Add(Me.cb_opzcal_vertag_ivpa)
        Me.Panel16.Controls.Add(Me.cb_opzcal_vertag_ivfo)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(0, 20)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(316, 88)
        Me.Panel16.TabIndex = 2
        '
        'cb_opzcal_vertag_tamu
        '
        Me.cb_opzcal_vertag_tamu.AutoSize = True
        Me.cb_opzcal_vertag_tamu.Checked = True
        Me.cb_opzcal_vertag_tamu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_vertag_tamu.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_vertag_tamu.Location = New System.Drawing.Point(5, 71)
        Me.cb_opzcal_vertag_tamu.Name = "cb_opzcal_vertag_tamu"
        Me.cb_opzcal_vertag_tamu.Size = New System.Drawing.Size(214, 16)
        Me.cb_opzcal_vertag_tamu.TabIndex = 237
        Me.cb_opzcal_vertag_tamu.Text = "Muratura, fondazione: esegui verifica al taglio"
        Me.cb_opzcal_vertag_tamu.UseVisualStyleBackColor = True
        '
        'cb_opzcal_vertag_ivfu
        '
        Me.cb_opzcal_vertag_ivfu.AutoSize = True
        Me.cb_opzcal_vertag_ivfu.Checked = True
        Me.cb_opzcal_vertag_ivfu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_vertag_ivfu.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_vertag_ivfu.Location = New System.Drawing.Point(5, 5)
        Me.cb_opzcal_vertag_ivfu.Name = "cb_opzcal_vertag_ivfu"
        Me.cb_opzcal_vertag_ivfu.Size = New System.Drawing.Size(242, 16)
        Me.cb_opzcal_vertag_ivfu.TabIndex = 234
        Me.cb_opzcal_vertag_ivfu.Text = "Fusto: utilizza inclinazione bielle compresse variabile"
        Me.cb_opzcal_vertag_ivfu.UseVisualStyleBackColor = True
        '
        'cb_opzcal_vertag_ivpa
        '
        Me.cb_opzcal_vertag_ivpa.AutoSize = True
        Me.cb_opzcal_vertag_ivpa.Checked = True
        Me.cb_opzcal_vertag_ivpa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_vertag_ivpa.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_vertag_ivpa.Location = New System.Drawing.Point(5, 49)
        Me.cb_opzcal_vertag_ivpa.Name = "cb_opzcal_vertag_ivpa"
        Me.cb_opzcal_vertag_ivpa.Size = New System.Drawing.Size(233, 16)
        Me.cb_opzcal_vertag_ivpa.TabIndex = 236
        Me.cb_opzcal_vertag_ivpa.Text = "Pali: utilizza inclinazione bielle compresse variabile"
        Me.cb_opzcal_vertag_ivpa.UseVisualStyleBackColor = True
        '
        'cb_opzcal_vertag_ivfo
        '
        Me.cb_opzcal_vertag_ivfo.AutoSize = True
        Me.cb_opzcal_vertag_ivfo.Checked = True
        Me.cb_opzcal_vertag_ivfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_vertag_ivfo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_vertag_ivfo.Location = New System.Drawing.Point(5, 27)
        Me.cb_opzcal_vertag_ivfo.Name = "cb_opzcal_vertag_ivfo"
        Me.cb_opzcal_vertag_ivfo.Size = New System.Drawing.Size(265, 16)
        Me.cb_opzcal_vertag_ivfo.TabIndex = 235
        Me.cb_opzcal_vertag_ivfo.Text = "Fondazione: utilizza inclinazione bielle compresse variabile"
        Me.cb_opzcal_vertag_ivfo.UseVisualStyleBackColor = True
        '
        'CtrPanTendina_opz5
        '
        Me.CtrPanTendina_opz5.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz5.Controls.Add(Me.Panel17)
        Me.CtrPanTendina_opz5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz5.Location = New System.Drawing.Point(3, 539)
        Me.CtrPanTendina_opz5.Name = "CtrPanTendina_opz5"
        Me.CtrPanTendina_opz5.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz5.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz5.PanColoreSfondoTitolo0 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz5.PanColoreSfondoTitolo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz5.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz5.PanImmagine = Nothing
        Me.CtrPanTendina_opz5.PanTitolo = "  Verifica a fessurazione (c.a.)"
        Me.CtrPanTendina_opz5.Size = New System.Drawing.Size(318, 204)
        Me.CtrPanTendina_opz5.TabIndex = 9
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel17.Controls.Add(Me.cb_opzcal_verfes_dfe)
        Me.Panel17.Controls.Add(Me.Label84)
        Me.Panel17.Controls.Add(Me.cb_opzcal_verfes_fk4)
        Me.Panel17.Controls.Add(Me.Label83)
        Me.Panel17.Controls.Add(Me.cb_opzcal_verfes_fk3)
        Me.Panel17.Controls.Add(Me.Label80)
        Me.Panel17.Controls.Add(Me.cb_opzcal_verfes_fk2)
        Me.Panel17.Controls.Add(Me.Label76)
        Me.Panel17.Controls.Add(Me.cb_opzcal_verfes_fk1)
        Me.Panel17.Controls.Add(Me.Label74)
        Me.Panel17.Controls.Add(Me.cb_opzcal_verfes_fkt)
        Me.Panel17.Controls.Add(Me.cb_opzcal_verfes_fu)
        Me.Panel17.Controls.Add(Me.cb_opzcal_verfes_ap)
        Me.Panel17.Controls.Add(Me.cb_opzcal_verfes_fo)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel17.Location = New System.Drawing.Point(0, 20)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(316, 182)
        Me.Panel17.TabIndex = 2
        '
        'cb_opzcal_verfes_dfe
        '
        Me.cb_opzcal_verfes_dfe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_opzcal_verfes_dfe.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verfes_dfe.FormattingEnabled = True
        Me.cb_opzcal_verfes_dfe.Location = New System.Drawing.Point(4, 157)
        Me.cb_opzcal_verfes_dfe.Name = "cb_opzcal_verfes_dfe"
        Me.cb_opzcal_verfes_dfe.Size = New System.Drawing.Size(358, 20)
        Me.cb_opzcal_verfes_dfe.TabIndex = 250
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(3, 140)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(102, 12)
        Me.Label84.TabIndex = 249
        Me.Label84.Text = "Coefficiente k4 (0.425)"
        '
        'cb_opzcal_verfes_fk4
        '
        Me.cb_opzcal_verfes_fk4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verfes_fk4.ForeColor = System.Drawing.Color.Black
        Me.cb_opzcal_verfes_fk4.Location = New System.Drawing.Point(153, 137)
        Me.cb_opzcal_verfes_fk4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cb_opzcal_verfes_fk4.Name = "cb_opzcal_verfes_fk4"
        Me.cb_opzcal_verfes_fk4.NumGrandezza = New MideVan.UMisGrandezza("", CType(MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.GenericaIS, 1.0R)
        Me.cb_opzcal_verfes_fk4.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaliArrotondamento, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.cb_opzcal_verfes_fk4.Size = New System.Drawing.Size(49, 18)
        Me.cb_opzcal_verfes_fk4.TabIndex = 248
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(3, 122)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(92, 12)
        Me.Label83.TabIndex = 247
        Me.Label83.Text = "Coefficiente k3 (3.4)"
        '
        'cb_opzcal_verfes_fk3
        '
        Me.cb_opzcal_verfes_fk3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verfes_fk3.ForeColor = System.Drawing.Color.Black
        Me.cb_opzcal_verfes_fk3.Location = New System.Drawing.Point(153, 119)
        Me.cb_opzcal_verfes_fk3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cb_opzcal_verfes_fk3.Name = "cb_opzcal_verfes_fk3"
        Me.cb_opzcal_verfes_fk3.NumGrandezza = New MideVan.UMisGrandezza("", CType(MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.GenericaIS, 1.0R)
        Me.cb_opzcal_verfes_fk3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaliArrotondamento, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.cb_opzcal_verfes_fk3.Size = New System.Drawing.Size(49, 18)
        Me.cb_opzcal_verfes_fk3.TabIndex = 246
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(3, 104)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(108, 12)
        Me.Label80.TabIndex = 245
        Me.Label80.Text = "Coefficiente k2 (0.5-1.0)"
        '
        'cb_opzcal_verfes_fk2
        '
        Me.cb_opzcal_verfes_fk2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verfes_fk2.ForeColor = System.Drawing.Color.Black
        Me.cb_opzcal_verfes_fk2.Location = New System.Drawing.Point(153, 101)
        Me.cb_opzcal_verfes_fk2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cb_opzcal_verfes_fk2.Name = "cb_opzcal_verfes_fk2"
        Me.cb_opzcal_verfes_fk2.NumGrandezza = New MideVan.UMisGrandezza("", CType(MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.GenericaIS, 1.0R)
        Me.cb_opzcal_verfes_fk2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaliArrotondamento, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.cb_opzcal_verfes_fk2.Size = New System.Drawing.Size(49, 18)
        Me.cb_opzcal_verfes_fk2.TabIndex = 244
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(3, 86)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(108, 12)
        Me.Label76.TabIndex = 243
        Me.Label76.Text = "Coefficiente k1 (0.8-1.6)"
        '
        'cb_opzcal_verfes_fk1
        '
        Me.cb_opzcal_verfes_fk1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verfes_fk1.ForeColor = System.Drawing.Color.Black
        Me.cb_opzcal_verfes_fk1.Location = New System.Drawing.Point(153, 83)
        Me.cb_opzcal_verfes_fk1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cb_opzcal_verfes_fk1.Name = "cb_opzcal_verfes_fk1"
        Me.cb_opzcal_verfes_fk1.NumGrandezza = New MideVan.UMisGrandezza("", CType(MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.GenericaIS, 1.0R)
        Me.cb_opzcal_verfes_fk1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaliArrotondamento, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.cb_opzcal_verfes_fk1.Size = New System.Drawing.Size(49, 18)
        Me.cb_opzcal_verfes_fk1.TabIndex = 242
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(3, 68)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(106, 12)
        Me.Label74.TabIndex = 241
        Me.Label74.Text = "Coefficiente kt (0.4-0.6)"
        '
        'cb_opzcal_verfes_fkt
        '
        Me.cb_opzcal_verfes_fkt.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verfes_fkt.ForeColor = System.Drawing.Color.Black
        Me.cb_opzcal_verfes_fkt.Location = New System.Drawing.Point(153, 65)
        Me.cb_opzcal_verfes_fkt.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cb_opzcal_verfes_fkt.Name = "cb_opzcal_verfes_fkt"
        Me.cb_opzcal_verfes_fkt.NumGrandezza = New MideVan.UMisGrandezza("", CType(MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.GenericaIS, 1.0R)
        Me.cb_opzcal_verfes_fkt.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaliArrotondamento, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.cb_opzcal_verfes_fkt.Size = New System.Drawing.Size(49, 18)
        Me.cb_opzcal_verfes_fkt.TabIndex = 240
        '
        'cb_opzcal_verfes_fu
        '
        Me.cb_opzcal_verfes_fu.AutoSize = True
        Me.cb_opzcal_verfes_fu.Checked = True
        Me.cb_opzcal_verfes_fu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_verfes_fu.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verfes_fu.Location = New System.Drawing.Point(5, 5)
        Me.cb_opzcal_verfes_fu.Name = "cb_opzcal_verfes_fu"
        Me.cb_opzcal_verfes_fu.Size = New System.Drawing.Size(180, 16)
        Me.cb_opzcal_verfes_fu.TabIndex = 237
        Me.cb_opzcal_verfes_fu.Text = "Fusto: esegui verifica a fessurazione"
        Me.cb_opzcal_verfes_fu.UseVisualStyleBackColor = True
        '
        'cb_opzcal_verfes_ap
        '
        Me.cb_opzcal_verfes_ap.AutoSize = True
        Me.cb_opzcal_verfes_ap.Checked = True
        Me.cb_opzcal_verfes_ap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_verfes_ap.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verfes_ap.Location = New System.Drawing.Point(5, 49)
        Me.cb_opzcal_verfes_ap.Name = "cb_opzcal_verfes_ap"
        Me.cb_opzcal_verfes_ap.Size = New System.Drawing.Size(203, 16)
        Me.cb_opzcal_verfes_ap.TabIndex = 239
        Me.cb_opzcal_verfes_ap.Text = "Ali pannello: esegui verifica a fessurazione"
        Me.cb_opzcal_verfes_ap.UseVisualStyleBackColor = True
        '
        'cb_opzcal_verfes_fo
        '
        Me.cb_opzcal_verfes_fo.AutoSize = True
        Me.cb_opzcal_verfes_fo.Checked = True
        Me.cb_opzcal_verfes_fo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_verfes_fo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verfes_fo.Location = New System.Drawing.Point(5, 27)
        Me.cb_opzcal_verfes_fo.Name = "cb_opzcal_verfes_fo"
        Me.cb_opzcal_verfes_fo.Size = New System.Drawing.Size(203, 16)
        Me.cb_opzcal_verfes_fo.TabIndex = 238
        Me.cb_opzcal_verfes_fo.Text = "Fondazione: esegui verifica a fessurazione"
        Me.cb_opzcal_verfes_fo.UseVisualStyleBackColor = True
        '
        'CtrPanTendina_opz6
        '
        Me.CtrPanTendina_opz6.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz6.Controls.Add(Me.Panel19)
        Me.CtrPanTendina_opz6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz6.Location = New System.Drawing.Point(3, 749)
        Me.CtrPanTendina_opz6.Name = "CtrPanTendina_opz6"
        Me.CtrPanTendina_opz6.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz6.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz6.PanColoreSfondoTitolo0 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz6.PanColoreSfondoTitolo1 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz6.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz6.PanImmagine = Nothing
        Me.CtrPanTendina_opz6.PanTitolo = "  Verifica di stabilità globale"
        Me.CtrPanTendina_opz6.Size = New System.Drawing.Size(318, 120)
        Me.CtrPanTendina_opz6.TabIndex = 10
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel19.Controls.Add(Me.cb_opzcal_verstg_cmp)
        Me.Panel19.Controls.Add(Me.cb_opzcal_verstg_iam)
        Me.Panel19.Controls.Add(Me.cb_opzcal_verstg_crp)
        Me.Panel19.Controls.Add(Me.cb_opzcal_verstg_crt)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel19.Location = New System.Drawing.Point(0, 20)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(316, 98)
        Me.Panel19.TabIndex = 2
        '
        'cb_opzcal_verstg_cmp
        '
        Me.cb_opzcal_verstg_cmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_opzcal_verstg_cmp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verstg_cmp.FormattingEnabled = True
        Me.cb_opzcal_verstg_cmp.Location = New System.Drawing.Point(4, 73)
        Me.cb_opzcal_verstg_cmp.Name = "cb_opzcal_verstg_cmp"
        Me.cb_opzcal_verstg_cmp.Size = New System.Drawing.Size(358, 20)
        Me.cb_opzcal_verstg_cmp.TabIndex = 251
        '
        'cb_opzcal_verstg_iam
        '
        Me.cb_opzcal_verstg_iam.AutoSize = True
        Me.cb_opzcal_verstg_iam.Checked = True
        Me.cb_opzcal_verstg_iam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_verstg_iam.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verstg_iam.Location = New System.Drawing.Point(5, 7)
        Me.cb_opzcal_verstg_iam.Name = "cb_opzcal_verstg_iam"
        Me.cb_opzcal_verstg_iam.Size = New System.Drawing.Size(221, 16)
        Me.cb_opzcal_verstg_iam.TabIndex = 240
        Me.cb_opzcal_verstg_iam.Text = "Includi le azioni applicate direttamente sul muro"
        Me.cb_opzcal_verstg_iam.UseVisualStyleBackColor = True
        '
        'cb_opzcal_verstg_crp
        '
        Me.cb_opzcal_verstg_crp.AutoSize = True
        Me.cb_opzcal_verstg_crp.Checked = True
        Me.cb_opzcal_verstg_crp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_verstg_crp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verstg_crp.Location = New System.Drawing.Point(5, 51)
        Me.cb_opzcal_verstg_crp.Name = "cb_opzcal_verstg_crp"
        Me.cb_opzcal_verstg_crp.Size = New System.Drawing.Size(149, 16)
        Me.cb_opzcal_verstg_crp.TabIndex = 242
        Me.cb_opzcal_verstg_crp.Text = "Considera il contributo dei pali"
        Me.cb_opzcal_verstg_crp.UseVisualStyleBackColor = True
        '
        'cb_opzcal_verstg_crt
        '
        Me.cb_opzcal_verstg_crt.AutoSize = True
        Me.cb_opzcal_verstg_crt.Checked = True
        Me.cb_opzcal_verstg_crt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_verstg_crt.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verstg_crt.Location = New System.Drawing.Point(5, 29)
        Me.cb_opzcal_verstg_crt.Name = "cb_opzcal_verstg_crt"
        Me.cb_opzcal_verstg_crt.Size = New System.Drawing.Size(158, 16)
        Me.cb_opzcal_verstg_crt.TabIndex = 241
        Me.cb_opzcal_verstg_crt.Text = "Considera il contributo dei tiranti"
        Me.cb_opzcal_verstg_crt.UseVisualStyleBackColor = True
        '
        'CtrPanTendina_opz7
        '
        Me.CtrPanTendina_opz7.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz7.Controls.Add(Me.Panel20)
        Me.CtrPanTendina_opz7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz7.Location = New System.Drawing.Point(3, 875)
        Me.CtrPanTendina_opz7.Name = "CtrPanTendina_opz7"
        Me.CtrPanTendina_opz7.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz7.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz7.PanColoreSfondoTitolo0 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz7.PanColoreSfondoTitolo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz7.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz7.PanImmagine = Nothing
        Me.CtrPanTendina_opz7.PanTitolo = "  Verifica a ribaltamento"
        Me.CtrPanTendina_opz7.Size = New System.Drawing.Size(318, 50)
        Me.CtrPanTendina_opz7.TabIndex = 11
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel20.Controls.Add(Me.Label85)
        Me.Panel20.Controls.Add(Me.cb_opzcal_verrib_cti)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel20.Location = New System.Drawing.Point(0, 20)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(316, 28)
        Me.Panel20.TabIndex = 2
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(3, 6)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(89, 12)
        Me.Label85.TabIndex = 253
        Me.Label85.Text = "Contributo dei tiranti"
        '
        'cb_opzcal_verrib_cti
        '
        Me.cb_opzcal_verrib_cti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_opzcal_verrib_cti.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_verrib_cti.FormattingEnabled = True
        Me.cb_opzcal_verrib_cti.Location = New System.Drawing.Point(146, 3)
        Me.cb_opzcal_verrib_cti.Name = "cb_opzcal_verrib_cti"
        Me.cb_opzcal_verrib_cti.Size = New System.Drawing.Size(216, 20)
        Me.cb_opzcal_verrib_cti.TabIndex = 252
        '
        'CtrPanTendina_opz8
        '
        Me.CtrPanTendina_opz8.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz8.Controls.Add(Me.Panel44)
        Me.CtrPanTendina_opz8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz8.Location = New System.Drawing.Point(3, 931)
        Me.CtrPanTendina_opz8.Name = "CtrPanTendina_opz8"
        Me.CtrPanTendina_opz8.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz8.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz8.PanColoreSfondoTitolo0 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz8.PanColoreSfondoTitolo1 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz8.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz8.PanImmagine = Nothing
        Me.CtrPanTendina_opz8.PanTitolo = "  Pali"
        Me.CtrPanTendina_opz8.Size = New System.Drawing.Size(318, 100)
        Me.CtrPanTendina_opz8.TabIndex = 12
        '
        'Panel44
        '
        Me.Panel44.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel44.Controls.Add(Me.Label183)
        Me.Panel44.Controls.Add(Me.cb_opzcal_pali_mod)
        Me.Panel44.Controls.Add(Me.Label178)
        Me.Panel44.Controls.Add(Me.cb_opzcal_pali_rtr)
        Me.Panel44.Controls.Add(Me.Label177)
        Me.Panel44.Controls.Add(Me.cb_opzcal_pali_qst)
        Me.Panel44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel44.Location = New System.Drawing.Point(0, 20)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(316, 78)
        Me.Panel44.TabIndex = 2
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.Location = New System.Drawing.Point(3, 58)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(89, 12)
        Me.Label183.TabIndex = 259
        Me.Label183.Text = "Modellazione dei pali"
        '
        'cb_opzcal_pali_mod
        '
        Me.cb_opzcal_pali_mod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_opzcal_pali_mod.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_pali_mod.FormattingEnabled = True
        Me.cb_opzcal_pali_mod.Location = New System.Drawing.Point(146, 55)
        Me.cb_opzcal_pali_mod.Name = "cb_opzcal_pali_mod"
        Me.cb_opzcal_pali_mod.Size = New System.Drawing.Size(216, 20)
        Me.cb_opzcal_pali_mod.TabIndex = 258
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(3, 32)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(106, 12)
        Me.Label178.TabIndex = 257
        Me.Label178.Text = "Resistenza a traslazione"
        '
        'cb_opzcal_pali_rtr
        '
        Me.cb_opzcal_pali_rtr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_opzcal_pali_rtr.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_pali_rtr.FormattingEnabled = True
        Me.cb_opzcal_pali_rtr.Location = New System.Drawing.Point(146, 29)
        Me.cb_opzcal_pali_rtr.Name = "cb_opzcal_pali_rtr"
        Me.cb_opzcal_pali_rtr.Size = New System.Drawing.Size(216, 20)
        Me.cb_opzcal_pali_rtr.TabIndex = 256
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.Location = New System.Drawing.Point(3, 6)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(120, 12)
        Me.Label177.TabIndex = 255
        Me.Label177.Text = "Quota stratigrafia di calcolo"
        '
        'cb_opzcal_pali_qst
        '
        Me.cb_opzcal_pali_qst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_opzcal_pali_qst.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_pali_qst.FormattingEnabled = True
        Me.cb_opzcal_pali_qst.Location = New System.Drawing.Point(146, 3)
        Me.cb_opzcal_pali_qst.Name = "cb_opzcal_pali_qst"
        Me.cb_opzcal_pali_qst.Size = New System.Drawing.Size(216, 20)
        Me.cb_opzcal_pali_qst.TabIndex = 254
        '
        'CtrPanTendina_opz9
        '
        Me.CtrPanTendina_opz9.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz9.Controls.Add(Me.Panel47)
        Me.CtrPanTendina_opz9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz9.Location = New System.Drawing.Point(3, 1037)
        Me.CtrPanTendina_opz9.Name = "CtrPanTendina_opz9"
        Me.CtrPanTendina_opz9.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz9.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz9.PanColoreSfondoTitolo0 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz9.PanColoreSfondoTitolo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz9.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz9.PanImmagine = Nothing
        Me.CtrPanTendina_opz9.PanTitolo = "  Sisma"
        Me.CtrPanTendina_opz9.Size = New System.Drawing.Size(318, 110)
        Me.CtrPanTendina_opz9.TabIndex = 13
        '
        'Panel47
        '
        Me.Panel47.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel47.Controls.Add(Me.cb_opzCal_sism_aim)
        Me.Panel47.Controls.Add(Me.cb_opzCal_sism_aic)
        Me.Panel47.Controls.Add(Me.cb_opzCal_sism_smb)
        Me.Panel47.Controls.Add(Me.cb_opzCal_sism_sml)
        Me.Panel47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel47.Location = New System.Drawing.Point(0, 20)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(316, 88)
        Me.Panel47.TabIndex = 2
        '
        'cb_opzCal_sism_aim
        '
        Me.cb_opzCal_sism_aim.AutoSize = True
        Me.cb_opzCal_sism_aim.Checked = True
        Me.cb_opzCal_sism_aim.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzCal_sism_aim.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzCal_sism_aim.Location = New System.Drawing.Point(5, 69)
        Me.cb_opzCal_sism_aim.Name = "cb_opzCal_sism_aim"
        Me.cb_opzCal_sism_aim.Size = New System.Drawing.Size(214, 16)
        Me.cb_opzCal_sism_aim.TabIndex = 222
        Me.cb_opzCal_sism_aim.Text = "Aggiungi l'inerzia del muro alle azioni sismiche"
        Me.cb_opzCal_sism_aim.UseVisualStyleBackColor = True
        '
        'cb_opzCal_sism_aic
        '
        Me.cb_opzCal_sism_aic.AutoSize = True
        Me.cb_opzCal_sism_aic.Checked = True
        Me.cb_opzCal_sism_aic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzCal_sism_aic.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzCal_sism_aic.Location = New System.Drawing.Point(5, 47)
        Me.cb_opzCal_sism_aic.Name = "cb_opzCal_sism_aic"
        Me.cb_opzCal_sism_aic.Size = New System.Drawing.Size(459, 16)
        Me.cb_opzCal_sism_aic.TabIndex = 221
        Me.cb_opzCal_sism_aic.Text = "Aggiungi le forze d'inerzia dovute alla componente verticale dei carichi sulla str" & _
            "ottura alle azioni sismiche"
        Me.cb_opzCal_sism_aic.UseVisualStyleBackColor = True
        '
        'cb_opzCal_sism_smb
        '
        Me.cb_opzCal_sism_smb.AutoSize = True
        Me.cb_opzCal_sism_smb.Checked = True
        Me.cb_opzCal_sism_smb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzCal_sism_smb.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzCal_sism_smb.Location = New System.Drawing.Point(5, 25)
        Me.cb_opzCal_sism_smb.Name = "cb_opzCal_sism_smb"
        Me.cb_opzCal_sism_smb.Size = New System.Drawing.Size(404, 16)
        Me.cb_opzCal_sism_smb.TabIndex = 220
        Me.cb_opzCal_sism_smb.Text = "Muri non in grado di subire spostamenti, solo per ka: sposta spinte sismiche a me" & _
            "tà altezza"
        Me.cb_opzCal_sism_smb.UseVisualStyleBackColor = True
        '
        'cb_opzCal_sism_sml
        '
        Me.cb_opzCal_sism_sml.AutoSize = True
        Me.cb_opzCal_sism_sml.Checked = True
        Me.cb_opzCal_sism_sml.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzCal_sism_sml.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzCal_sism_sml.Location = New System.Drawing.Point(5, 3)
        Me.cb_opzCal_sism_sml.Name = "cb_opzCal_sism_sml"
        Me.cb_opzCal_sism_sml.Size = New System.Drawing.Size(409, 16)
        Me.cb_opzCal_sism_sml.TabIndex = 219
        Me.cb_opzCal_sism_sml.Text = "Muri liberi di traslare o di ruotare al piede, solo per ka: sposta spinte sismiche" & _
            " a metà altezza"
        Me.cb_opzCal_sism_sml.UseVisualStyleBackColor = True
        '
        'CtrPanTendina_opz10
        '
        Me.CtrPanTendina_opz10.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz10.Controls.Add(Me.Panel50)
        Me.CtrPanTendina_opz10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz10.Location = New System.Drawing.Point(3, 1153)
        Me.CtrPanTendina_opz10.Name = "CtrPanTendina_opz10"
        Me.CtrPanTendina_opz10.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz10.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz10.PanColoreSfondoTitolo0 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz10.PanColoreSfondoTitolo1 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz10.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz10.PanImmagine = Nothing
        Me.CtrPanTendina_opz10.PanTitolo = "  Altre opzioni"
        Me.CtrPanTendina_opz10.Size = New System.Drawing.Size(318, 230)
        Me.CtrPanTendina_opz10.TabIndex = 14
        '
        'Panel50
        '
        Me.Panel50.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel50.Controls.Add(Me.cb_opzCal_ruosis)
        Me.Panel50.Controls.Add(Me.Panel48)
        Me.Panel50.Controls.Add(Me.cb_opzcal_scivPegg)
        Me.Panel50.Controls.Add(Me.cb_opzCal_linTag)
        Me.Panel50.Controls.Add(Me.cb_opzcal_fndbloc)
        Me.Panel50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel50.Location = New System.Drawing.Point(0, 20)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(316, 208)
        Me.Panel50.TabIndex = 2
        '
        'cb_opzCal_ruosis
        '
        Me.cb_opzCal_ruosis.AutoSize = True
        Me.cb_opzCal_ruosis.Checked = True
        Me.cb_opzCal_ruosis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzCal_ruosis.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzCal_ruosis.Location = New System.Drawing.Point(4, 27)
        Me.cb_opzCal_ruosis.Name = "cb_opzCal_ruosis"
        Me.cb_opzCal_ruosis.Size = New System.Drawing.Size(194, 16)
        Me.cb_opzCal_ruosis.TabIndex = 222
        Me.cb_opzCal_ruosis.Text = "ruota sistema di riferimento sollecitazioni"
        Me.cb_opzCal_ruosis.UseVisualStyleBackColor = True
        '
        'Panel48
        '
        Me.Panel48.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel48.Controls.Add(Me.cmb_tercap_ind)
        Me.Panel48.Controls.Add(Me.cb_tercap_att)
        Me.Panel48.Controls.Add(Me.c_l_val)
        Me.Panel48.Controls.Add(Me.Label249)
        Me.Panel48.Controls.Add(Me.rb_l_inf)
        Me.Panel48.Controls.Add(Me.rb_l_val)
        Me.Panel48.Location = New System.Drawing.Point(3, 121)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(294, 84)
        Me.Panel48.TabIndex = 235
        '
        'cmb_tercap_ind
        '
        Me.cmb_tercap_ind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_tercap_ind.FormattingEnabled = True
        Me.cmb_tercap_ind.Location = New System.Drawing.Point(135, 57)
        Me.cmb_tercap_ind.Name = "cmb_tercap_ind"
        Me.cmb_tercap_ind.Size = New System.Drawing.Size(156, 22)
        Me.cmb_tercap_ind.TabIndex = 126
        '
        'cb_tercap_att
        '
        Me.cb_tercap_att.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_tercap_att.Location = New System.Drawing.Point(4, 60)
        Me.cb_tercap_att.Name = "cb_tercap_att"
        Me.cb_tercap_att.Size = New System.Drawing.Size(125, 18)
        Me.cb_tercap_att.TabIndex = 125
        Me.cb_tercap_att.Text = "Imponi terreno:"
        Me.cb_tercap_att.UseVisualStyleBackColor = True
        '
        'c_l_val
        '
        Me.c_l_val.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_l_val.ForeColor = System.Drawing.Color.Black
        Me.c_l_val.Location = New System.Drawing.Point(135, 35)
        Me.c_l_val.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_l_val.Name = "c_l_val"
        Me.c_l_val.NumGrandezza = New MideVan.UMisGrandezza("", CType(MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.GenericaIS, 1.0R)
        Me.c_l_val.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaliArrotondamento, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_l_val.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SoloRiferimento
        Me.c_l_val.NumValore = 500.0R
        Me.c_l_val.Size = New System.Drawing.Size(57, 20)
        Me.c_l_val.TabIndex = 70
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label249.Location = New System.Drawing.Point(3, 3)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(264, 12)
        Me.Label249.TabIndex = 69
        Me.Label249.Text = "(SOLO per il calcolo della capacità portante fond. superficiale)"
        '
        'rb_l_inf
        '
        Me.rb_l_inf.AutoSize = True
        Me.rb_l_inf.Checked = True
        Me.rb_l_inf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_l_inf.Location = New System.Drawing.Point(3, 17)
        Me.rb_l_inf.Name = "rb_l_inf"
        Me.rb_l_inf.Size = New System.Drawing.Size(159, 18)
        Me.rb_l_inf.TabIndex = 67
        Me.rb_l_inf.TabStop = True
        Me.rb_l_inf.Text = "muro di lunghezza indefinita"
        Me.rb_l_inf.UseVisualStyleBackColor = True
        '
        'rb_l_val
        '
        Me.rb_l_val.AutoSize = True
        Me.rb_l_val.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_l_val.Location = New System.Drawing.Point(3, 35)
        Me.rb_l_val.Name = "rb_l_val"
        Me.rb_l_val.Size = New System.Drawing.Size(125, 18)
        Me.rb_l_val.TabIndex = 68
        Me.rb_l_val.Text = "lunghezza del muro :"
        Me.rb_l_val.UseVisualStyleBackColor = True
        '
        'cb_opzcal_scivPegg
        '
        Me.cb_opzcal_scivPegg.AutoSize = True
        Me.cb_opzcal_scivPegg.Checked = True
        Me.cb_opzcal_scivPegg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_scivPegg.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_scivPegg.Location = New System.Drawing.Point(4, 45)
        Me.cb_opzcal_scivPegg.Name = "cb_opzcal_scivPegg"
        Me.cb_opzcal_scivPegg.Size = New System.Drawing.Size(203, 28)
        Me.cb_opzcal_scivPegg.TabIndex = 221
        Me.cb_opzcal_scivPegg.Text = "ricerca superficie di scivolamento peggiore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[scelta fortemente co" & _
            "nsigliata]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.cb_opzcal_scivPegg.UseVisualStyleBackColor = True
        '
        'cb_opzCal_linTag
        '
        Me.cb_opzCal_linTag.AutoSize = True
        Me.cb_opzCal_linTag.Checked = True
        Me.cb_opzCal_linTag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzCal_linTag.Enabled = False
        Me.cb_opzCal_linTag.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzCal_linTag.Location = New System.Drawing.Point(4, 5)
        Me.cb_opzCal_linTag.Name = "cb_opzCal_linTag"
        Me.cb_opzCal_linTag.Size = New System.Drawing.Size(118, 16)
        Me.cb_opzCal_linTag.TabIndex = 218
        Me.cb_opzCal_linTag.Text = "linearizza calcolo taglio"
        Me.cb_opzCal_linTag.UseVisualStyleBackColor = True
        '
        'cb_opzcal_fndbloc
        '
        Me.cb_opzcal_fndbloc.AutoSize = True
        Me.cb_opzcal_fndbloc.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_fndbloc.Location = New System.Drawing.Point(4, 76)
        Me.cb_opzcal_fndbloc.Name = "cb_opzcal_fndbloc"
        Me.cb_opzcal_fndbloc.Size = New System.Drawing.Size(275, 40)
        Me.cb_opzcal_fndbloc.TabIndex = 220
        Me.cb_opzcal_fndbloc.Text = "non eseguire verifica a scorrimento e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "trascura componente orizzontale per " & _
            "cap.portante" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[per muri bloccati da strutture esterne - plate" & _
            "e, graticci, ecc]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.cb_opzcal_fndbloc.UseVisualStyleBackColor = True
        '
        'CtrPanTendina_opz11
        '
        Me.CtrPanTendina_opz11.BackColor = System.Drawing.Color.Transparent
        Me.CtrPanTendina_opz11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz11.Controls.Add(Me.Panel1)
        Me.CtrPanTendina_opz11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz11.Location = New System.Drawing.Point(3, 1389)
        Me.CtrPanTendina_opz11.Name = "CtrPanTendina_opz11"
    End Sub
End Class
