Option Strict Off
Imports MideVan
Imports MideVan.UMis
Imports MideVan.Base

Imports MideVan.Cmn
Imports MideVan.Gms

Imports MideVan.ModEv
Imports MideVan.ModCond


Imports MideVan.ModGeo
Imports MideVan.ModMI

Imports MideVan.lnkPCSez
Imports MideVan.Calcolo3D

Partial Public Class Principale
    Inherits System.Windows.Forms.Form



    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart12()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'cad_prova_elv
        '
        Me.cad_prova_elv.Size = New System.Drawing.Size(290, 277)
        Me.cad_prova_elv.TabIndex = 2
        '
        'menu_sez_elev
        '
        Me.menu_sez_elev.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RidisegnaToolStripMenuItem2, Me.ToolStripSeparator27, Me.SalvajpgToolStripMenuItem, Me.SalvadxfToolStripMenuItem, Me.ToolStripSeparator24, Me.ToolStripTextBox1, Me.ToolStripComboBox1, Me.ToolStripSeparator23, Me.ToolStripTextBox2, Me.ToolStripComboBox2})
        Me.menu_sez_elev.Name = "menu_sez_elev"
        Me.menu_sez_elev.Size = New System.Drawing.Size(161, 192)
        '
        'RidisegnaToolStripMenuItem2
        '
        Me.RidisegnaToolStripMenuItem2.Image = CType(resources.GetObject("RidisegnaToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.RidisegnaToolStripMenuItem2.Name = "RidisegnaToolStripMenuItem2"
        Me.RidisegnaToolStripMenuItem2.Size = New System.Drawing.Size(160, 22)
        Me.RidisegnaToolStripMenuItem2.Text = "Ridisegna"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(157, 6)
        '
        'SalvajpgToolStripMenuItem
        '
        Me.SalvajpgToolStripMenuItem.Image = CType(resources.GetObject("SalvajpgToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvajpgToolStripMenuItem.Name = "SalvajpgToolStripMenuItem"
        Me.SalvajpgToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.SalvajpgToolStripMenuItem.Text = "Salva .jpg"
        '
        'SalvadxfToolStripMenuItem
        '
        Me.SalvadxfToolStripMenuItem.Image = CType(resources.GetObject("SalvadxfToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvadxfToolStripMenuItem.Name = "SalvadxfToolStripMenuItem"
        Me.SalvadxfToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.SalvadxfToolStripMenuItem.Text = "Salva .dxf"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.ReadOnly = True
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 23)
        Me.ToolStripTextBox1.Text = "evidenzia gruppi :"
        Me.ToolStripTextBox1.ToolTipText = "evidenzia o meno i singoli ferri con il colore del gruppo di appartenenza"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.AutoSize = False
        Me.ToolStripComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"SI", "NO"})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(40, 23)
        Me.ToolStripComboBox1.ToolTipText = "evidenzia o meno i singoli ferri con il colore del gruppo di appartenenza"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.ReadOnly = True
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(100, 23)
        Me.ToolStripTextBox2.Text = "mostra tutti i ferri :"
        Me.ToolStripTextBox2.ToolTipText = "mostra i ferri per la loro intera lunghezza o solo per la lunghezza usata nel cal" & _
    "colo"
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.AutoSize = False
        Me.ToolStripComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox2.Items.AddRange(New Object() {"SI", "NO"})
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(40, 23)
        Me.ToolStripComboBox2.ToolTipText = "mostra i ferri per la loro intera lunghezza o solo per la lunghezza usata nel cal" & _
    "colo"
        '
        'Button27
        '
        Me.Button27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button27.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Image = CType(resources.GetObject("Button27.Image"), System.Drawing.Image)
        Me.Button27.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button27.Location = New System.Drawing.Point(86, 10)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(25, 25)
        Me.Button27.TabIndex = 175
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Button39
        '
        Me.Button39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button39.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.Image = CType(resources.GetObject("Button39.Image"), System.Drawing.Image)
        Me.Button39.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button39.Location = New System.Drawing.Point(166, 10)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(25, 25)
        Me.Button39.TabIndex = 174
        Me.Button39.UseVisualStyleBackColor = False
        '
        'c_prova
        '
        Me.c_prova.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_prova.ForeColor = System.Drawing.Color.Black
        Me.c_prova.Location = New System.Drawing.Point(111, 13)
        Me.c_prova.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_prova.Name = "c_prova"
        Me.c_prova.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_prova.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.VerdeSeVuoto
        Me.c_prova.Size = New System.Drawing.Size(55, 20)
        Me.c_prova.TabIndex = 172
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.White
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel30.Controls.Add(Me.cad_prova)
        Me.Panel30.Location = New System.Drawing.Point(6, 360)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(334, 232)
        Me.Panel30.TabIndex = 171
        '
        'cad_prova
        '
        Me.cad_prova.AllowDrop = True
        Me.cad_prova.BackColor = System.Drawing.Color.White
        Me.cad_prova.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cad_prova.CadMarginiColoreSfondo = System.Drawing.SystemColors.ControlLight
        Me.cad_prova.CadMarginiPixel = 15
        Me.cad_prova.CadModoMargini = MideVan.CtrMiniCad.ModoMargini.ManualeFisicoChiusi
        Me.cad_prova.CadNodiDistanza = 15
        Me.cad_prova.CadSoloLimitiTZ = False
        Me.cad_prova.CadTrappolaDistanza = 15
        Me.cad_prova.ContextMenuStrip = Me.menu_sez_fond
        Me.cad_prova.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cad_prova.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cad_prova.Location = New System.Drawing.Point(0, 0)
        Me.cad_prova.Margin = New System.Windows.Forms.Padding(4)
        Me.cad_prova.Name = "cad_prova"
        Me.cad_prova.Size = New System.Drawing.Size(330, 228)
        Me.cad_prova.TabIndex = 2
        '
        'menu_sez_fond
        '
        Me.menu_sez_fond.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RidisegnaToolStripMenuItem3, Me.ToolStripSeparator28, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripSeparator25, Me.ToolStripTextBox3, Me.ToolStripComboBox3, Me.ToolStripSeparator26, Me.ToolStripTextBox4, Me.ToolStripComboBox4})
        Me.menu_sez_fond.Name = "menu_sez_fond"
        Me.menu_sez_fond.Size = New System.Drawing.Size(161, 192)
        '
        'RidisegnaToolStripMenuItem3
        '
        Me.RidisegnaToolStripMenuItem3.Image = CType(resources.GetObject("RidisegnaToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.RidisegnaToolStripMenuItem3.Name = "RidisegnaToolStripMenuItem3"
        Me.RidisegnaToolStripMenuItem3.Size = New System.Drawing.Size(160, 22)
        Me.RidisegnaToolStripMenuItem3.Text = "Ridisegna"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItem7.Text = "Salva .jpg"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItem8.Text = "Salva .dxf"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripTextBox3
        '
        Me.ToolStripTextBox3.Name = "ToolStripTextBox3"
        Me.ToolStripTextBox3.ReadOnly = True
        Me.ToolStripTextBox3.Size = New System.Drawing.Size(100, 23)
        Me.ToolStripTextBox3.Text = "evidenzia grippi :"
        Me.ToolStripTextBox3.ToolTipText = "evidenzia o meno i singoli ferri con il colore del gruppo di appartenenza"
        '
        'ToolStripComboBox3
        '
        Me.ToolStripComboBox3.AutoSize = False
        Me.ToolStripComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox3.Items.AddRange(New Object() {"SI", "NO"})
        Me.ToolStripComboBox3.Name = "ToolStripComboBox3"
        Me.ToolStripComboBox3.Size = New System.Drawing.Size(40, 23)
        Me.ToolStripComboBox3.ToolTipText = "evidenzia o meno i singoli ferri con il colore del gruppo di appartenenza"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripTextBox4
        '
        Me.ToolStripTextBox4.Name = "ToolStripTextBox4"
        Me.ToolStripTextBox4.ReadOnly = True
        Me.ToolStripTextBox4.Size = New System.Drawing.Size(100, 23)
        Me.ToolStripTextBox4.Text = "mostra tutti i ferri :"
        Me.ToolStripTextBox4.ToolTipText = "mostra i ferri per la loro intera lunghezza o solo per la lunghezza usata nel cal" & _
    "colo"
        '
        'ToolStripComboBox4
        '
        Me.ToolStripComboBox4.AutoSize = False
        Me.ToolStripComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox4.Items.AddRange(New Object() {"SI", "NO"})
        Me.ToolStripComboBox4.Name = "ToolStripComboBox4"
        Me.ToolStripComboBox4.Size = New System.Drawing.Size(40, 23)
        Me.ToolStripComboBox4.ToolTipText = "mostra i ferri per la loro intera lunghezza o solo per la lunghezza usata nel cal" & _
    "colo"
        '
        'Button10
        '
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button10.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button10.Location = New System.Drawing.Point(91, 331)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(25, 25)
        Me.Button10.TabIndex = 170
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button20.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Image = CType(resources.GetObject("Button20.Image"), System.Drawing.Image)
        Me.Button20.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button20.Location = New System.Drawing.Point(171, 331)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(25, 25)
        Me.Button20.TabIndex = 169
        Me.Button20.UseVisualStyleBackColor = False
        '
        'c_provaFnd
        '
        Me.c_provaFnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_provaFnd.ForeColor = System.Drawing.Color.Black
        Me.c_provaFnd.Location = New System.Drawing.Point(116, 334)
        Me.c_provaFnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_provaFnd.Name = "c_provaFnd"
        Me.c_provaFnd.NumGrandezza = New MideVan.UMisGrandezza("", CType(2, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_provaFnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_provaFnd.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.VerdeSeVuoto
        Me.c_provaFnd.Size = New System.Drawing.Size(55, 20)
        Me.c_provaFnd.TabIndex = 167
        '
        'TabPage12
        '
        Me.TabPage12.AutoScroll = True
        Me.TabPage12.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPage12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage12.Controls.Add(Me.CtrPanColonna_opz)
        Me.TabPage12.Location = New System.Drawing.Point(4, 54)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(348, 751)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "Opzioni"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'CtrPanColonna_opz
        '
        Me.CtrPanColonna_opz.AutoSize = True
        Me.CtrPanColonna_opz.BackColor = System.Drawing.Color.Transparent
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz1)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz2)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz3)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz4)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz5)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz6)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz7)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz8)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz9)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz10)
        Me.CtrPanColonna_opz.Controls.Add(Me.CtrPanTendina_opz11)
        Me.CtrPanColonna_opz.Location = New System.Drawing.Point(2, 2)
        Me.CtrPanColonna_opz.Name = "CtrPanColonna_opz"
        Me.CtrPanColonna_opz.Size = New System.Drawing.Size(324, 0)
        Me.CtrPanColonna_opz.TabIndex = 239
        '
        'CtrPanTendina_opz1
        '
        Me.CtrPanTendina_opz1.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz1.Controls.Add(Me.Panel2)
        Me.CtrPanTendina_opz1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz1.Location = New System.Drawing.Point(3, 3)
        Me.CtrPanTendina_opz1.Name = "CtrPanTendina_opz1"
        Me.CtrPanTendina_opz1.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz1.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz1.PanColoreSfondoTitolo0 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz1.PanColoreSfondoTitolo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz1.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz1.PanImmagine = Nothing
        Me.CtrPanTendina_opz1.PanTitolo = "  Opzioni Calcolo"
        Me.CtrPanTendina_opz1.Size = New System.Drawing.Size(318, 230)
        Me.CtrPanTendina_opz1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label310)
        Me.Panel2.Controls.Add(Me.Label311)
        Me.Panel2.Controls.Add(Me.c_winkler)
        Me.Panel2.Controls.Add(Me.c_AdeTT)
        Me.Panel2.Controls.Add(Me.Label226)
        Me.Panel2.Controls.Add(Me.c_attrTT)
        Me.Panel2.Controls.Add(Me.c_attrMT)
        Me.Panel2.Controls.Add(Me.c_scorfon_rig)
        Me.Panel2.Controls.Add(Me.Label99)
        Me.Panel2.Controls.Add(Me.c_scorfon)
        Me.Panel2.Controls.Add(Me.c_AdeMT)
        Me.Panel2.Controls.Add(Me.Label309)
        Me.Panel2.Controls.Add(Me.Button49)
        Me.Panel2.Controls.Add(Me.rb_opz_Ka_sis)
        Me.Panel2.Controls.Add(Me.Label256)
        Me.Panel2.Controls.Add(Me.rb_opz_K0_pur)
        Me.Panel2.Controls.Add(Me.rb_opz_Ka)
        Me.Panel2.Controls.Add(Me.Label299)
        Me.Panel2.Controls.Add(Me.rb_opz_K0)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Button25)
        Me.Panel2.Controls.Add(Me.c_attrSG)
        Me.Panel2.Controls.Add(Me.c_attrFT)
        Me.Panel2.Controls.Add(Me.c_coefFilt)
        Me.Panel2.Controls.Add(Me.Label264)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.Label224)
        Me.Panel2.Controls.Add(Me.Label255)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(316, 208)
        Me.Panel2.TabIndex = 2
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.Location = New System.Drawing.Point(57, 130)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(24, 12)
        Me.Label310.TabIndex = 235
        Me.Label310.Text = "terra"
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.Location = New System.Drawing.Point(56, 114)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(26, 12)
        Me.Label311.TabIndex = 234
        Me.Label311.Text = "muro"
        '
        'c_winkler
        '
        Me.c_winkler.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_winkler.ForeColor = System.Drawing.Color.Black
        Me.c_winkler.Location = New System.Drawing.Point(11, 19)
        Me.c_winkler.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_winkler.Name = "c_winkler"
        Me.c_winkler.NumGrandezza = New MideVan.UMisGrandezza("", CType(10, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_winkler.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_winkler.NumValore = 2.0R
        Me.c_winkler.Size = New System.Drawing.Size(80, 18)
        Me.c_winkler.TabIndex = 205
        '
        'c_AdeTT
        '
        Me.c_AdeTT.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_AdeTT.ForeColor = System.Drawing.Color.Black
        Me.c_AdeTT.Location = New System.Drawing.Point(87, 129)
        Me.c_AdeTT.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_AdeTT.Name = "c_AdeTT"
        Me.c_AdeTT.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_AdeTT.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_AdeTT.Size = New System.Drawing.Size(43, 18)
        Me.c_AdeTT.TabIndex = 233
        Me.ToolTip1.SetToolTip(Me.c_AdeTT, "CALCOLO DELLE SPINTE in cond. DRENATE:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Coefficiente applicato all" & _
        "a coesione efficace" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per trovare l'aderanza terreno / terreno.")
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label226.Location = New System.Drawing.Point(4, 85)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(63, 24)
        Me.Label226.TabIndex = 210
        Me.Label226.Text = "- Attrito muro " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   terreno/fi "
        Me.ToolTip1.SetToolTip(Me.Label226, "CALCOLO DELLE SPINTE in cond. DRENATE:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Coefficiente applicato all" & _
        "'angolo di resistenza al taglio del terreno" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per trovare l'an" & _
        "golo di attrito [muro / terreno] o [terreno / terreno].")
        '
        'c_attrTT
        '
        Me.c_attrTT.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_attrTT.ForeColor = System.Drawing.Color.Black
        Me.c_attrTT.Location = New System.Drawing.Point(11, 129)
        Me.c_attrTT.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_attrTT.Name = "c_attrTT"
        Me.c_attrTT.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_attrTT.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_attrTT.NumValore = 0.67R
        Me.c_attrTT.Size = New System.Drawing.Size(43, 18)
        Me.c_attrTT.TabIndex = 232
        Me.ToolTip1.SetToolTip(Me.c_attrTT, "CALCOLO DELLE SPINTE in cond. DRENATE:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Coefficiente applicato all" & _
        "'angolo di resistenza al taglio del terreno" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per trovare l'an" & _
        "golo di attrito terreno / terreno.")
        '
        'c_attrMT
        '
        Me.c_attrMT.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_attrMT.ForeColor = System.Drawing.Color.Black
        Me.c_attrMT.Location = New System.Drawing.Point(11, 110)
        Me.c_attrMT.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_attrMT.Name = "c_attrMT"
        Me.c_attrMT.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_attrMT.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_attrMT.NumValore = 0.67R
        Me.c_attrMT.Size = New System.Drawing.Size(43, 18)
        Me.c_attrMT.TabIndex = 209
        Me.ToolTip1.SetToolTip(Me.c_attrMT, "CALCOLO DELLE SPINTE in cond. DRENATE:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Coefficiente applicato all" & _
        "'angolo di resistenza al taglio del terreno" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per trovare l'an" & _
        "golo di attrito muro / terreno.")
        '
        'c_scorfon_rig
        '
        Me.c_scorfon_rig.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_scorfon_rig.ForeColor = System.Drawing.Color.Black
        Me.c_scorfon_rig.Location = New System.Drawing.Point(153, 58)
        Me.c_scorfon_rig.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_scorfon_rig.Name = "c_scorfon_rig"
        Me.c_scorfon_rig.NumGrandezza = New MideVan.UMisGrandezza("", CType(8, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_scorfon_rig.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_scorfon_rig.NumValore = 0.67R
        Me.c_scorfon_rig.Size = New System.Drawing.Size(71, 18)
        Me.c_scorfon_rig.TabIndex = 231
        Me.ToolTip1.SetToolTip(Me.c_scorfon_rig, "CALCOLO DELLE SPINTE in cond. DRENATE:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Coefficiente applicato all" & _
        "'angolo di resistenza al taglio del terreno" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per trovare l'an" & _
        "golo di attrito muro / terreno.")
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(71, 85)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(76, 24)
        Me.Label99.TabIndex = 212
        Me.Label99.Text = "- Aderenza muro " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    terreno/coe "
        Me.ToolTip1.SetToolTip(Me.Label99, "CALCOLO DELLE SPINTE in cond. DRENATE:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Coefficiente applicato al" & _
        "la coesione efficace" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per trovare l'aderanza [muro / terr" & _
        "eno] o [terreno / terreno].")
        '
        'c_scorfon
        '
        Me.c_scorfon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_scorfon.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_scorfon.FormattingEnabled = True
        Me.c_scorfon.Location = New System.Drawing.Point(11, 57)
        Me.c_scorfon.Name = "c_scorfon"
        Me.c_scorfon.Size = New System.Drawing.Size(128, 20)
        Me.c_scorfon.TabIndex = 230
        '
        'c_AdeMT
        '
        Me.c_AdeMT.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_AdeMT.ForeColor = System.Drawing.Color.Black
        Me.c_AdeMT.Location = New System.Drawing.Point(87, 110)
        Me.c_AdeMT.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_AdeMT.Name = "c_AdeMT"
        Me.c_AdeMT.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_AdeMT.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_AdeMT.NumToolTip = "CALCOLO DELLE SPINTE in cond. DRENATE:"
        Me.c_AdeMT.Size = New System.Drawing.Size(43, 18)
        Me.c_AdeMT.TabIndex = 211
        Me.ToolTip1.SetToolTip(Me.c_AdeMT, "CALCOLO DELLE SPINTE in cond. DRENATE:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Coefficiente applicato al" & _
        "la coesione efficace" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per trovare l'aderanza muro / terreno.")
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label309.Location = New System.Drawing.Point(3, 42)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(223, 12)
        Me.Label309.TabIndex = 229
        Me.Label309.Text = "- Rigidezza a traslazione per scorrimento (a modulo):"
        '
        'Button49
        '
        Me.Button49.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button49.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button49.Location = New System.Drawing.Point(93, 17)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(18, 21)
        Me.Button49.TabIndex = 213
        Me.Button49.Text = "<"
        Me.Button49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Button49, "valori di W suggeriti")
        Me.Button49.UseVisualStyleBackColor = False
        '
        'rb_opz_Ka_sis
        '
        Me.rb_opz_Ka_sis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.rb_opz_Ka_sis.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_opz_Ka_sis.FormattingEnabled = True
        Me.rb_opz_Ka_sis.Location = New System.Drawing.Point(62, 163)
        Me.rb_opz_Ka_sis.Name = "rb_opz_Ka_sis"
        Me.rb_opz_Ka_sis.Size = New System.Drawing.Size(140, 20)
        Me.rb_opz_Ka_sis.TabIndex = 228
        '
        'Label256
        '
        Me.Label256.AutoSize = True
        Me.Label256.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.Location = New System.Drawing.Point(6, 150)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(98, 12)
        Me.Label256.TabIndex = 214
        Me.Label256.Text = "- Spinta calcolata con:"
        '
        'rb_opz_K0_pur
        '
        Me.rb_opz_K0_pur.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.rb_opz_K0_pur.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_opz_K0_pur.FormattingEnabled = True
        Me.rb_opz_K0_pur.Location = New System.Drawing.Point(62, 184)
        Me.rb_opz_K0_pur.Name = "rb_opz_K0_pur"
        Me.rb_opz_K0_pur.Size = New System.Drawing.Size(140, 20)
        Me.rb_opz_K0_pur.TabIndex = 227
        '
        'rb_opz_Ka
        '
        Me.rb_opz_Ka.AutoSize = True
        Me.rb_opz_Ka.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_opz_Ka.Location = New System.Drawing.Point(22, 165)
        Me.rb_opz_Ka.Name = "rb_opz_Ka"
        Me.rb_opz_Ka.Size = New System.Drawing.Size(34, 16)
        Me.rb_opz_Ka.TabIndex = 215
        Me.rb_opz_Ka.Text = "Ka"
        Me.rb_opz_Ka.UseVisualStyleBackColor = True
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label299.Location = New System.Drawing.Point(144, 129)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(32, 12)
        Me.Label299.TabIndex = 226
        Me.Label299.Text = "pendio"
        '
        'rb_opz_K0
        '
        Me.rb_opz_K0.AutoSize = True
        Me.rb_opz_K0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_opz_K0.Location = New System.Drawing.Point(22, 186)
        Me.rb_opz_K0.Name = "rb_opz_K0"
        Me.rb_opz_K0.Size = New System.Drawing.Size(34, 16)
        Me.rb_opz_K0.TabIndex = 216
        Me.rb_opz_K0.Text = "K0"
        Me.rb_opz_K0.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(149, 113)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(27, 12)
        Me.Label41.TabIndex = 225
        Me.Label41.Text = "fond."
        '
        'Button25
        '
        Me.Button25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button25.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button25.Location = New System.Drawing.Point(204, 177)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(18, 21)
        Me.Button25.TabIndex = 217
        Me.Button25.Text = "?"
        Me.Button25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Button25, "?")
        Me.Button25.UseVisualStyleBackColor = False
        '
        'c_attrSG
        '
        Me.c_attrSG.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_attrSG.ForeColor = System.Drawing.Color.Black
        Me.c_attrSG.Location = New System.Drawing.Point(181, 129)
        Me.c_attrSG.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_attrSG.Name = "c_attrSG"
        Me.c_attrSG.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_attrSG.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_attrSG.NumValore = 1.0R
        Me.c_attrSG.Size = New System.Drawing.Size(43, 18)
        Me.c_attrSG.TabIndex = 224
        Me.ToolTip1.SetToolTip(Me.c_attrSG, resources.GetString("c_attrSG.ToolTip"))
        '
        'c_attrFT
        '
        Me.c_attrFT.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_attrFT.ForeColor = System.Drawing.Color.Black
        Me.c_attrFT.Location = New System.Drawing.Point(181, 110)
        Me.c_attrFT.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_attrFT.Name = "c_attrFT"
        Me.c_attrFT.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_attrFT.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_attrFT.NumValore = 0.75R
        Me.c_attrFT.Size = New System.Drawing.Size(43, 18)
        Me.c_attrFT.TabIndex = 222
        Me.ToolTip1.SetToolTip(Me.c_attrFT, resources.GetString("c_attrFT.ToolTip"))
        '
        'c_coefFilt
        '
        Me.c_coefFilt.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_coefFilt.ForeColor = System.Drawing.Color.Black
        Me.c_coefFilt.Location = New System.Drawing.Point(120, 18)
        Me.c_coefFilt.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_coefFilt.Name = "c_coefFilt"
        Me.c_coefFilt.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_coefFilt.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_coefFilt.Size = New System.Drawing.Size(43, 18)
        Me.c_coefFilt.TabIndex = 220
        '
        'Label264
        '
        Me.Label264.AutoSize = True
        Me.Label264.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label264.Location = New System.Drawing.Point(151, 85)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(63, 24)
        Me.Label264.TabIndex = 223
        Me.Label264.Text = "- Coefficiente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   scorrimento"
        Me.ToolTip1.SetToolTip(Me.Label264, resources.GetString("Label264.ToolTip"))
        '
        'Button6
        '
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button6.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button6.Location = New System.Drawing.Point(164, 17)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(18, 21)
        Me.Button6.TabIndex = 221
        Me.Button6.Text = "<"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Button6, "coeff. per il calcolo della sottospinta idraulica")
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.Location = New System.Drawing.Point(5, 6)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(90, 12)
        Me.Label224.TabIndex = 206
        Me.Label224.Text = "- Winkler fondazione"
        '
        'Label255
        '
        Me.Label255.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label255.Location = New System.Drawing.Point(112, 5)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(110, 12)
        Me.Label255.TabIndex = 219
        Me.Label255.Text = "- coeff. sott. idraulica"
        '
        'CtrPanTendina_opz2
        '
        Me.CtrPanTendina_opz2.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz2.Controls.Add(Me.Panel15)
        Me.CtrPanTendina_opz2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz2.Location = New System.Drawing.Point(3, 239)
        Me.CtrPanTendina_opz2.Name = "CtrPanTendina_opz2"
        Me.CtrPanTendina_opz2.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz2.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz2.PanColoreSfondoTitolo0 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz2.PanColoreSfondoTitolo1 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz2.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz2.PanImmagine = Nothing
        Me.CtrPanTendina_opz2.PanTitolo = "  Lunghezza ancoraggio"
        Me.CtrPanTendina_opz2.Size = New System.Drawing.Size(318, 70)
        Me.CtrPanTendina_opz2.TabIndex = 6
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel15.Controls.Add(Me.Label10)
        Me.Panel15.Controls.Add(Me.cb_opzcal_lunganc_nd)
        Me.Panel15.Controls.Add(Me.cb_opzcal_lunganc_lm)
        Me.Panel15.Controls.Add(Me.Label11)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(0, 20)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(316, 48)
        Me.Panel15.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 12)
        Me.Label10.TabIndex = 227
        Me.Label10.Text = "Numero diametri"
        '
        'cb_opzcal_lunganc_nd
        '
        Me.cb_opzcal_lunganc_nd.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_lunganc_nd.ForeColor = System.Drawing.Color.Black
        Me.cb_opzcal_lunganc_nd.Location = New System.Drawing.Point(124, 5)
        Me.cb_opzcal_lunganc_nd.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cb_opzcal_lunganc_nd.Name = "cb_opzcal_lunganc_nd"
        Me.cb_opzcal_lunganc_nd.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.cb_opzcal_lunganc_nd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.cb_opzcal_lunganc_nd.Size = New System.Drawing.Size(49, 18)
        Me.cb_opzcal_lunganc_nd.TabIndex = 225
        '
        'cb_opzcal_lunganc_lm
        '
        Me.cb_opzcal_lunganc_lm.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_lunganc_lm.ForeColor = System.Drawing.Color.Black
        Me.cb_opzcal_lunganc_lm.Location = New System.Drawing.Point(124, 26)
        Me.cb_opzcal_lunganc_lm.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cb_opzcal_lunganc_lm.Name = "cb_opzcal_lunganc_lm"
        Me.cb_opzcal_lunganc_lm.NumGrandezza = New MideVan.UMisGrandezza("", CType(2, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.cb_opzcal_lunganc_lm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.cb_opzcal_lunganc_lm.Size = New System.Drawing.Size(49, 18)
        Me.cb_opzcal_lunganc_lm.TabIndex = 226
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 12)
        Me.Label11.TabIndex = 228
        Me.Label11.Text = "Lunghezza minima"
        '
        'CtrPanTendina_opz3
        '
        Me.CtrPanTendina_opz3.BackColor = System.Drawing.Color.White
        Me.CtrPanTendina_opz3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendina_opz3.Controls.Add(Me.Panel6)
        Me.CtrPanTendina_opz3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendina_opz3.Location = New System.Drawing.Point(3, 315)
        Me.CtrPanTendina_opz3.Name = "CtrPanTendina_opz3"
        Me.CtrPanTendina_opz3.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrPanTendina_opz3.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz3.PanColoreSfondoTitolo0 = System.Drawing.Color.CornflowerBlue
        Me.CtrPanTendina_opz3.PanColoreSfondoTitolo1 = System.Drawing.Color.AliceBlue
        Me.CtrPanTendina_opz3.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendina_opz3.PanImmagine = Nothing
        Me.CtrPanTendina_opz3.PanTitolo = "  Verifica a pressoflessione"
        Me.CtrPanTendina_opz3.Size = New System.Drawing.Size(318, 102)
        Me.CtrPanTendina_opz3.TabIndex = 7
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel6.Controls.Add(Me.cb_opzcal_vermom_0cm)
        Me.Panel6.Controls.Add(Me.cb_opzcal_vermom_0cv)
        Me.Panel6.Controls.Add(Me.cb_opzcal_vermom_0fs)
        Me.Panel6.Controls.Add(Me.Label205)
        Me.Panel6.Controls.Add(Me.cb_opzcal_vermom_nfu)
        Me.Panel6.Controls.Add(Me.cb_opzcal_vermom_nfo)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 20)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(316, 80)
        Me.Panel6.TabIndex = 2
        '
        'cb_opzcal_vermom_0cm
        '
        Me.cb_opzcal_vermom_0cm.AutoSize = True
        Me.cb_opzcal_vermom_0cm.Checked = True
        Me.cb_opzcal_vermom_0cm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_opzcal_vermom_0cm.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opzcal_vermom_0cm.Location = New System.Drawing.Point(215, 59)
        Me.cb_opzcal_vermom_0cm.Name = "cb_opzcal_vermom_0cm"
        Me.cb_opzcal_vermom_0cm.Size = New System.Drawing.Size(113, 16)
        Me.cb_opzcal_vermom_0cm.TabIndex = 234
        Me.cb_opzcal_vermom_0cm.Text = "Estremo fond. monte"
        Me.cb_opzcal_vermom_0cm.UseVisualStyleBackColor = True
        '
        'cb_opzcal_vermom_0cv
        '
        Me.cb_opzcal_vermom_0cv.AutoSize = True
        Me.cb_opzcal_vermom_0cv.Checked = True
        Me.cb_opzcal_vermom_0cv.CheckState = System.Windows.Forms.CheckState.Checked
    End Sub


End Class
