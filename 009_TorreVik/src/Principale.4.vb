Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart15()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'RidisegnaToolStripMenuItem1
        '
        Me.RidisegnaToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RidisegnaToolStripMenuItem1.Size = New System.Drawing.Size(167, 22)
        Me.RidisegnaToolStripMenuItem1.Text = "Ridisegna"

        '
        'RelazioneToolStripMenuItem2
        '
        Me.RelazioneToolStripMenuItem2.Image = CType(resources.GetObject("RelazioneToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.RelazioneToolStripMenuItem2.Name = "RelazioneToolStripMenuItem2"
        Me.RelazioneToolStripMenuItem2.Size = New System.Drawing.Size(136, 22)
        Me.RelazioneToolStripMenuItem2.Text = "Relazione"
        '
        'AltreOpzioniToolStripMenuItem
        '
        Me.AltreOpzioniToolStripMenuItem.Name = "AltreOpzioniToolStripMenuItem"
        Me.AltreOpzioniToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AltreOpzioniToolStripMenuItem.Text = "Altre Opzioni"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoQuotaToolStripMenuItem, Me.ToolStripSeparator18})
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'InfoQuotaToolStripMenuItem
        '
        Me.InfoQuotaToolStripMenuItem.Name = "InfoQuotaToolStripMenuItem"
        Me.InfoQuotaToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.InfoQuotaToolStripMenuItem.Text = "Info Quota"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(121, 6)
        '
        'AiutoToolStripMenuItem
        '
        Me.AiutoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvenzioniToolStripMenuItem, Me.ManualeToolStripMenuItem2, Me.TutorialToolStripMenuItem, Me.SuggerimentiGeotecniciToolStripMenuItem, Me.ContattiToolStripMenuItem, Me.InvioFilePerAssistenzaToolStripMenuItem})
        Me.AiutoToolStripMenuItem.Name = "AiutoToolStripMenuItem"
        Me.AiutoToolStripMenuItem.Size = New System.Drawing.Size(25, 20)
        Me.AiutoToolStripMenuItem.Text = "?"

        '
        'ConvenzioniToolStripMenuItem
        '
        Me.ConvenzioniToolStripMenuItem.Enabled = False
        Me.ConvenzioniToolStripMenuItem.Image = CType(resources.GetObject("ConvenzioniToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConvenzioniToolStripMenuItem.Name = "ConvenzioniToolStripMenuItem"
        Me.ConvenzioniToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ConvenzioniToolStripMenuItem.Text = "Convenzioni"
        '
        'ManualeToolStripMenuItem2
        '
        Me.ManualeToolStripMenuItem2.Image = CType(resources.GetObject("ManualeToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ManualeToolStripMenuItem2.Name = "ManualeToolStripMenuItem2"
        Me.ManualeToolStripMenuItem2.Size = New System.Drawing.Size(191, 22)
        Me.ManualeToolStripMenuItem2.Text = "Manuale"
        '
        'TutorialToolStripMenuItem
        '
        Me.TutorialToolStripMenuItem.Image = CType(resources.GetObject("TutorialToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TutorialToolStripMenuItem.Name = "TutorialToolStripMenuItem"
        Me.TutorialToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.TutorialToolStripMenuItem.Text = "Tutorial"
        '
        'SuggerimentiGeotecniciToolStripMenuItem
        '
        Me.SuggerimentiGeotecniciToolStripMenuItem.Image = CType(resources.GetObject("SuggerimentiGeotecniciToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SuggerimentiGeotecniciToolStripMenuItem.Name = "SuggerimentiGeotecniciToolStripMenuItem"
        Me.SuggerimentiGeotecniciToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SuggerimentiGeotecniciToolStripMenuItem.Text = "Suggerimenti Geotecnici"
        '
        'ContattiToolStripMenuItem
        '
        Me.ContattiToolStripMenuItem.Image = CType(resources.GetObject("ContattiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContattiToolStripMenuItem.Name = "ContattiToolStripMenuItem"
        Me.ContattiToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ContattiToolStripMenuItem.Text = "Contatti"
        '
        'InvioFilePerAssistenzaToolStripMenuItem
        '
        Me.InvioFilePerAssistenzaToolStripMenuItem.Image = CType(resources.GetObject("InvioFilePerAssistenzaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InvioFilePerAssistenzaToolStripMenuItem.Name = "InvioFilePerAssistenzaToolStripMenuItem"
        Me.InvioFilePerAssistenzaToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.InvioFilePerAssistenzaToolStripMenuItem.Text = "Invio File per Assistenza"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton8, Me.Apri, Me.Salva, Me.ToolStripSeparator4, Me.ToolStrip_annulla, Me.ToolStrip_redo, Me.ToolStripSeparator12, Me.ToolStripButton4, Me.ToolStripSeparator11, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripSeparator10, Me.ToolStripButton3, Me.ToolStripSeparator15, Me.ToolStripButton7, Me.ToolStripSeparator8, Me.bt_visualizza, Me.ToolStripSeparator20, Me.ToolStripButton12, Me.ToolStripButton10, Me.ToolStripSeparator13, Me.ToolStripButton1, Me.ToolStripButton9, Me.ToolStripButton13, Me.ToolStripSeparator9, Me.lb_comando, Me.txt_valoreComando, Me.cmb_comando, Me.cmb_comando_ancoraggio, Me.cmb_casosel, Me.ToolStrip_lbRisultati})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(457, 25)
        Me.ToolStrip1.TabIndex = 19
        Me.ToolStrip1.TabStop = True
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Text = "Nuovo"
        '
        'Apri
        '
        Me.Apri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Apri.Image = CType(resources.GetObject("Apri.Image"), System.Drawing.Image)
        Me.Apri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Apri.Name = "Apri"
        Me.Apri.Size = New System.Drawing.Size(23, 22)
        Me.Apri.Text = "Apri"
        '
        'Salva
        '
        Me.Salva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Salva.Image = CType(resources.GetObject("Salva.Image"), System.Drawing.Image)
        Me.Salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Salva.Name = "Salva"
        Me.Salva.Size = New System.Drawing.Size(23, 22)
        Me.Salva.Text = "Salva"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip_annulla
        '
        Me.ToolStrip_annulla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_annulla.Image = CType(resources.GetObject("ToolStrip_annulla.Image"), System.Drawing.Image)
        Me.ToolStrip_annulla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_annulla.Name = "ToolStrip_annulla"
        Me.ToolStrip_annulla.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip_annulla.Text = "Annulla"
        '
        'ToolStrip_redo
        '
        Me.ToolStrip_redo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_redo.Image = CType(resources.GetObject("ToolStrip_redo.Image"), System.Drawing.Image)
        Me.ToolStrip_redo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_redo.Name = "ToolStrip_redo"
        Me.ToolStrip_redo.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip_redo.Text = "Ripristina ultimo"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "Dati Generali"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "Normativa"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "Materiali"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "Casi di Carico"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "Schemi Armatura"

        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Text = "avvia calcolo"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'bt_visualizza
        '
        Me.bt_visualizza.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bt_visualizza.Image = CType(resources.GetObject("bt_visualizza.Image"), System.Drawing.Image)
        Me.bt_visualizza.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bt_visualizza.Name = "bt_visualizza"
        Me.bt_visualizza.Size = New System.Drawing.Size(23, 22)
        Me.bt_visualizza.Text = "Sezione Trasversale"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton12.Text = "Relazione"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton10.Text = "Relazione Ridotta"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Colore sfondo"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton9.Text = "Calcolatrice"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton13.Text = "Vista 3D"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'lb_comando
        '
        Me.lb_comando.Name = "lb_comando"
        Me.lb_comando.Size = New System.Drawing.Size(82, 22)
        Me.lb_comando.Text = "inserire valore :"
        Me.lb_comando.Visible = False
        '
        'txt_valoreComando
        '
        Me.txt_valoreComando.Name = "txt_valoreComando"
        Me.txt_valoreComando.Size = New System.Drawing.Size(100, 25)
        Me.txt_valoreComando.Visible = False
        '
        'cmb_comando
        '
        Me.cmb_comando.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_comando.Name = "cmb_comando"
        Me.cmb_comando.Size = New System.Drawing.Size(100, 25)
        Me.cmb_comando.Visible = False
        '
        'cmb_comando_ancoraggio
        '
        Me.cmb_comando_ancoraggio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_comando_ancoraggio.Name = "cmb_comando_ancoraggio"
        Me.cmb_comando_ancoraggio.Size = New System.Drawing.Size(100, 25)
        Me.cmb_comando_ancoraggio.ToolTipText = "S I =  le coordinate del terreno saranno modificate per seguire le modifiche del " & _
    "muro" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "NO = le coordinate del terreno rimangono invariate"
        Me.cmb_comando_ancoraggio.Visible = False
        '
        'cmb_casosel
        '
        Me.cmb_casosel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_casosel.Name = "cmb_casosel"
        Me.cmb_casosel.Size = New System.Drawing.Size(180, 25)
        Me.cmb_casosel.ToolTipText = "Caso di carico visualizzato"
        Me.cmb_casosel.Visible = False
        '
        'ToolStrip_lbRisultati
        '
        Me.ToolStrip_lbRisultati.Name = "ToolStrip_lbRisultati"
        Me.ToolStrip_lbRisultati.Size = New System.Drawing.Size(25, 22)
        Me.ToolStrip_lbRisultati.Text = "- - -"
        Me.ToolStrip_lbRisultati.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button31
        '
        Me.Button31.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Image = CType(resources.GetObject("Button31.Image"), System.Drawing.Image)
        Me.Button31.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button31.Location = New System.Drawing.Point(139, 205)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(25, 25)
        Me.Button31.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.Button31, "elimina concio selezionato")
        Me.Button31.UseVisualStyleBackColor = False
        '
        'Button32
        '
        Me.Button32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button32.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Image = CType(resources.GetObject("Button32.Image"), System.Drawing.Image)
        Me.Button32.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button32.Location = New System.Drawing.Point(114, 205)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(25, 25)
        Me.Button32.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.Button32, "aggiunge concio sotto")
        Me.Button32.UseVisualStyleBackColor = False
        '
        'Button33
        '
        Me.Button33.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Image = CType(resources.GetObject("Button33.Image"), System.Drawing.Image)
        Me.Button33.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button33.Location = New System.Drawing.Point(129, 8)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(25, 25)
        Me.Button33.TabIndex = 92
        Me.ToolTip1.SetToolTip(Me.Button33, "elimina concio selezionato")
        Me.Button33.UseVisualStyleBackColor = False
        '
        'Button34
        '
        Me.Button34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button34.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Image = CType(resources.GetObject("Button34.Image"), System.Drawing.Image)
        Me.Button34.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button34.Location = New System.Drawing.Point(104, 8)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(25, 25)
        Me.Button34.TabIndex = 91
        Me.ToolTip1.SetToolTip(Me.Button34, "aggiunge concio sotto")
        Me.Button34.UseVisualStyleBackColor = False
        '
        'Button35
        '
        Me.Button35.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Image = CType(resources.GetObject("Button35.Image"), System.Drawing.Image)
        Me.Button35.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button35.Location = New System.Drawing.Point(200, 149)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(25, 25)
        Me.Button35.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.Button35, "elimina il vertice selezionato e l'ultimo")
        Me.Button35.UseVisualStyleBackColor = False
        '
        'Button36
        '
        Me.Button36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button36.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Image = CType(resources.GetObject("Button36.Image"), System.Drawing.Image)
        Me.Button36.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button36.Location = New System.Drawing.Point(175, 149)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(25, 25)
        Me.Button36.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.Button36, "aggiunge un vertice al contorno")
        Me.Button36.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Me.Button37.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button37.Image = CType(resources.GetObject("Button37.Image"), System.Drawing.Image)
        Me.Button37.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button37.Location = New System.Drawing.Point(35, 149)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(25, 25)
        Me.Button37.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.Button37, "elimina il vertice selezionato e l'ultimo")
        Me.Button37.UseVisualStyleBackColor = False
        '
        'Button38
        '
        Me.Button38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button38.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Image = CType(resources.GetObject("Button38.Image"), System.Drawing.Image)
        Me.Button38.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button38.Location = New System.Drawing.Point(10, 149)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(25, 25)
        Me.Button38.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.Button38, "aggiunge un vertice al contorno")
        Me.Button38.UseVisualStyleBackColor = False
        '
        'ComboBox13
        '
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(10, 207)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox13.TabIndex = 75
        Me.ComboBox13.Text = "Strato 1"
        '
        'CtrPanTendina2
        '
        Me.CtrPanTendina2.BackColor = System.Drawing.Color.Transparent
        Me.CtrPanTendina2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina2.Controls.Add(Me.Panel8)
        Me.CtrPanTendina2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina2.Location = New System.Drawing.Point(4, 425)
        Me.CtrPanTendina2.Name = "CtrPanTendina2"
        Me.CtrPanTendina2.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina2.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina2.PanColoreSfondoTitolo0 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina2.PanColoreSfondoTitolo1 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina2.PanColoreTestoTitolo = System.Drawing.SystemColors.ActiveCaption
        Me.CtrPanTendina2.PanImmagine = Nothing
        Me.CtrPanTendina2.PanTitolo = "  Tipi di Terreno"
        Me.CtrPanTendina2.Size = New System.Drawing.Size(317, 306)
        Me.CtrPanTendina2.TabIndex = 73
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label127)
        Me.Panel8.Controls.Add(Me.CtrNumero6)
        Me.Panel8.Controls.Add(Me.Label128)
        Me.Panel8.Controls.Add(Me.CtrNumero7)
        Me.Panel8.Controls.Add(Me.Label129)
        Me.Panel8.Controls.Add(Me.Label130)
        Me.Panel8.Controls.Add(Me.Label131)
        Me.Panel8.Controls.Add(Me.Label132)
        Me.Panel8.Controls.Add(Me.Label137)
        Me.Panel8.Controls.Add(Me.Label138)
        Me.Panel8.Controls.Add(Me.Label139)
        Me.Panel8.Controls.Add(Me.CtrNumero8)
        Me.Panel8.Controls.Add(Me.CtrNumero9)
        Me.Panel8.Controls.Add(Me.CtrNumero11)
        Me.Panel8.Controls.Add(Me.CtrNumero12)
        Me.Panel8.Controls.Add(Me.CtrNumero13)
        Me.Panel8.Controls.Add(Me.CtrNumero14)
        Me.Panel8.Controls.Add(Me.Label140)
        Me.Panel8.Controls.Add(Me.Label141)
        Me.Panel8.Controls.Add(Me.Label142)
        Me.Panel8.Controls.Add(Me.Label143)
        Me.Panel8.Controls.Add(Me.Label144)
        Me.Panel8.Controls.Add(Me.Label145)
        Me.Panel8.Controls.Add(Me.Label146)
        Me.Panel8.Controls.Add(Me.Label147)
        Me.Panel8.Controls.Add(Me.TextBox3)
        Me.Panel8.Controls.Add(Me.ComboBox14)
        Me.Panel8.Controls.Add(Me.Button33)
        Me.Panel8.Controls.Add(Me.Button34)
        Me.Panel8.Controls.Add(Me.ComboBox15)
        Me.Panel8.Controls.Add(Me.CtrMiniCad2)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 20)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(315, 284)
        Me.Panel8.TabIndex = 2
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.Location = New System.Drawing.Point(10, 206)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(23, 14)
        Me.Label127.TabIndex = 120
        Me.Label127.Text = "K ="
        '
        'CtrNumero6
        '
        Me.CtrNumero6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero6.Location = New System.Drawing.Point(35, 203)
        Me.CtrNumero6.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero6.Name = "CtrNumero6"
        Me.CtrNumero6.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.CtrNumero6.Size = New System.Drawing.Size(70, 20)
        Me.CtrNumero6.TabIndex = 118
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(159, 208)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(107, 12)
        Me.Label128.TabIndex = 119
        Me.Label128.Text = "(conducibilità indraulica) "
        '
        'CtrNumero7
        '
        Me.CtrNumero7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero7.Location = New System.Drawing.Point(129, 225)
        Me.CtrNumero7.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero7.Name = "CtrNumero7"
        Me.CtrNumero7.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.CtrNumero7.Size = New System.Drawing.Size(49, 20)
        Me.CtrNumero7.TabIndex = 116
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(8, 228)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(25, 14)
        Me.Label129.TabIndex = 115
        Me.Label129.Text = "G ="
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(8, 184)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(25, 14)
        Me.Label130.TabIndex = 114
        Me.Label130.Text = "gt ="
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.Location = New System.Drawing.Point(5, 165)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(28, 14)
        Me.Label131.TabIndex = 113
        Me.Label131.Text = "gd ="
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(4, 146)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(29, 14)
        Me.Label132.TabIndex = 112
        Me.Label132.Text = "Su ="
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label137.Location = New System.Drawing.Point(7, 128)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(12, 15)
        Me.Label137.TabIndex = 110
        Me.Label137.Text = "f"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(15, 127)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(18, 14)
        Me.Label138.TabIndex = 111
        Me.Label138.Text = "' ="
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(9, 108)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(24, 14)
        Me.Label139.TabIndex = 109
        Me.Label139.Text = "c' ="
        '
        'CtrNumero8
        '
        Me.CtrNumero8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero8.Location = New System.Drawing.Point(35, 124)
        Me.CtrNumero8.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero8.Name = "CtrNumero8"
        Me.CtrNumero8.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.CtrNumero8.Size = New System.Drawing.Size(50, 20)
        Me.CtrNumero8.TabIndex = 107
        '
        'CtrNumero9
        '
        Me.CtrNumero9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero9.Location = New System.Drawing.Point(35, 105)
        Me.CtrNumero9.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero9.Name = "CtrNumero9"
        Me.CtrNumero9.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.CtrNumero9.Size = New System.Drawing.Size(90, 20)
        Me.CtrNumero9.TabIndex = 105
        '
        'CtrNumero11
        '
        Me.CtrNumero11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero11.Location = New System.Drawing.Point(35, 181)
        Me.CtrNumero11.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero11.Name = "CtrNumero11"
        Me.CtrNumero11.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.CtrNumero11.Size = New System.Drawing.Size(117, 20)
        Me.CtrNumero11.TabIndex = 103
        '
        'CtrNumero12
        '
        Me.CtrNumero12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero12.Location = New System.Drawing.Point(35, 162)
        Me.CtrNumero12.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero12.Name = "CtrNumero12"
        Me.CtrNumero12.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.CtrNumero12.Size = New System.Drawing.Size(117, 20)
        Me.CtrNumero12.TabIndex = 101
        '
        'CtrNumero13
        '
        Me.CtrNumero13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero13.Location = New System.Drawing.Point(35, 143)
        Me.CtrNumero13.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero13.Name = "CtrNumero13"
        Me.CtrNumero13.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.CtrNumero13.Size = New System.Drawing.Size(90, 20)
        Me.CtrNumero13.TabIndex = 99
        '
        'CtrNumero14
        '
        Me.CtrNumero14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero14.Location = New System.Drawing.Point(35, 225)
        Me.CtrNumero14.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero14.Name = "CtrNumero14"
        Me.CtrNumero14.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.CtrNumero14.Size = New System.Drawing.Size(90, 20)
        Me.CtrNumero14.TabIndex = 97
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(184, 236)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(73, 12)
        Me.Label140.TabIndex = 117
        Me.Label140.Text = "(coeff. Poisson)"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(159, 129)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(106, 12)
        Me.Label141.TabIndex = 108
        Me.Label141.Text = "(angolo di attrito interno)"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(159, 110)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(89, 12)
        Me.Label142.TabIndex = 106
        Me.Label142.Text = "(coesione efficace) "
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(159, 186)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(107, 12)
        Me.Label143.TabIndex = 104
        Me.Label143.Text = "(peso di volume saturo) "
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(159, 167)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(106, 12)
        Me.Label144.TabIndex = 102
        Me.Label144.Text = "(peso di volume secco) "
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.Location = New System.Drawing.Point(159, 148)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(140, 12)
        Me.Label145.TabIndex = 100
        Me.Label145.Text = "(resistenza al taglio non drenata)"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(183, 225)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(76, 12)
        Me.Label146.TabIndex = 98
        Me.Label146.Text = "(modulo di taglio)"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.Location = New System.Drawing.Point(8, 70)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(33, 14)
        Me.Label147.TabIndex = 95
        Me.Label147.Text = "tipo ="
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(9, 46)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(145, 21)
        Me.TextBox3.TabIndex = 94
        Me.TextBox3.Text = "nome del tipo di terreno"
        '
        'ComboBox14
        '
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Items.AddRange(New Object() {"coesivo", "non coesivo", "roccia"})
        Me.ComboBox14.Location = New System.Drawing.Point(43, 66)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(111, 22)
        Me.ComboBox14.TabIndex = 93
        '
        'ComboBox15
        '
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(7, 11)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(91, 22)
        Me.ComboBox15.TabIndex = 90
        Me.ComboBox15.Text = "Terreno 1"
        '
        'CtrMiniCad2
        '
        Me.CtrMiniCad2.BackColor = System.Drawing.Color.White
        Me.CtrMiniCad2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrMiniCad2.CadNodiDistanza = 15
        Me.CtrMiniCad2.CadSoloLimitiTZ = False
        Me.CtrMiniCad2.CadTrappolaDistanza = 15
        Me.CtrMiniCad2.Location = New System.Drawing.Point(186, 11)
        Me.CtrMiniCad2.Name = "CtrMiniCad2"
        Me.CtrMiniCad2.Size = New System.Drawing.Size(89, 81)
        Me.CtrMiniCad2.TabIndex = 49
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.Location = New System.Drawing.Point(4, 188)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(45, 15)
        Me.Label148.TabIndex = 72
        Me.Label148.Text = "Strati :"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.Location = New System.Drawing.Point(231, 148)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(77, 24)
        Me.Label149.TabIndex = 71
        Me.Label149.Text = "(aggiungi/elimina " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vertici profilo)"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.Location = New System.Drawing.Point(66, 148)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(77, 24)
        Me.Label150.TabIndex = 68
        Me.Label150.Text = "(aggiungi/elimina " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vertici profilo)"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.Location = New System.Drawing.Point(170, 12)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(149, 15)
        Me.Label151.TabIndex = 65
        Me.Label151.Text = "Contorno profilo di valle :"
        '
        'CtrGriStringhe3
        '
        Me.CtrGriStringhe3.AutoScroll = True
        Me.CtrGriStringhe3.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.CtrGriStringhe3.BackColor = System.Drawing.SystemColors.Window
        Me.CtrGriStringhe3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrGriStringhe3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtrGriStringhe3.GriTitoloColLar = 20
        Me.CtrGriStringhe3.Location = New System.Drawing.Point(174, 31)
        Me.CtrGriStringhe3.Name = "CtrGriStringhe3"
        Me.CtrGriStringhe3.Size = New System.Drawing.Size(142, 117)
        Me.CtrGriStringhe3.TabIndex = 64
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.Location = New System.Drawing.Point(4, 12)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(158, 15)
        Me.Label152.TabIndex = 63
        Me.Label152.Text = "Contorno profilo di monte :"
        '
        'CtrGriStringhe4
        '
        Me.CtrGriStringhe4.AutoScroll = True
        Me.CtrGriStringhe4.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.CtrGriStringhe4.BackColor = System.Drawing.SystemColors.Window
        Me.CtrGriStringhe4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrGriStringhe4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtrGriStringhe4.GriTitoloColLar = 20
        Me.CtrGriStringhe4.Location = New System.Drawing.Point(10, 31)
        Me.CtrGriStringhe4.Name = "CtrGriStringhe4"
        Me.CtrGriStringhe4.Size = New System.Drawing.Size(142, 117)
        Me.CtrGriStringhe4.TabIndex = 0
        '
        'Panel14
        '
        Me.Panel14.BackgroundImage = CType(resources.GetObject("Panel14.BackgroundImage"), System.Drawing.Image)
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label153)
        Me.Panel14.Controls.Add(Me.Label154)
        Me.Panel14.Controls.Add(Me.ComboBox16)
        Me.Panel14.Controls.Add(Me.Label155)
        Me.Panel14.Controls.Add(Me.Label156)
        Me.Panel14.Controls.Add(Me.CtrNumero15)
        Me.Panel14.Controls.Add(Me.TextBox4)
        Me.Panel14.Controls.Add(Me.Label157)
        Me.Panel14.Controls.Add(Me.CtrNumero16)
        Me.Panel14.Controls.Add(Me.Label158)
        Me.Panel14.Location = New System.Drawing.Point(4, 218)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(317, 201)
        Me.Panel14.TabIndex = 2
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.Location = New System.Drawing.Point(138, 82)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(137, 12)
        Me.Label153.TabIndex = 113
        Me.Label153.Text = "(nome dello terreno dello strato)"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.Location = New System.Drawing.Point(4, 80)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(34, 14)
    End Sub
End Class
