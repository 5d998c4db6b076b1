Partial Class RD1_00_tabulati
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form. 
    '
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_tabulati))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Bt_allegati_tab = New System.Windows.Forms.Button
        Me.Cb_OrdTravi_Tab = New System.Windows.Forms.ComboBox
        Me.Lb_allegati = New System.Windows.Forms.Label
        Me.Pb_gerarchia_tab = New System.Windows.Forms.PictureBox
        Me.Ck_gerarchia_tab = New System.Windows.Forms.CheckBox
        Me.Pb_VerPlinti_tab = New System.Windows.Forms.PictureBox
        Me.Pb_VerCap_tab = New System.Windows.Forms.PictureBox
        Me.Pb_VerAsteLeg_tab = New System.Windows.Forms.PictureBox
        Me.Pb_VerMur_tab = New System.Windows.Forms.PictureBox
        Me.Pb_VerSez_tab = New System.Windows.Forms.PictureBox
        Me.Pb_VerNodAcc_tab = New System.Windows.Forms.PictureBox
        Me.Pb_VerAsteAcc_tab = New System.Windows.Forms.PictureBox
        Me.Pb_VerPiastre_tab = New System.Windows.Forms.PictureBox
        Me.Pb_verPil_tab = New System.Windows.Forms.PictureBox
        Me.Pb_verTravi_tab = New System.Windows.Forms.PictureBox
        Me.Pb_sol_gusci_tab = New System.Windows.Forms.PictureBox
        Me.Pb_sol_aste_tab = New System.Windows.Forms.PictureBox
        Me.Pb_reazioni_tab = New System.Windows.Forms.PictureBox
        Me.Pb_Spost_tab = New System.Windows.Forms.PictureBox
        Me.Pb_DatiStr_tab = New System.Windows.Forms.PictureBox
        Me.Ck_VerPlinti_tab = New System.Windows.Forms.CheckBox
        Me.Ck_VerGeot_tab = New System.Windows.Forms.CheckBox
        Me.Ck_VerAsteLeg_tab = New System.Windows.Forms.CheckBox
        Me.Ck_VerMur_tab = New System.Windows.Forms.CheckBox
        Me.Ck_VerSez_tab = New System.Windows.Forms.CheckBox
        Me.Ck_VerNodAcc_tab = New System.Windows.Forms.CheckBox
        Me.Ck_VerAsteAcc_tab = New System.Windows.Forms.CheckBox
        Me.Ck_VerPiastre_tab = New System.Windows.Forms.CheckBox
        Me.Ck_verPil_tab = New System.Windows.Forms.CheckBox
        Me.Ck_verTravi_tab = New System.Windows.Forms.CheckBox
        Me.Ck_sol_gusci_tab = New System.Windows.Forms.CheckBox
        Me.Ck_sol_aste_tab = New System.Windows.Forms.CheckBox
        Me.Ck_reazioni_tab = New System.Windows.Forms.CheckBox
        Me.Ck_Spost_tab = New System.Windows.Forms.CheckBox
        Me.Ck_DatiStr_tab = New System.Windows.Forms.CheckBox
        Me.Lb_titolo_cap = New System.Windows.Forms.Label
        Me.Tc_Tabulati = New System.Windows.Forms.TabControl
        Me.TabP_elenco = New System.Windows.Forms.TabPage
        Me.Tv_tabulati = New System.Windows.Forms.TreeView
        Me.TabP_anteprima = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Rt_tabulati = New System.Windows.Forms.RichTextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lb_doppioClick = New System.Windows.Forms.Label
        Me.Lb_generazione_tab = New System.Windows.Forms.Label
        Me.Pb_generazione_tab = New System.Windows.Forms.PictureBox
        Me.Bt_aggiorna_tab = New System.Windows.Forms.Button
        Me.Bt_SalvaVis_tab = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Bt_Chiudi_tab = New System.Windows.Forms.Button
        Me.Bt_Annulla_tab = New System.Windows.Forms.Button
        Me.Bt_SalvaChiu_tab = New System.Windows.Forms.Button
        Me.Panel2.SuspendLayout()
        CType(Me.Pb_gerarchia_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_VerPlinti_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_VerCap_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_VerAsteLeg_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_VerMur_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_VerSez_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_VerNodAcc_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_VerAsteAcc_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_VerPiastre_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_verPil_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_verTravi_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_sol_gusci_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_sol_aste_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_reazioni_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_Spost_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_DatiStr_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tc_Tabulati.SuspendLayout()
        Me.TabP_elenco.SuspendLayout()
        Me.TabP_anteprima.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Pb_generazione_tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Bt_allegati_tab)
        Me.Panel2.Controls.Add(Me.Cb_OrdTravi_Tab)
        Me.Panel2.Controls.Add(Me.Lb_allegati)
        Me.Panel2.Controls.Add(Me.Pb_gerarchia_tab)
        Me.Panel2.Controls.Add(Me.Ck_gerarchia_tab)
        Me.Panel2.Controls.Add(Me.Pb_VerPlinti_tab)
        Me.Panel2.Controls.Add(Me.Pb_VerCap_tab)
        Me.Panel2.Controls.Add(Me.Pb_VerAsteLeg_tab)
        Me.Panel2.Controls.Add(Me.Pb_VerMur_tab)
        Me.Panel2.Controls.Add(Me.Pb_VerSez_tab)
        Me.Panel2.Controls.Add(Me.Pb_VerNodAcc_tab)
        Me.Panel2.Controls.Add(Me.Pb_VerAsteAcc_tab)
        Me.Panel2.Controls.Add(Me.Pb_VerPiastre_tab)
        Me.Panel2.Controls.Add(Me.Pb_verPil_tab)
        Me.Panel2.Controls.Add(Me.Pb_verTravi_tab)
        Me.Panel2.Controls.Add(Me.Pb_sol_gusci_tab)
        Me.Panel2.Controls.Add(Me.Pb_sol_aste_tab)
        Me.Panel2.Controls.Add(Me.Pb_reazioni_tab)
        Me.Panel2.Controls.Add(Me.Pb_Spost_tab)
        Me.Panel2.Controls.Add(Me.Pb_DatiStr_tab)
        Me.Panel2.Controls.Add(Me.Ck_VerPlinti_tab)
        Me.Panel2.Controls.Add(Me.Ck_VerGeot_tab)
        Me.Panel2.Controls.Add(Me.Ck_VerAsteLeg_tab)
        Me.Panel2.Controls.Add(Me.Ck_VerMur_tab)
        Me.Panel2.Controls.Add(Me.Ck_VerSez_tab)
        Me.Panel2.Controls.Add(Me.Ck_VerNodAcc_tab)
        Me.Panel2.Controls.Add(Me.Ck_VerAsteAcc_tab)
        Me.Panel2.Controls.Add(Me.Ck_VerPiastre_tab)
        Me.Panel2.Controls.Add(Me.Ck_verPil_tab)
        Me.Panel2.Controls.Add(Me.Ck_verTravi_tab)
        Me.Panel2.Controls.Add(Me.Ck_sol_gusci_tab)
        Me.Panel2.Controls.Add(Me.Ck_sol_aste_tab)
        Me.Panel2.Controls.Add(Me.Ck_reazioni_tab)
        Me.Panel2.Controls.Add(Me.Ck_Spost_tab)
        Me.Panel2.Controls.Add(Me.Ck_DatiStr_tab)
        Me.Panel2.Controls.Add(Me.Lb_titolo_cap)
        Me.Panel2.Location = New System.Drawing.Point(2, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(335, 517)
        Me.Panel2.TabIndex = 0
        '
        'Bt_allegati_tab
        '
        Me.Bt_allegati_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_allegati_tab.Image = CType(resources.GetObject("Bt_allegati_tab.Image"), System.Drawing.Image)
        Me.Bt_allegati_tab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_allegati_tab.Location = New System.Drawing.Point(123, 430)
        Me.Bt_allegati_tab.Name = "Bt_allegati_tab"
        Me.Bt_allegati_tab.Size = New System.Drawing.Size(86, 25)
        Me.Bt_allegati_tab.TabIndex = 17
        Me.Bt_allegati_tab.Text = "Allegati"
        Me.Bt_allegati_tab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_allegati_tab.UseVisualStyleBackColor = True
        '
        'Cb_OrdTravi_Tab
        '
        Me.Cb_OrdTravi_Tab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_OrdTravi_Tab.FormattingEnabled = True
        Me.Cb_OrdTravi_Tab.Items.AddRange(New Object() {"Inserisci in ordine alfabetico", "Inserisci per quota"})
        Me.Cb_OrdTravi_Tab.Location = New System.Drawing.Point(145, 164)
        Me.Cb_OrdTravi_Tab.Name = "Cb_OrdTravi_Tab"
        Me.Cb_OrdTravi_Tab.Size = New System.Drawing.Size(135, 21)
        Me.Cb_OrdTravi_Tab.TabIndex = 6
        '
        'Lb_allegati
        '
        Me.Lb_allegati.AutoSize = True
        Me.Lb_allegati.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_allegati.Location = New System.Drawing.Point(9, 462)
        Me.Lb_allegati.Name = "Lb_allegati"
        Me.Lb_allegati.Size = New System.Drawing.Size(58, 14)
        Me.Lb_allegati.TabIndex = 164
        Me.Lb_allegati.Text = "Allegati:"
        '
        'Pb_gerarchia_tab
        '
        Me.Pb_gerarchia_tab.BackColor = System.Drawing.Color.White
        Me.Pb_gerarchia_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_gerarchia_tab.Image = CType(resources.GetObject("Pb_gerarchia_tab.Image"), System.Drawing.Image)
        Me.Pb_gerarchia_tab.Location = New System.Drawing.Point(286, 213)
        Me.Pb_gerarchia_tab.Name = "Pb_gerarchia_tab"
        Me.Pb_gerarchia_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_gerarchia_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_gerarchia_tab.TabIndex = 159
        Me.Pb_gerarchia_tab.TabStop = False
        '
        'Ck_gerarchia_tab
        '
        Me.Ck_gerarchia_tab.AutoSize = True
        Me.Ck_gerarchia_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_gerarchia_tab.Location = New System.Drawing.Point(9, 213)
        Me.Ck_gerarchia_tab.Name = "Ck_gerarchia_tab"
        Me.Ck_gerarchia_tab.Size = New System.Drawing.Size(190, 18)
        Me.Ck_gerarchia_tab.TabIndex = 8
        Me.Ck_gerarchia_tab.Text = "Gerarchia delle resistenze"
        Me.Ck_gerarchia_tab.UseVisualStyleBackColor = True
        '
        'Pb_VerPlinti_tab
        '
        Me.Pb_VerPlinti_tab.BackColor = System.Drawing.Color.White
        Me.Pb_VerPlinti_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_VerPlinti_tab.Image = CType(resources.GetObject("Pb_VerPlinti_tab.Image"), System.Drawing.Image)
        Me.Pb_VerPlinti_tab.Location = New System.Drawing.Point(286, 406)
        Me.Pb_VerPlinti_tab.Name = "Pb_VerPlinti_tab"
        Me.Pb_VerPlinti_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_VerPlinti_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_VerPlinti_tab.TabIndex = 157
        Me.Pb_VerPlinti_tab.TabStop = False
        '
        'Pb_VerCap_tab
        '
        Me.Pb_VerCap_tab.BackColor = System.Drawing.Color.White
        Me.Pb_VerCap_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_VerCap_tab.Image = CType(resources.GetObject("Pb_VerCap_tab.Image"), System.Drawing.Image)
        Me.Pb_VerCap_tab.Location = New System.Drawing.Point(286, 382)
        Me.Pb_VerCap_tab.Name = "Pb_VerCap_tab"
        Me.Pb_VerCap_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_VerCap_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_VerCap_tab.TabIndex = 156
        Me.Pb_VerCap_tab.TabStop = False
        '
        'Pb_VerAsteLeg_tab
        '
        Me.Pb_VerAsteLeg_tab.BackColor = System.Drawing.Color.White
        Me.Pb_VerAsteLeg_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_VerAsteLeg_tab.Image = CType(resources.GetObject("Pb_VerAsteLeg_tab.Image"), System.Drawing.Image)
        Me.Pb_VerAsteLeg_tab.Location = New System.Drawing.Point(286, 358)
        Me.Pb_VerAsteLeg_tab.Name = "Pb_VerAsteLeg_tab"
        Me.Pb_VerAsteLeg_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_VerAsteLeg_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_VerAsteLeg_tab.TabIndex = 155
        Me.Pb_VerAsteLeg_tab.TabStop = False
        '
        'Pb_VerMur_tab
        '
        Me.Pb_VerMur_tab.BackColor = System.Drawing.Color.White
        Me.Pb_VerMur_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_VerMur_tab.Image = CType(resources.GetObject("Pb_VerMur_tab.Image"), System.Drawing.Image)
        Me.Pb_VerMur_tab.Location = New System.Drawing.Point(286, 334)
        Me.Pb_VerMur_tab.Name = "Pb_VerMur_tab"
        Me.Pb_VerMur_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_VerMur_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_VerMur_tab.TabIndex = 154
        Me.Pb_VerMur_tab.TabStop = False
        '
        'Pb_VerSez_tab
        '
        Me.Pb_VerSez_tab.BackColor = System.Drawing.Color.White
        Me.Pb_VerSez_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_VerSez_tab.Image = CType(resources.GetObject("Pb_VerSez_tab.Image"), System.Drawing.Image)
        Me.Pb_VerSez_tab.Location = New System.Drawing.Point(286, 310)
        Me.Pb_VerSez_tab.Name = "Pb_VerSez_tab"
        Me.Pb_VerSez_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_VerSez_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_VerSez_tab.TabIndex = 153
        Me.Pb_VerSez_tab.TabStop = False
        '
        'Pb_VerNodAcc_tab
        '
        Me.Pb_VerNodAcc_tab.BackColor = System.Drawing.Color.White
        Me.Pb_VerNodAcc_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_VerNodAcc_tab.Image = CType(resources.GetObject("Pb_VerNodAcc_tab.Image"), System.Drawing.Image)
        Me.Pb_VerNodAcc_tab.Location = New System.Drawing.Point(286, 286)
        Me.Pb_VerNodAcc_tab.Name = "Pb_VerNodAcc_tab"
        Me.Pb_VerNodAcc_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_VerNodAcc_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_VerNodAcc_tab.TabIndex = 152
        Me.Pb_VerNodAcc_tab.TabStop = False
        '
        'Pb_VerAsteAcc_tab
        '
        Me.Pb_VerAsteAcc_tab.BackColor = System.Drawing.Color.White
        Me.Pb_VerAsteAcc_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_VerAsteAcc_tab.Image = CType(resources.GetObject("Pb_VerAsteAcc_tab.Image"), System.Drawing.Image)
        Me.Pb_VerAsteAcc_tab.Location = New System.Drawing.Point(286, 262)
        Me.Pb_VerAsteAcc_tab.Name = "Pb_VerAsteAcc_tab"
        Me.Pb_VerAsteAcc_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_VerAsteAcc_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_VerAsteAcc_tab.TabIndex = 151
        Me.Pb_VerAsteAcc_tab.TabStop = False
        '
        'Pb_VerPiastre_tab
        '
        Me.Pb_VerPiastre_tab.BackColor = System.Drawing.Color.White
        Me.Pb_VerPiastre_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_VerPiastre_tab.Image = CType(resources.GetObject("Pb_VerPiastre_tab.Image"), System.Drawing.Image)
        Me.Pb_VerPiastre_tab.Location = New System.Drawing.Point(286, 238)
        Me.Pb_VerPiastre_tab.Name = "Pb_VerPiastre_tab"
        Me.Pb_VerPiastre_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_VerPiastre_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_VerPiastre_tab.TabIndex = 150
        Me.Pb_VerPiastre_tab.TabStop = False
        '
        'Pb_verPil_tab
        '
        Me.Pb_verPil_tab.BackColor = System.Drawing.Color.White
        Me.Pb_verPil_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_verPil_tab.Image = CType(resources.GetObject("Pb_verPil_tab.Image"), System.Drawing.Image)
        Me.Pb_verPil_tab.Location = New System.Drawing.Point(286, 189)
        Me.Pb_verPil_tab.Name = "Pb_verPil_tab"
        Me.Pb_verPil_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_verPil_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_verPil_tab.TabIndex = 149
        Me.Pb_verPil_tab.TabStop = False
        '
        'Pb_verTravi_tab
        '
        Me.Pb_verTravi_tab.BackColor = System.Drawing.Color.White
        Me.Pb_verTravi_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_verTravi_tab.Image = CType(resources.GetObject("Pb_verTravi_tab.Image"), System.Drawing.Image)
        Me.Pb_verTravi_tab.Location = New System.Drawing.Point(286, 165)
        Me.Pb_verTravi_tab.Name = "Pb_verTravi_tab"
        Me.Pb_verTravi_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_verTravi_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_verTravi_tab.TabIndex = 148
        Me.Pb_verTravi_tab.TabStop = False
        '
        'Pb_sol_gusci_tab
        '
        Me.Pb_sol_gusci_tab.BackColor = System.Drawing.Color.White
        Me.Pb_sol_gusci_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_sol_gusci_tab.Image = CType(resources.GetObject("Pb_sol_gusci_tab.Image"), System.Drawing.Image)
        Me.Pb_sol_gusci_tab.Location = New System.Drawing.Point(286, 141)
        Me.Pb_sol_gusci_tab.Name = "Pb_sol_gusci_tab"
        Me.Pb_sol_gusci_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_sol_gusci_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_sol_gusci_tab.TabIndex = 147
        Me.Pb_sol_gusci_tab.TabStop = False
        '
        'Pb_sol_aste_tab
        '
        Me.Pb_sol_aste_tab.BackColor = System.Drawing.Color.White
        Me.Pb_sol_aste_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_sol_aste_tab.Image = CType(resources.GetObject("Pb_sol_aste_tab.Image"), System.Drawing.Image)
        Me.Pb_sol_aste_tab.Location = New System.Drawing.Point(286, 117)
        Me.Pb_sol_aste_tab.Name = "Pb_sol_aste_tab"
        Me.Pb_sol_aste_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_sol_aste_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_sol_aste_tab.TabIndex = 146
        Me.Pb_sol_aste_tab.TabStop = False
        '
        'Pb_reazioni_tab
        '
        Me.Pb_reazioni_tab.BackColor = System.Drawing.Color.White
        Me.Pb_reazioni_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_reazioni_tab.Image = CType(resources.GetObject("Pb_reazioni_tab.Image"), System.Drawing.Image)
        Me.Pb_reazioni_tab.Location = New System.Drawing.Point(286, 93)
        Me.Pb_reazioni_tab.Name = "Pb_reazioni_tab"
        Me.Pb_reazioni_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_reazioni_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_reazioni_tab.TabIndex = 145
        Me.Pb_reazioni_tab.TabStop = False
        '
        'Pb_Spost_tab
        '
        Me.Pb_Spost_tab.BackColor = System.Drawing.Color.White
        Me.Pb_Spost_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_Spost_tab.Image = CType(resources.GetObject("Pb_Spost_tab.Image"), System.Drawing.Image)
        Me.Pb_Spost_tab.Location = New System.Drawing.Point(286, 69)
        Me.Pb_Spost_tab.Name = "Pb_Spost_tab"
        Me.Pb_Spost_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_Spost_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_Spost_tab.TabIndex = 144
        Me.Pb_Spost_tab.TabStop = False
        '
        'Pb_DatiStr_tab
        '
        Me.Pb_DatiStr_tab.BackColor = System.Drawing.Color.White
        Me.Pb_DatiStr_tab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_DatiStr_tab.Image = CType(resources.GetObject("Pb_DatiStr_tab.Image"), System.Drawing.Image)
        Me.Pb_DatiStr_tab.InitialImage = Nothing
        Me.Pb_DatiStr_tab.Location = New System.Drawing.Point(286, 45)
        Me.Pb_DatiStr_tab.Name = "Pb_DatiStr_tab"
        Me.Pb_DatiStr_tab.Size = New System.Drawing.Size(16, 16)
        Me.Pb_DatiStr_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_DatiStr_tab.TabIndex = 143
        Me.Pb_DatiStr_tab.TabStop = False
        '
        'Ck_VerPlinti_tab
        '
        Me.Ck_VerPlinti_tab.AutoSize = True
        Me.Ck_VerPlinti_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_VerPlinti_tab.Location = New System.Drawing.Point(9, 406)
        Me.Ck_VerPlinti_tab.Name = "Ck_VerPlinti_tab"
        Me.Ck_VerPlinti_tab.Size = New System.Drawing.Size(104, 18)
        Me.Ck_VerPlinti_tab.TabIndex = 16
        Me.Ck_VerPlinti_tab.Text = "Verifica plinti"
        Me.Ck_VerPlinti_tab.UseVisualStyleBackColor = True
        '
        'Ck_VerGeot_tab
        '
        Me.Ck_VerGeot_tab.AutoSize = True
        Me.Ck_VerGeot_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_VerGeot_tab.Location = New System.Drawing.Point(9, 382)
        Me.Ck_VerGeot_tab.Name = "Ck_VerGeot_tab"
        Me.Ck_VerGeot_tab.Size = New System.Drawing.Size(276, 18)
        Me.Ck_VerGeot_tab.TabIndex = 15
        Me.Ck_VerGeot_tab.Text = "Verifica di capacità portante e cedimenti"
        Me.Ck_VerGeot_tab.UseVisualStyleBackColor = True
        '
        'Ck_VerAsteLeg_tab
        '
        Me.Ck_VerAsteLeg_tab.AutoSize = True
        Me.Ck_VerAsteLeg_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_VerAsteLeg_tab.Location = New System.Drawing.Point(9, 358)
        Me.Ck_VerAsteLeg_tab.Name = "Ck_VerAsteLeg_tab"
        Me.Ck_VerAsteLeg_tab.Size = New System.Drawing.Size(156, 18)
        Me.Ck_VerAsteLeg_tab.TabIndex = 14
        Me.Ck_VerAsteLeg_tab.Text = "Verifica aste in legno"
        Me.Ck_VerAsteLeg_tab.UseVisualStyleBackColor = True
        '
        'Ck_VerMur_tab
        '
        Me.Ck_VerMur_tab.AutoSize = True
        Me.Ck_VerMur_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_VerMur_tab.Location = New System.Drawing.Point(9, 334)
        Me.Ck_VerMur_tab.Name = "Ck_VerMur_tab"
        Me.Ck_VerMur_tab.Size = New System.Drawing.Size(132, 18)
        Me.Ck_VerMur_tab.TabIndex = 13
        Me.Ck_VerMur_tab.Text = "Verifica muratura"
        Me.Ck_VerMur_tab.UseVisualStyleBackColor = True
        '
        'Ck_VerSez_tab
        '
        Me.Ck_VerSez_tab.AutoSize = True
        Me.Ck_VerSez_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_VerSez_tab.Location = New System.Drawing.Point(9, 310)
        Me.Ck_VerSez_tab.Name = "Ck_VerSez_tab"
        Me.Ck_VerSez_tab.Size = New System.Drawing.Size(123, 18)
        Me.Ck_VerSez_tab.TabIndex = 12
        Me.Ck_VerSez_tab.Text = "Verifica sezione"
        Me.Ck_VerSez_tab.UseVisualStyleBackColor = True
        '
        'Ck_VerNodAcc_tab
        '
        Me.Ck_VerNodAcc_tab.AutoSize = True
        Me.Ck_VerNodAcc_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_VerNodAcc_tab.Location = New System.Drawing.Point(9, 286)
        Me.Ck_VerNodAcc_tab.Name = "Ck_VerNodAcc_tab"
        Me.Ck_VerNodAcc_tab.Size = New System.Drawing.Size(162, 18)
        Me.Ck_VerNodAcc_tab.TabIndex = 11
        Me.Ck_VerNodAcc_tab.Text = "Verifica nodi in acciaio"
        Me.Ck_VerNodAcc_tab.UseVisualStyleBackColor = True
        '
        'Ck_VerAsteAcc_tab
        '
        Me.Ck_VerAsteAcc_tab.AutoSize = True
        Me.Ck_VerAsteAcc_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_VerAsteAcc_tab.Location = New System.Drawing.Point(9, 262)
        Me.Ck_VerAsteAcc_tab.Name = "Ck_VerAsteAcc_tab"
        Me.Ck_VerAsteAcc_tab.Size = New System.Drawing.Size(163, 18)
        Me.Ck_VerAsteAcc_tab.TabIndex = 10
        Me.Ck_VerAsteAcc_tab.Text = "Verifica aste in acciaio"
        Me.Ck_VerAsteAcc_tab.UseVisualStyleBackColor = True
        '
        'Ck_VerPiastre_tab
        '
        Me.Ck_VerPiastre_tab.AutoSize = True
        Me.Ck_VerPiastre_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_VerPiastre_tab.Location = New System.Drawing.Point(9, 238)
        Me.Ck_VerPiastre_tab.Name = "Ck_VerPiastre_tab"
        Me.Ck_VerPiastre_tab.Size = New System.Drawing.Size(151, 18)
        Me.Ck_VerPiastre_tab.TabIndex = 9
        Me.Ck_VerPiastre_tab.Text = "Verifica piastre/setti"
        Me.Ck_VerPiastre_tab.UseVisualStyleBackColor = True
        '
        'Ck_verPil_tab
        '
        Me.Ck_verPil_tab.AutoSize = True
        Me.Ck_verPil_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_verPil_tab.Location = New System.Drawing.Point(9, 189)
        Me.Ck_verPil_tab.Name = "Ck_verPil_tab"
        Me.Ck_verPil_tab.Size = New System.Drawing.Size(116, 18)
        Me.Ck_verPil_tab.TabIndex = 7
        Me.Ck_verPil_tab.Text = "Verifica pilastri"
        Me.Ck_verPil_tab.UseVisualStyleBackColor = True
        '
        'Ck_verTravi_tab
        '
        Me.Ck_verTravi_tab.AutoSize = True
        Me.Ck_verTravi_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_verTravi_tab.Location = New System.Drawing.Point(9, 165)
        Me.Ck_verTravi_tab.Name = "Ck_verTravi_tab"
        Me.Ck_verTravi_tab.Size = New System.Drawing.Size(102, 18)
        Me.Ck_verTravi_tab.TabIndex = 5
        Me.Ck_verTravi_tab.Text = "Verifica travi"
        Me.Ck_verTravi_tab.UseVisualStyleBackColor = True
        '
        'Ck_sol_gusci_tab
        '
        Me.Ck_sol_gusci_tab.AutoSize = True
        Me.Ck_sol_gusci_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_sol_gusci_tab.Location = New System.Drawing.Point(9, 141)
        Me.Ck_sol_gusci_tab.Name = "Ck_sol_gusci_tab"
        Me.Ck_sol_gusci_tab.Size = New System.Drawing.Size(143, 18)
        Me.Ck_sol_gusci_tab.TabIndex = 4
        Me.Ck_sol_gusci_tab.Text = "Sollecitazioni gusci"
        Me.Ck_sol_gusci_tab.UseVisualStyleBackColor = True
        '
        'Ck_sol_aste_tab
        '
        Me.Ck_sol_aste_tab.AutoSize = True
        Me.Ck_sol_aste_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_sol_aste_tab.Location = New System.Drawing.Point(9, 117)
        Me.Ck_sol_aste_tab.Name = "Ck_sol_aste_tab"
        Me.Ck_sol_aste_tab.Size = New System.Drawing.Size(139, 18)
        Me.Ck_sol_aste_tab.TabIndex = 3
        Me.Ck_sol_aste_tab.Text = "Sollecitazioni aste"
        Me.Ck_sol_aste_tab.UseVisualStyleBackColor = True
        '
        'Ck_reazioni_tab
        '
        Me.Ck_reazioni_tab.AutoSize = True
        Me.Ck_reazioni_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_reazioni_tab.Location = New System.Drawing.Point(9, 93)
        Me.Ck_reazioni_tab.Name = "Ck_reazioni_tab"
        Me.Ck_reazioni_tab.Size = New System.Drawing.Size(134, 18)
        Me.Ck_reazioni_tab.TabIndex = 2
        Me.Ck_reazioni_tab.Text = "Reazioni vincolari"
        Me.Ck_reazioni_tab.UseVisualStyleBackColor = True
        '
        'Ck_Spost_tab
        '
        Me.Ck_Spost_tab.AutoSize = True
        Me.Ck_Spost_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_Spost_tab.Location = New System.Drawing.Point(9, 69)
        Me.Ck_Spost_tab.Name = "Ck_Spost_tab"
        Me.Ck_Spost_tab.Size = New System.Drawing.Size(147, 18)
        Me.Ck_Spost_tab.TabIndex = 1
        Me.Ck_Spost_tab.Text = "Spostamenti nodali"
        Me.Ck_Spost_tab.UseVisualStyleBackColor = True
        '
        'Ck_DatiStr_tab
        '
        Me.Ck_DatiStr_tab.AutoSize = True
        Me.Ck_DatiStr_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_DatiStr_tab.Location = New System.Drawing.Point(9, 45)
        Me.Ck_DatiStr_tab.Name = "Ck_DatiStr_tab"
        Me.Ck_DatiStr_tab.Size = New System.Drawing.Size(111, 18)
        Me.Ck_DatiStr_tab.TabIndex = 0
        Me.Ck_DatiStr_tab.Text = "Dati struttura"
        Me.Ck_DatiStr_tab.UseVisualStyleBackColor = True
        '
        'Lb_titolo_cap
        '
        Me.Lb_titolo_cap.AutoSize = True
        Me.Lb_titolo_cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_titolo_cap.Location = New System.Drawing.Point(90, 12)
        Me.Lb_titolo_cap.Name = "Lb_titolo_cap"
        Me.Lb_titolo_cap.Size = New System.Drawing.Size(153, 20)
        Me.Lb_titolo_cap.TabIndex = 13
        Me.Lb_titolo_cap.Text = "Tabulati di calcolo"
        '
        'Tc_Tabulati
        '
        Me.Tc_Tabulati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tc_Tabulati.Controls.Add(Me.TabP_elenco)
        Me.Tc_Tabulati.Controls.Add(Me.TabP_anteprima)
        Me.Tc_Tabulati.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tc_Tabulati.Location = New System.Drawing.Point(341, 0)
        Me.Tc_Tabulati.Name = "Tc_Tabulati"
        Me.Tc_Tabulati.SelectedIndex = 0
        Me.Tc_Tabulati.Size = New System.Drawing.Size(643, 639)
        Me.Tc_Tabulati.TabIndex = 10
        '
        'TabP_elenco
        '
        Me.TabP_elenco.BackColor = System.Drawing.Color.GhostWhite
        Me.TabP_elenco.Controls.Add(Me.Tv_tabulati)
        Me.TabP_elenco.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabP_elenco.Location = New System.Drawing.Point(4, 23)
        Me.TabP_elenco.Name = "TabP_elenco"
        Me.TabP_elenco.Padding = New System.Windows.Forms.Padding(3)
        Me.TabP_elenco.Size = New System.Drawing.Size(635, 612)
        Me.TabP_elenco.TabIndex = 0
        Me.TabP_elenco.Text = "Elenco file"
        '
        'Tv_tabulati
        '
        Me.Tv_tabulati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tv_tabulati.CheckBoxes = True
        Me.Tv_tabulati.Location = New System.Drawing.Point(3, 0)
        Me.Tv_tabulati.Name = "Tv_tabulati"
        Me.Tv_tabulati.Size = New System.Drawing.Size(629, 606)
        Me.Tv_tabulati.TabIndex = 0
        '
        'TabP_anteprima
        '
        Me.TabP_anteprima.BackColor = System.Drawing.Color.GhostWhite
        Me.TabP_anteprima.Controls.Add(Me.Panel1)
        Me.TabP_anteprima.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabP_anteprima.Location = New System.Drawing.Point(4, 23)
        Me.TabP_anteprima.Name = "TabP_anteprima"
        Me.TabP_anteprima.Padding = New System.Windows.Forms.Padding(3)
        Me.TabP_anteprima.Size = New System.Drawing.Size(635, 612)
        Me.TabP_anteprima.TabIndex = 1
        Me.TabP_anteprima.Text = "Anteprima"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel1.Controls.Add(Me.Rt_tabulati)
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(631, 629)
        Me.Panel1.TabIndex = 0
        '
        'Rt_tabulati
        '
        Me.Rt_tabulati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Rt_tabulati.BackColor = System.Drawing.Color.GhostWhite
        Me.Rt_tabulati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Rt_tabulati.Location = New System.Drawing.Point(0, 0)
        Me.Rt_tabulati.Name = "Rt_tabulati"
        Me.Rt_tabulati.ReadOnly = True
        Me.Rt_tabulati.Size = New System.Drawing.Size(631, 606)
        Me.Rt_tabulati.TabIndex = 10
        Me.Rt_tabulati.Text = ""
        '
        'Lb_doppioClick
        '
        Me.Lb_doppioClick.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb_doppioClick.AutoSize = True
        Me.Lb_doppioClick.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_doppioClick.Location = New System.Drawing.Point(345, 642)
        Me.Lb_doppioClick.Name = "Lb_doppioClick"
        Me.Lb_doppioClick.Size = New System.Drawing.Size(218, 13)
        Me.Lb_doppioClick.TabIndex = 1
        Me.Lb_doppioClick.Text = "Doppio click sul file per visualizzarlo."
        '
        'Lb_generazione_tab
        '
        Me.Lb_generazione_tab.AutoSize = True
        Me.Lb_generazione_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_generazione_tab.ForeColor = System.Drawing.Color.ForestGreen
        Me.Lb_generazione_tab.Location = New System.Drawing.Point(76, 15)
        Me.Lb_generazione_tab.Name = "Lb_generazione_tab"
        Me.Lb_generazione_tab.Size = New System.Drawing.Size(196, 14)
        Me.Lb_generazione_tab.TabIndex = 170
        Me.Lb_generazione_tab.Text = "Sto generando la relazione..."
        Me.Lb_generazione_tab.Visible = False
        '
        'Pb_generazione_tab
        '
        Me.Pb_generazione_tab.Image = CType(resources.GetObject("Pb_generazione_tab.Image"), System.Drawing.Image)
        Me.Pb_generazione_tab.Location = New System.Drawing.Point(38, 6)
        Me.Pb_generazione_tab.Name = "Pb_generazione_tab"
        Me.Pb_generazione_tab.Size = New System.Drawing.Size(32, 32)
        Me.Pb_generazione_tab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_generazione_tab.TabIndex = 169
        Me.Pb_generazione_tab.TabStop = False
        Me.Pb_generazione_tab.Visible = False
        '
        'Bt_aggiorna_tab
        '
        Me.Bt_aggiorna_tab.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_aggiorna_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_aggiorna_tab.ForeColor = System.Drawing.Color.Black
        Me.Bt_aggiorna_tab.Image = CType(resources.GetObject("Bt_aggiorna_tab.Image"), System.Drawing.Image)
        Me.Bt_aggiorna_tab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_aggiorna_tab.Location = New System.Drawing.Point(9, 63)
        Me.Bt_aggiorna_tab.Name = "Bt_aggiorna_tab"
        Me.Bt_aggiorna_tab.Size = New System.Drawing.Size(160, 25)
        Me.Bt_aggiorna_tab.TabIndex = 0
        Me.Bt_aggiorna_tab.Text = "Aggiorna anteprima"
        Me.Bt_aggiorna_tab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_aggiorna_tab.UseVisualStyleBackColor = True
        '
        'Bt_SalvaVis_tab
        '
        Me.Bt_SalvaVis_tab.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaVis_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaVis_tab.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaVis_tab.Image = CType(resources.GetObject("Bt_SalvaVis_tab.Image"), System.Drawing.Image)
        Me.Bt_SalvaVis_tab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaVis_tab.Location = New System.Drawing.Point(175, 63)
        Me.Bt_SalvaVis_tab.Name = "Bt_SalvaVis_tab"
        Me.Bt_SalvaVis_tab.Size = New System.Drawing.Size(150, 25)
        Me.Bt_SalvaVis_tab.TabIndex = 1
        Me.Bt_SalvaVis_tab.Text = "Salva e Visualizza"
        Me.Bt_SalvaVis_tab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaVis_tab.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.Bt_Chiudi_tab)
        Me.Panel3.Controls.Add(Me.Bt_Annulla_tab)
        Me.Panel3.Controls.Add(Me.Bt_SalvaChiu_tab)
        Me.Panel3.Controls.Add(Me.Bt_aggiorna_tab)
        Me.Panel3.Controls.Add(Me.Pb_generazione_tab)
        Me.Panel3.Controls.Add(Me.Lb_generazione_tab)
        Me.Panel3.Controls.Add(Me.Bt_SalvaVis_tab)
        Me.Panel3.Location = New System.Drawing.Point(2, 521)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(335, 141)
        Me.Panel3.TabIndex = 11
        '
        'Bt_Chiudi_tab
        '
        Me.Bt_Chiudi_tab.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Chiudi_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Chiudi_tab.ForeColor = System.Drawing.Color.Black
        Me.Bt_Chiudi_tab.Image = CType(resources.GetObject("Bt_Chiudi_tab.Image"), System.Drawing.Image)
        Me.Bt_Chiudi_tab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Chiudi_tab.Location = New System.Drawing.Point(153, 94)
        Me.Bt_Chiudi_tab.Name = "Bt_Chiudi_tab"
        Me.Bt_Chiudi_tab.Size = New System.Drawing.Size(70, 25)
        Me.Bt_Chiudi_tab.TabIndex = 3
        Me.Bt_Chiudi_tab.Text = "Chiudi"
        Me.Bt_Chiudi_tab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Chiudi_tab.UseVisualStyleBackColor = True
        '
        'Bt_Annulla_tab
        '
        Me.Bt_Annulla_tab.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Annulla_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Annulla_tab.ForeColor = System.Drawing.Color.Black
        Me.Bt_Annulla_tab.Image = CType(resources.GetObject("Bt_Annulla_tab.Image"), System.Drawing.Image)
        Me.Bt_Annulla_tab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Annulla_tab.Location = New System.Drawing.Point(229, 95)
        Me.Bt_Annulla_tab.Name = "Bt_Annulla_tab"
        Me.Bt_Annulla_tab.Size = New System.Drawing.Size(80, 25)
        Me.Bt_Annulla_tab.TabIndex = 4
        Me.Bt_Annulla_tab.Text = "Annulla"
        Me.Bt_Annulla_tab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Annulla_tab.UseVisualStyleBackColor = True
        '
        'Bt_SalvaChiu_tab
        '
        Me.Bt_SalvaChiu_tab.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaChiu_tab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaChiu_tab.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaChiu_tab.Image = CType(resources.GetObject("Bt_SalvaChiu_tab.Image"), System.Drawing.Image)
        Me.Bt_SalvaChiu_tab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaChiu_tab.Location = New System.Drawing.Point(25, 94)
        Me.Bt_SalvaChiu_tab.Name = "Bt_SalvaChiu_tab"
        Me.Bt_SalvaChiu_tab.Size = New System.Drawing.Size(125, 25)
        Me.Bt_SalvaChiu_tab.TabIndex = 2
        Me.Bt_SalvaChiu_tab.Text = "Salva e Chiudi"
        Me.Bt_SalvaChiu_tab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaChiu_tab.UseVisualStyleBackColor = True
        '
        'RD1_00_tabulati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Lb_doppioClick)
        Me.Controls.Add(Me.Tc_Tabulati)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RD1_00_tabulati"
        Me.Text = "RD1_00_tabulati"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Pb_gerarchia_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_VerPlinti_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_VerCap_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_VerAsteLeg_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_VerMur_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_VerSez_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_VerNodAcc_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_VerAsteAcc_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_VerPiastre_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_verPil_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_verTravi_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_sol_gusci_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_sol_aste_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_reazioni_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_Spost_tab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_DatiStr_tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tc_Tabulati.ResumeLayout(False)
        Me.TabP_elenco.ResumeLayout(False)
        Me.TabP_anteprima.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.Pb_generazione_tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
