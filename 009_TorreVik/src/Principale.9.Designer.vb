Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        CtrPanTendina_opz11.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        CtrPanTendina_opz11.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        CtrPanTendina_opz11.PanColoreSfondoTitolo0 = System.Drawing.Color.CornflowerBlue
        CtrPanTendina_opz11.PanColoreSfondoTitolo1 = System.Drawing.Color.AliceBlue
        CtrPanTendina_opz11.PanColoreTestoTitolo = System.Drawing.Color.Black
        CtrPanTendina_opz11.PanImmagine = Nothing
        CtrPanTendina_opz11.PanTitolo = "  Opzioni Geometriche di Calcolo"
        Me.CtrPanTendina_opz11.Size = New System.Drawing.Size(318, 193)
        Me.CtrPanTendina_opz11.TabIndex = 5
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel1.Controls.Add(Me.p_modulo)
        Me.Panel1.Controls.Add(Me.rb_opz_mod_pers)
        Me.Panel1.Controls.Add(Me.rb_opz_mod_tg)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(316, 171)
        Me.Panel1.TabIndex = 2
        '
        'p_modulo
        '
        Me.p_modulo.BackColor = System.Drawing.Color.Transparent
        Me.p_modulo.Controls.Add(Me.Label42)
        Me.p_modulo.Controls.Add(Me.Label43)
        Me.p_modulo.Controls.Add(Me.c_muro_intmod_val)
        Me.p_modulo.Controls.Add(Me.lb_attenzione)
        Me.p_modulo.Location = New System.Drawing.Point(22, 36)
        Me.p_modulo.Name = "p_modulo"
        Me.p_modulo.Size = New System.Drawing.Size(158, 43)
        Me.p_modulo.TabIndex = 2
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(5, 3)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(82, 12)
        Me.Label42.TabIndex = 54
        Me.Label42.Text = "(interasse modulo)"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(10, 22)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(19, 14)
        Me.Label43.TabIndex = 53
        Me.Label43.Text = "I ="
        '
        'c_muro_intmod_val
        '
        Me.c_muro_intmod_val.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_intmod_val.ForeColor = System.Drawing.Color.Black
        Me.c_muro_intmod_val.Location = New System.Drawing.Point(30, 19)
        Me.c_muro_intmod_val.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_intmod_val.Name = "c_muro_intmod_val"
        Me.c_muro_intmod_val.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Spessore, 1.0R)
        Me.c_muro_intmod_val.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -1, MideVan.UMis.OpzTestoNumero.TipoNotazione.Fissa)
        Me.c_muro_intmod_val.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SegnalaSempre
        Me.c_muro_intmod_val.NumValore = 100.0R
        Me.c_muro_intmod_val.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_intmod_val.TabIndex = 52
        '
        'lb_attenzione
        '
        Me.lb_attenzione.AutoSize = True
        Me.lb_attenzione.BackColor = System.Drawing.Color.Ivory
        Me.lb_attenzione.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_attenzione.ForeColor = System.Drawing.Color.Red
        Me.lb_attenzione.Image = CType(resources.GetObject("lb_attenzione.Image"), System.Drawing.Image)
        Me.lb_attenzione.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb_attenzione.Location = New System.Drawing.Point(90, 3)
        Me.lb_attenzione.Name = "lb_attenzione"
        Me.lb_attenzione.Size = New System.Drawing.Size(62, 36)
        Me.lb_attenzione.TabIndex = 55
        Me.lb_attenzione.Text = "ATTENZIONE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   elementi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "compenetrati!"
        Me.lb_attenzione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lb_attenzione.Visible = False
        '
        'rb_opz_mod_pers
        '
        Me.rb_opz_mod_pers.AutoSize = True
        Me.rb_opz_mod_pers.BackColor = System.Drawing.Color.Transparent
        Me.rb_opz_mod_pers.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_opz_mod_pers.Location = New System.Drawing.Point(8, 20)
        Me.rb_opz_mod_pers.Name = "rb_opz_mod_pers"
        Me.rb_opz_mod_pers.Size = New System.Drawing.Size(154, 18)
        Me.rb_opz_mod_pers.TabIndex = 64
        Me.rb_opz_mod_pers.Text = "specifica modulo di calcolo"
        Me.rb_opz_mod_pers.UseVisualStyleBackColor = False
        '
        'rb_opz_mod_tg
        '
        Me.rb_opz_mod_tg.AutoSize = True
        Me.rb_opz_mod_tg.BackColor = System.Drawing.Color.Transparent
        Me.rb_opz_mod_tg.Checked = True
        Me.rb_opz_mod_tg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_opz_mod_tg.Location = New System.Drawing.Point(8, 3)
        Me.rb_opz_mod_tg.Name = "rb_opz_mod_tg"
        Me.rb_opz_mod_tg.Size = New System.Drawing.Size(156, 18)
        Me.rb_opz_mod_tg.TabIndex = 63
        Me.rb_opz_mod_tg.TabStop = True
        Me.rb_opz_mod_tg.Text = "considera elementi tangenti"
        Me.rb_opz_mod_tg.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.p_numero)
        Me.Panel5.Controls.Add(Me.rb_opz_num_uno)
        Me.Panel5.Controls.Add(Me.rb_opz_num_molti)
        Me.Panel5.Location = New System.Drawing.Point(6, 87)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(193, 79)
        Me.Panel5.TabIndex = 4
        '
        'p_numero
        '
        Me.p_numero.Controls.Add(Me.Label8)
        Me.p_numero.Controls.Add(Me.c_muro_intmod_nv)
        Me.p_numero.Controls.Add(Me.Label9)
        Me.p_numero.Controls.Add(Me.p_c_meno)
        Me.p_numero.Controls.Add(Me.p_c_piu)
        Me.p_numero.Location = New System.Drawing.Point(17, 36)
        Me.p_numero.Name = "p_numero"
        Me.p_numero.Size = New System.Drawing.Size(170, 43)
        Me.p_numero.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 12)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "(numero elementi visualizzati)"
        '
        'c_muro_intmod_nv
        '
        Me.c_muro_intmod_nv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_intmod_nv.ForeColor = System.Drawing.Color.Black
        Me.c_muro_intmod_nv.Location = New System.Drawing.Point(38, 20)
        Me.c_muro_intmod_nv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_intmod_nv.Name = "c_muro_intmod_nv"
        Me.c_muro_intmod_nv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Numero, MideVan.UMis.TipoDimensione.Spessore, 1.0R)
        Me.c_muro_intmod_nv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SegnalaSempre
        Me.c_muro_intmod_nv.NumValore = 3.0R
        Me.c_muro_intmod_nv.Size = New System.Drawing.Size(27, 20)
        Me.c_muro_intmod_nv.TabIndex = 55
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 14)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "n° ="
        '
        'p_c_meno
        '
        Me.p_c_meno.BackgroundImage = CType(resources.GetObject("p_c_meno.BackgroundImage"), System.Drawing.Image)
        Me.p_c_meno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.p_c_meno.Location = New System.Drawing.Point(63, 30)
        Me.p_c_meno.Name = "p_c_meno"
        Me.p_c_meno.Size = New System.Drawing.Size(18, 10)
        Me.p_c_meno.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.p_c_meno, "caso di carico precedente")
        '
        'p_c_piu
        '
        Me.p_c_piu.BackgroundImage = CType(resources.GetObject("p_c_piu.BackgroundImage"), System.Drawing.Image)
        Me.p_c_piu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.p_c_piu.Location = New System.Drawing.Point(63, 20)
        Me.p_c_piu.Name = "p_c_piu"
        Me.p_c_piu.Size = New System.Drawing.Size(18, 10)
        Me.p_c_piu.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.p_c_piu, "caso di carico successivo")
        '
        'rb_opz_num_uno
        '
        Me.rb_opz_num_uno.AutoSize = True
        Me.rb_opz_num_uno.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_opz_num_uno.Location = New System.Drawing.Point(3, 3)
        Me.rb_opz_num_uno.Name = "rb_opz_num_uno"
        Me.rb_opz_num_uno.Size = New System.Drawing.Size(147, 18)
        Me.rb_opz_num_uno.TabIndex = 67
        Me.rb_opz_num_uno.Text = "visualizza singolo modulo"
        Me.rb_opz_num_uno.UseVisualStyleBackColor = True
        '
        'rb_opz_num_molti
        '
        Me.rb_opz_num_molti.AutoSize = True
        Me.rb_opz_num_molti.Checked = True
        Me.rb_opz_num_molti.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_opz_num_molti.Location = New System.Drawing.Point(3, 20)
        Me.rb_opz_num_molti.Name = "rb_opz_num_molti"
        Me.rb_opz_num_molti.Size = New System.Drawing.Size(123, 18)
        Me.rb_opz_num_molti.TabIndex = 68
        Me.rb_opz_num_molti.TabStop = True
        Me.rb_opz_num_molti.Text = "visualizza più moduli"
        Me.rb_opz_num_molti.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel9.Location = New System.Drawing.Point(155, 10)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(144, 115)
        Me.Panel9.TabIndex = 2
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ico_muro.gif")
        Me.ImageList1.Images.SetKeyName(1, "ico_mens.gif")
        Me.ImageList1.Images.SetKeyName(2, "ico_dente.gif")
        Me.ImageList1.Images.SetKeyName(3, "ico_ctrf.gif")
        Me.ImageList1.Images.SetKeyName(4, "ico_pali.gif")
        Me.ImageList1.Images.SetKeyName(5, "ico_tirt.gif")
        Me.ImageList1.Images.SetKeyName(6, "ico_car.gif")
        Me.ImageList1.Images.SetKeyName(7, "ico_ter.gif")
        Me.ImageList1.Images.SetKeyName(8, "att_Falda.gif")
        Me.ImageList1.Images.SetKeyName(9, "gear_.gif")
        Me.ImageList1.Images.SetKeyName(10, "gear_view_.gif")
        Me.ImageList1.Images.SetKeyName(11, "view.png")
        Me.ImageList1.Images.SetKeyName(12, "ferri_vis.gif")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.DatiToolStripMenuItem, Me.AzioniToolStripMenuItem, Me.FerriToolStripMenuItem, Me.CalcoloToolStripMenuItem, Me.MacroToolStripMenuItem, Me.OpzioniToolStripMenuItem, Me.InfoToolStripMenuItem, Me.AiutoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1124, 24)
        Me.MenuStrip1.TabIndex = 18
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoToolStripMenuItem, Me.ApriToolStripMenuItem, Me.SalvaToolStripMenuItem, Me.SalvaConNomeToolStripMenuItem, Me.EsportaImmagineToolStripMenuItem, Me.SalvaDXFToolStripMenuItem1, Me.ChiudiFunzioneESCToolStripMenuItem, Me.ToolStripSeparator22, Me.ImportaEsportaToolStripMenuItem, Me.ToolStripSeparator1, Me.EsciToolStripMenuItem, Me.ToolStripSeparator2})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NuovoToolStripMenuItem
        '
        Me.NuovoToolStripMenuItem.Image = CType(resources.GetObject("NuovoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NuovoToolStripMenuItem.Name = "NuovoToolStripMenuItem"
        Me.NuovoToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.NuovoToolStripMenuItem.Text = "Nuovo"
        '
        'ApriToolStripMenuItem
        '
        Me.ApriToolStripMenuItem.Image = CType(resources.GetObject("ApriToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ApriToolStripMenuItem.Name = "ApriToolStripMenuItem"
        Me.ApriToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ApriToolStripMenuItem.Text = "Apri"
        '
        'SalvaToolStripMenuItem
        '
        Me.SalvaToolStripMenuItem.Image = CType(resources.GetObject("SalvaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvaToolStripMenuItem.Name = "SalvaToolStripMenuItem"
        Me.SalvaToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.SalvaToolStripMenuItem.Text = "Salva"
        '
        'SalvaConNomeToolStripMenuItem
        '
        Me.SalvaConNomeToolStripMenuItem.Image = CType(resources.GetObject("SalvaConNomeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvaConNomeToolStripMenuItem.Name = "SalvaConNomeToolStripMenuItem"
        Me.SalvaConNomeToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.SalvaConNomeToolStripMenuItem.Text = "Salva con Nome"
        '
        'EsportaImmagineToolStripMenuItem
        '
        Me.EsportaImmagineToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsportaToolStripMenuItem, Me.CopiaToolStripMenuItem})
        Me.EsportaImmagineToolStripMenuItem.Image = CType(resources.GetObject("EsportaImmagineToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsportaImmagineToolStripMenuItem.Name = "EsportaImmagineToolStripMenuItem"
        Me.EsportaImmagineToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.EsportaImmagineToolStripMenuItem.Text = "Immagine"
        '
        'EsportaToolStripMenuItem
        '
        Me.EsportaToolStripMenuItem.Name = "EsportaToolStripMenuItem"
        Me.EsportaToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.EsportaToolStripMenuItem.Text = "Salva"
        '
        'CopiaToolStripMenuItem
        '
        Me.CopiaToolStripMenuItem.Name = "CopiaToolStripMenuItem"
        Me.CopiaToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.CopiaToolStripMenuItem.Text = "Copia"
        '
        'SalvaDXFToolStripMenuItem1
        '
        Me.SalvaDXFToolStripMenuItem1.Image = CType(resources.GetObject("SalvaDXFToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SalvaDXFToolStripMenuItem1.Name = "SalvaDXFToolStripMenuItem1"
        Me.SalvaDXFToolStripMenuItem1.Size = New System.Drawing.Size(187, 22)
        Me.SalvaDXFToolStripMenuItem1.Text = "Salva DXF"
        '
        'ChiudiFunzioneESCToolStripMenuItem
        '
        Me.ChiudiFunzioneESCToolStripMenuItem.Image = CType(resources.GetObject("ChiudiFunzioneESCToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChiudiFunzioneESCToolStripMenuItem.Name = "ChiudiFunzioneESCToolStripMenuItem"
        Me.ChiudiFunzioneESCToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ChiudiFunzioneESCToolStripMenuItem.Text = "Annulla Funzione - ESC"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(184, 6)
        '
        'ImportaEsportaToolStripMenuItem
        '
        Me.ImportaEsportaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StratigrafiaToolStripMenuItem, Me.ISPalificateToolStripMenuItem, Me.Dolmen3DToolStripMenuItem})
        Me.ImportaEsportaToolStripMenuItem.Image = CType(resources.GetObject("ImportaEsportaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImportaEsportaToolStripMenuItem.Name = "ImportaEsportaToolStripMenuItem"
        Me.ImportaEsportaToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ImportaEsportaToolStripMenuItem.Text = "Importa / Esporta"
        '
        'StratigrafiaToolStripMenuItem
        '
        Me.StratigrafiaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportaStratigrafiaToolStripMenuItem, Me.EsportaStratigrafiaToolStripMenuItem})
        Me.StratigrafiaToolStripMenuItem.Image = CType(resources.GetObject("StratigrafiaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StratigrafiaToolStripMenuItem.Name = "StratigrafiaToolStripMenuItem"
        Me.StratigrafiaToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.StratigrafiaToolStripMenuItem.Text = "Stratigrafia"
        '
        'ImportaStratigrafiaToolStripMenuItem
        '
        Me.ImportaStratigrafiaToolStripMenuItem.Image = CType(resources.GetObject("ImportaStratigrafiaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImportaStratigrafiaToolStripMenuItem.Name = "ImportaStratigrafiaToolStripMenuItem"
        Me.ImportaStratigrafiaToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ImportaStratigrafiaToolStripMenuItem.Text = "Importa Stratigrafia"
        '
        'EsportaStratigrafiaToolStripMenuItem
        '
        Me.EsportaStratigrafiaToolStripMenuItem.Image = CType(resources.GetObject("EsportaStratigrafiaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsportaStratigrafiaToolStripMenuItem.Name = "EsportaStratigrafiaToolStripMenuItem"
        Me.EsportaStratigrafiaToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.EsportaStratigrafiaToolStripMenuItem.Text = "Esporta Stratigrafia"
        '
        'ISPalificateToolStripMenuItem
        '
        Me.ISPalificateToolStripMenuItem.Image = CType(resources.GetObject("ISPalificateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ISPalificateToolStripMenuItem.Name = "ISPalificateToolStripMenuItem"
        Me.ISPalificateToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ISPalificateToolStripMenuItem.Text = "IS Palificate"
        '
        'Dolmen3DToolStripMenuItem
        '
        Me.Dolmen3DToolStripMenuItem.Image = CType(resources.GetObject("Dolmen3DToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Dolmen3DToolStripMenuItem.Name = "Dolmen3DToolStripMenuItem"
        Me.Dolmen3DToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.Dolmen3DToolStripMenuItem.Text = "Dolmen 3D"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Image = CType(resources.GetObject("EsciToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsciToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.EsciToolStripMenuItem.Text = "Esci"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(184, 6)
        '
        'DatiToolStripMenuItem
        '
        Me.DatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatiGeneraliToolStripMenuItem, Me.ToolStripSeparator16, Me.NormativaToolStripMenuItem, Me.MaterialiToolStripMenuItem, Me.StabilitàPendioToolStripMenuItem, Me.SismaToolStripMenuItem, Me.CasiDiCaricoToolStripMenuItem, Me.ToolStripSeparator17, Me.SchemiArmaturaToolStripMenuItem, Me.StaffexTaglioContraffortiToolStripMenuItem, Me.ArmDiFissaggioToolStripMenuItem, Me.SezioniToolStripMenuItem})
        Me.DatiToolStripMenuItem.Name = "DatiToolStripMenuItem"
        Me.DatiToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.DatiToolStripMenuItem.Text = "Dati"
        '
        'DatiGeneraliToolStripMenuItem
        '
        Me.DatiGeneraliToolStripMenuItem.Image = CType(resources.GetObject("DatiGeneraliToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DatiGeneraliToolStripMenuItem.Name = "DatiGeneraliToolStripMenuItem"
        Me.DatiGeneraliToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.DatiGeneraliToolStripMenuItem.Text = "Dati Generali"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(202, 6)
        '
        'NormativaToolStripMenuItem
        '
        Me.NormativaToolStripMenuItem.Image = CType(resources.GetObject("NormativaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NormativaToolStripMenuItem.Name = "NormativaToolStripMenuItem"
        Me.NormativaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NormativaToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.NormativaToolStripMenuItem.Text = "Normativa"
        '
        'MaterialiToolStripMenuItem
        '
        Me.MaterialiToolStripMenuItem.Image = CType(resources.GetObject("MaterialiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MaterialiToolStripMenuItem.Name = "MaterialiToolStripMenuItem"
        Me.MaterialiToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MaterialiToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.MaterialiToolStripMenuItem.Text = "Materiali"
        '
        'StabilitàPendioToolStripMenuItem
        '
        Me.StabilitàPendioToolStripMenuItem.Image = CType(resources.GetObject("StabilitàPendioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StabilitàPendioToolStripMenuItem.Name = "StabilitàPendioToolStripMenuItem"
        Me.StabilitàPendioToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.StabilitàPendioToolStripMenuItem.Text = "Stabilità Globale"
        '
        'SismaToolStripMenuItem
        '
        Me.SismaToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SismaToolStripMenuItem.Image = CType(resources.GetObject("SismaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SismaToolStripMenuItem.Name = "SismaToolStripMenuItem"
        Me.SismaToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SismaToolStripMenuItem.Text = "Sisma"
        '
        'CasiDiCaricoToolStripMenuItem
        '
        Me.CasiDiCaricoToolStripMenuItem.Image = CType(resources.GetObject("CasiDiCaricoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CasiDiCaricoToolStripMenuItem.Name = "CasiDiCaricoToolStripMenuItem"
        Me.CasiDiCaricoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.CasiDiCaricoToolStripMenuItem.Text = "Casi di Carico"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(202, 6)
        '
        'SchemiArmaturaToolStripMenuItem
        '
        Me.SchemiArmaturaToolStripMenuItem.Image = CType(resources.GetObject("SchemiArmaturaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SchemiArmaturaToolStripMenuItem.Name = "SchemiArmaturaToolStripMenuItem"
        Me.SchemiArmaturaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.SchemiArmaturaToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SchemiArmaturaToolStripMenuItem.Text = "Schemi Armatura "
        '
        'StaffexTaglioContraffortiToolStripMenuItem
        '
        Me.StaffexTaglioContraffortiToolStripMenuItem.Image = CType(resources.GetObject("StaffexTaglioContraffortiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StaffexTaglioContraffortiToolStripMenuItem.Name = "StaffexTaglioContraffortiToolStripMenuItem"
        Me.StaffexTaglioContraffortiToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.StaffexTaglioContraffortiToolStripMenuItem.Text = "Arm. Longitudinale e Staffe"
        '
        'ArmDiFissaggioToolStripMenuItem
        '
        Me.ArmDiFissaggioToolStripMenuItem.Image = CType(resources.GetObject("ArmDiFissaggioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ArmDiFissaggioToolStripMenuItem.Name = "ArmDiFissaggioToolStripMenuItem"
        Me.ArmDiFissaggioToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ArmDiFissaggioToolStripMenuItem.Text = "Arm. di Fissaggio"
        '
        'SezioniToolStripMenuItem
        '
        Me.SezioniToolStripMenuItem.Image = CType(resources.GetObject("SezioniToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SezioniToolStripMenuItem.Name = "SezioniToolStripMenuItem"
        Me.SezioniToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SezioniToolStripMenuItem.Text = "Sezioni"
        '
        'AzioniToolStripMenuItem
        '
        Me.AzioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeometriaMuroToolStripMenuItem, Me.ArmaturaToolStripMenuItem, Me.TerrenoToolStripMenuItem})
        Me.AzioniToolStripMenuItem.Name = "AzioniToolStripMenuItem"
        Me.AzioniToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.AzioniToolStripMenuItem.Text = "Operazioni"
        '
        'GeometriaMuroToolStripMenuItem
        '
        Me.GeometriaMuroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpaccaConcioAQuotaToolStripMenuItem1, Me.AllargaToolStripMenuItem, Me.RidefinisciToolStripMenuItem})
        Me.GeometriaMuroToolStripMenuItem.Image = CType(resources.GetObject("GeometriaMuroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GeometriaMuroToolStripMenuItem.Name = "GeometriaMuroToolStripMenuItem"
        Me.GeometriaMuroToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.GeometriaMuroToolStripMenuItem.Text = "Geometria Muro"
        '
        'SpaccaConcioAQuotaToolStripMenuItem1
        '
        Me.SpaccaConcioAQuotaToolStripMenuItem1.Image = CType(resources.GetObject("SpaccaConcioAQuotaToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SpaccaConcioAQuotaToolStripMenuItem1.Name = "SpaccaConcioAQuotaToolStripMenuItem1"
        Me.SpaccaConcioAQuotaToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.SpaccaConcioAQuotaToolStripMenuItem1.Size = New System.Drawing.Size(250, 22)
        Me.SpaccaConcioAQuotaToolStripMenuItem1.Text = """Spacca"" Concio a quota..."
        '
        'AllargaToolStripMenuItem
        '
        Me.AllargaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InteroConcioToolStripMenuItem, Me.InteroMuroToolStripMenuItem})
        Me.AllargaToolStripMenuItem.Image = CType(resources.GetObject("AllargaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AllargaToolStripMenuItem.Name = "AllargaToolStripMenuItem"
        Me.AllargaToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.AllargaToolStripMenuItem.Text = "Allarga..."
        '
        'InteroConcioToolStripMenuItem
        '
        Me.InteroConcioToolStripMenuItem.Image = CType(resources.GetObject("InteroConcioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InteroConcioToolStripMenuItem.Name = "InteroConcioToolStripMenuItem"
        Me.InteroConcioToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.InteroConcioToolStripMenuItem.Text = "Concio"
        '
        'InteroMuroToolStripMenuItem
        '
        Me.InteroMuroToolStripMenuItem.Image = CType(resources.GetObject("InteroMuroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InteroMuroToolStripMenuItem.Name = "InteroMuroToolStripMenuItem"
        Me.InteroMuroToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.InteroMuroToolStripMenuItem.Text = "Muro"
        '
        'RidefinisciToolStripMenuItem
        '
        Me.RidefinisciToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LarghezzaSezioneToolStripMenuItem})
        Me.RidefinisciToolStripMenuItem.Name = "RidefinisciToolStripMenuItem"
        Me.RidefinisciToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.RidefinisciToolStripMenuItem.Text = "Ridefinisci..."
        '
        'LarghezzaSezioneToolStripMenuItem
        '
        Me.LarghezzaSezioneToolStripMenuItem.Image = CType(resources.GetObject("LarghezzaSezioneToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LarghezzaSezioneToolStripMenuItem.Name = "LarghezzaSezioneToolStripMenuItem"
        Me.LarghezzaSezioneToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.LarghezzaSezioneToolStripMenuItem.Text = "Larghezza Sezione"
        '
        'ArmaturaToolStripMenuItem
        '
        Me.ArmaturaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllineamentoEsplosiToolStripMenuItem})
        Me.ArmaturaToolStripMenuItem.Name = "ArmaturaToolStripMenuItem"
        Me.ArmaturaToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ArmaturaToolStripMenuItem.Text = "Armatura"
        '
        'AllineamentoEsplosiToolStripMenuItem
        '
        Me.AllineamentoEsplosiToolStripMenuItem.Name = "AllineamentoEsplosiToolStripMenuItem"
        Me.AllineamentoEsplosiToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.AllineamentoEsplosiToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.AllineamentoEsplosiToolStripMenuItem.Text = "Allineamento esplosi"
        '
        'TerrenoToolStripMenuItem
        '
        Me.TerrenoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpostamentiProfiliToolStripMenuItem, Me.AggiungiPuntiProfiloToolStripMenuItem})
        Me.TerrenoToolStripMenuItem.Name = "TerrenoToolStripMenuItem"
        Me.TerrenoToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.TerrenoToolStripMenuItem.Text = "Terreno"
        '
        'SpostamentiProfiliToolStripMenuItem
        '
        Me.SpostamentiProfiliToolStripMenuItem.Image = CType(resources.GetObject("SpostamentiProfiliToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpostamentiProfiliToolStripMenuItem.Name = "SpostamentiProfiliToolStripMenuItem"
        Me.SpostamentiProfiliToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.SpostamentiProfiliToolStripMenuItem.Text = "Spostamenti Profili"
        '
        'AggiungiPuntiProfiloToolStripMenuItem
        '
        Me.AggiungiPuntiProfiloToolStripMenuItem.Image = CType(resources.GetObject("AggiungiPuntiProfiloToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AggiungiPuntiProfiloToolStripMenuItem.Name = "AggiungiPuntiProfiloToolStripMenuItem"
        Me.AggiungiPuntiProfiloToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.AggiungiPuntiProfiloToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.AggiungiPuntiProfiloToolStripMenuItem.Text = "Aggiungi  Punti Profilo"
        '
        'FerriToolStripMenuItem
        '
        Me.FerriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator21, Me.ModificaToolStripMenuItem, Me.SpostaToolStripMenuItem1, Me.DuplicaToolStripMenuItem, Me.SpecchiaToolStripMenuItem, Me.CopiaProprietàToolStripMenuItem, Me.EliminaToolStripMenuItem})
        Me.FerriToolStripMenuItem.Name = "FerriToolStripMenuItem"
        Me.FerriToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.FerriToolStripMenuItem.Text = "Ferri"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(116, 6)
        '
        'ModificaToolStripMenuItem
        '
        Me.ModificaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.TuttiIDiametriToolStripMenuItem, Me.TuttiINumeriFerriaModuloToolStripMenuItem})
        Me.ModificaToolStripMenuItem.Name = "ModificaToolStripMenuItem"
        Me.ModificaToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.ModificaToolStripMenuItem.Text = "Modifica"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(214, 22)
        Me.ToolStripMenuItem3.Text = "Lunghezza parziale"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(214, 22)
        Me.ToolStripMenuItem4.Text = "Diametro"
        '
        'TuttiIDiametriToolStripMenuItem
        '
        Me.TuttiIDiametriToolStripMenuItem.Image = CType(resources.GetObject("TuttiIDiametriToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TuttiIDiametriToolStripMenuItem.Name = "TuttiIDiametriToolStripMenuItem"
        Me.TuttiIDiametriToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.TuttiIDiametriToolStripMenuItem.Text = "Tutti i diametri"
        '
        'TuttiINumeriFerriaModuloToolStripMenuItem
        '
        Me.TuttiINumeriFerriaModuloToolStripMenuItem.Image = CType(resources.GetObject("TuttiINumeriFerriaModuloToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TuttiINumeriFerriaModuloToolStripMenuItem.Name = "TuttiINumeriFerriaModuloToolStripMenuItem"
        Me.TuttiINumeriFerriaModuloToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.TuttiINumeriFerriaModuloToolStripMenuItem.Text = "Tutti i numeri ferri (a modulo)"
        '
        'SpostaToolStripMenuItem1
        '
        Me.SpostaToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LungoXToolStripMenuItem, Me.LungoYToolStripMenuItem, Me.FerroToolStripMenuItem})
        Me.SpostaToolStripMenuItem1.Name = "SpostaToolStripMenuItem1"
        Me.SpostaToolStripMenuItem1.Size = New System.Drawing.Size(119, 22)
        Me.SpostaToolStripMenuItem1.Text = "Sposta"
        '
        'LungoXToolStripMenuItem
        '
        Me.LungoXToolStripMenuItem.Image = CType(resources.GetObject("LungoXToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LungoXToolStripMenuItem.Name = "LungoXToolStripMenuItem"
        Me.LungoXToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.LungoXToolStripMenuItem.Text = "Lungo X"
        '
        'LungoYToolStripMenuItem
        '
        Me.LungoYToolStripMenuItem.Image = CType(resources.GetObject("LungoYToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LungoYToolStripMenuItem.Name = "LungoYToolStripMenuItem"
        Me.LungoYToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.LungoYToolStripMenuItem.Text = "Lungo Z"
        '
        'FerroToolStripMenuItem
        '
        Me.FerroToolStripMenuItem.Image = CType(resources.GetObject("FerroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FerroToolStripMenuItem.Name = "FerroToolStripMenuItem"
        Me.FerroToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.FerroToolStripMenuItem.Text = "Ferro"
        '
        'DuplicaToolStripMenuItem
        '
        Me.DuplicaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SingoloFerroToolStripMenuItem})
        Me.DuplicaToolStripMenuItem.Name = "DuplicaToolStripMenuItem"
        Me.DuplicaToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.DuplicaToolStripMenuItem.Text = "Duplica"
        '
        'SingoloFerroToolStripMenuItem
        '
        Me.SingoloFerroToolStripMenuItem.Image = CType(resources.GetObject("SingoloFerroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SingoloFerroToolStripMenuItem.Name = "SingoloFerroToolStripMenuItem"
        Me.SingoloFerroToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SingoloFerroToolStripMenuItem.Text = "Singolo Ferro"
        '
        'SpecchiaToolStripMenuItem
        '
        Me.SpecchiaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrizzontalmenteToolStripMenuItem, Me.VerticalmenteToolStripMenuItem})
        Me.SpecchiaToolStripMenuItem.Name = "SpecchiaToolStripMenuItem"
        Me.SpecchiaToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.SpecchiaToolStripMenuItem.Text = "Specchia"
        '
        'OrizzontalmenteToolStripMenuItem
        '
        Me.OrizzontalmenteToolStripMenuItem.Image = CType(resources.GetObject("OrizzontalmenteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OrizzontalmenteToolStripMenuItem.Name = "OrizzontalmenteToolStripMenuItem"
        Me.OrizzontalmenteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OrizzontalmenteToolStripMenuItem.Text = "Orizzontalmente"
        '
        'VerticalmenteToolStripMenuItem
        '
        Me.VerticalmenteToolStripMenuItem.Image = CType(resources.GetObject("VerticalmenteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerticalmenteToolStripMenuItem.Name = "VerticalmenteToolStripMenuItem"
        Me.VerticalmenteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.VerticalmenteToolStripMenuItem.Text = "Verticalmente"
        '
        'CopiaProprietàToolStripMenuItem
        '
        Me.CopiaProprietàToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiaPropietàToolStripMenuItem})
        Me.CopiaProprietàToolStripMenuItem.Name = "CopiaProprietàToolStripMenuItem"
        Me.CopiaProprietàToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.CopiaProprietàToolStripMenuItem.Text = "Forma"
        '
        'CopiaPropietàToolStripMenuItem
        '
        Me.CopiaPropietàToolStripMenuItem.Image = CType(resources.GetObject("CopiaPropietàToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiaPropietàToolStripMenuItem.Name = "CopiaPropietàToolStripMenuItem"
        Me.CopiaPropietàToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.CopiaPropietàToolStripMenuItem.Text = "Copia Forma Ferro"
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem5})
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.EliminaToolStripMenuItem.Text = "Elimina"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem6.Text = "Tratti Ferro"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem5.Text = "Intero Ferro"
        '
        'CalcoloToolStripMenuItem
        '
        Me.CalcoloToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AvvioAnalisiToolStripMenuItem, Me.ToolStripSeparator14, Me.ToolStripMenuItem2, Me.ToolStripSeparator6, Me.ToolStripMenuItem10, Me.RelazioneDiCalcoloToolStripMenuItem, Me.RelazionePersonalizzataToolStripMenuItem, Me.InfoMuroToolStripMenuItem, Me.ToolStripSeparator19, Me.ToolStripMenuItem1, Me.RiassuntoVerificheToolStripMenuItem})
        Me.CalcoloToolStripMenuItem.Name = "CalcoloToolStripMenuItem"
        Me.CalcoloToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.CalcoloToolStripMenuItem.Text = "Calcolo"
        '
        'AvvioAnalisiToolStripMenuItem
        '
        Me.AvvioAnalisiToolStripMenuItem.Image = CType(resources.GetObject("AvvioAnalisiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AvvioAnalisiToolStripMenuItem.Name = "AvvioAnalisiToolStripMenuItem"
        Me.AvvioAnalisiToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.AvvioAnalisiToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.AvvioAnalisiToolStripMenuItem.Text = "Avvio Analisi"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(253, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem2.Text = "Visualizza Verifica Sezioni"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(253, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem10.Text = "Relazione di Calcolo (Ridotta)"
        '
        'RelazioneDiCalcoloToolStripMenuItem
        '
        Me.RelazioneDiCalcoloToolStripMenuItem.Image = CType(resources.GetObject("RelazioneDiCalcoloToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RelazioneDiCalcoloToolStripMenuItem.Name = "RelazioneDiCalcoloToolStripMenuItem"
        Me.RelazioneDiCalcoloToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.RelazioneDiCalcoloToolStripMenuItem.Text = "Relazione di Calcolo (Completa)"
        '
        'RelazionePersonalizzataToolStripMenuItem
        '
        Me.RelazionePersonalizzataToolStripMenuItem.Image = CType(resources.GetObject("RelazionePersonalizzataToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RelazionePersonalizzataToolStripMenuItem.Name = "RelazionePersonalizzataToolStripMenuItem"
        Me.RelazionePersonalizzataToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.RelazionePersonalizzataToolStripMenuItem.Text = "Relazione personalizzata"
        '
        'InfoMuroToolStripMenuItem
        '
        Me.InfoMuroToolStripMenuItem.Image = CType(resources.GetObject("InfoMuroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InfoMuroToolStripMenuItem.Name = "InfoMuroToolStripMenuItem"
        Me.InfoMuroToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.InfoMuroToolStripMenuItem.Text = "Info Muro"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(253, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem1.Text = "Relazione Cap.Portante/ Scivolamento"
        '
        'RiassuntoVerificheToolStripMenuItem
        '
        Me.RiassuntoVerificheToolStripMenuItem.Image = CType(resources.GetObject("RiassuntoVerificheToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RiassuntoVerificheToolStripMenuItem.Name = "RiassuntoVerificheToolStripMenuItem"
        Me.RiassuntoVerificheToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.RiassuntoVerificheToolStripMenuItem.Text = "Relazione Portata Palo"
        '
        'MacroToolStripMenuItem
        '
        Me.MacroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreazioneAutomaticaTipoMuroToolStripMenuItem, Me.CreazioneAutomaticaTerrenoToolStripMenuItem, Me.AsdToolStripMenuItem, Me.ToolStripSeparator29, Me.ToolStripMenuItem9})
        Me.MacroToolStripMenuItem.Name = "MacroToolStripMenuItem"
        Me.MacroToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.MacroToolStripMenuItem.Text = "Macro"
        '
        'CreazioneAutomaticaTipoMuroToolStripMenuItem
        '
        Me.CreazioneAutomaticaTipoMuroToolStripMenuItem.Image = CType(resources.GetObject("CreazioneAutomaticaTipoMuroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreazioneAutomaticaTipoMuroToolStripMenuItem.Name = "CreazioneAutomaticaTipoMuroToolStripMenuItem"
        Me.CreazioneAutomaticaTipoMuroToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CreazioneAutomaticaTipoMuroToolStripMenuItem.Text = "Creazione automatica Tipo Muro"
        '
        'CreazioneAutomaticaTerrenoToolStripMenuItem
        '
        Me.CreazioneAutomaticaTerrenoToolStripMenuItem.Image = CType(resources.GetObject("CreazioneAutomaticaTerrenoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreazioneAutomaticaTerrenoToolStripMenuItem.Name = "CreazioneAutomaticaTerrenoToolStripMenuItem"
        Me.CreazioneAutomaticaTerrenoToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CreazioneAutomaticaTerrenoToolStripMenuItem.Text = "Creazione automatica Terreno"
        '
        'AsdToolStripMenuItem
        '
        Me.AsdToolStripMenuItem.Enabled = False
        Me.AsdToolStripMenuItem.Name = "AsdToolStripMenuItem"
        Me.AsdToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.AsdToolStripMenuItem.Text = "Creazione automatica Ferri"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(225, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = CType(resources.GetObject("ToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(228, 22)
        Me.ToolStripMenuItem9.Text = "Muro ""di cantina"""
        '
        'OpzioniToolStripMenuItem
        '
        Me.OpzioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneraliToolStripMenuItem, Me.DisegniToolStripMenuItem, Me.RelazioneToolStripMenuItem2, Me.AltreOpzioniToolStripMenuItem})
        Me.OpzioniToolStripMenuItem.Name = "OpzioniToolStripMenuItem"
        Me.OpzioniToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.OpzioniToolStripMenuItem.Text = "Opzioni"
        '
        'GeneraliToolStripMenuItem
        '
        Me.GeneraliToolStripMenuItem.Name = "GeneraliToolStripMenuItem"
        Me.GeneraliToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.GeneraliToolStripMenuItem.Text = "Generali"
        '
        'DisegniToolStripMenuItem
        '
        Me.DisegniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RidisegnaToolStripMenuItem1})
        Me.DisegniToolStripMenuItem.Name = "DisegniToolStripMenuItem"
        Me.DisegniToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.DisegniToolStripMenuItem.Text = "Disegni"
        '
        'RidisegnaToolStripMenuItem1
        '
        Me.RidisegnaToolStripMenuItem1.Name = "RidisegnaToolStripMenuItem1"
    End Sub

End Class
