Partial Class RD1_00_IntrEcarichi
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla usando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_IntrEcarichi))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Pb_ImmPressioni = New System.Windows.Forms.PictureBox()
        Me.Ck_pressioni_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_defo_intr = New System.Windows.Forms.CheckBox()
        Me.Lb_allegati = New System.Windows.Forms.Label()
        Me.Ck_MurVerifica_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_LegnoPercent_intr = New System.Windows.Forms.CheckBox()
        Me.Bt_allegati_intr = New System.Windows.Forms.Button()
        Me.Ck_AccTensioni_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_Risultati_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_AccPercent_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_gerarchia_intr = New System.Windows.Forms.CheckBox()
        Me.Bt_TestoCarichi_intr = New System.Windows.Forms.Button()
        Me.Bt_TestoFond_intr = New System.Windows.Forms.Button()
        Me.Bt_TestoOpere_intr = New System.Windows.Forms.Button()
        Me.Ck_ImmProve_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_ImmGerar_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_fondazione_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_ImmSpost_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_ImmSolFlet_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_ImmSolTaglio_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_ImmSfNorm_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_ImmSolGusci_intr = New System.Windows.Forms.CheckBox()
        Me.Bt_ImmSat_intr = New System.Windows.Forms.Button()
        Me.Ck_ImmSat_intr = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Ck_criteri_intr = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Ck_ImmStrat_intr = New System.Windows.Forms.CheckBox()
        Me.Ck_ImmAssGen_intr = New System.Windows.Forms.CheckBox()
        Me.Lb_titolo_cap = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Pb_deformate = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmLegnPerc = New System.Windows.Forms.PictureBox()
        Me.Pb_AssGen_intr = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmMurVer = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmStrat_intr = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmSat_intr = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmSolGusci_intr = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmSfNorm_intr = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmSolTaglio_intr = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmAccTens = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmSolFlet_intr = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmSpost_intr = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmGerar_intr = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmAccPerc = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmProve_intr = New System.Windows.Forms.PictureBox()
        Me.Lb_generazione_intr = New System.Windows.Forms.Label()
        Me.Pb_generazione_intr = New System.Windows.Forms.PictureBox()
        Me.Bt_SalvaVis_intr = New System.Windows.Forms.Button()
        Me.Bt_aggiorna_intr = New System.Windows.Forms.Button()
        Me.Rt_IntrEcarichi = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Bt_Chiudi_intr = New System.Windows.Forms.Button()
        Me.Bt_Annulla_intr = New System.Windows.Forms.Button()
        Me.Bt_SalvaChiu_intr = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        CType(Me.Pb_ImmPressioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.Pb_deformate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmLegnPerc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_AssGen_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmMurVer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmStrat_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmSat_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmSolGusci_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmSfNorm_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmSolTaglio_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmAccTens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmSolFlet_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmSpost_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmGerar_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmAccPerc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmProve_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_generazione_intr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Pb_ImmPressioni)
        Me.Panel2.Controls.Add(Me.Ck_pressioni_intr)
        Me.Panel2.Controls.Add(Me.Ck_defo_intr)
        Me.Panel2.Controls.Add(Me.Lb_allegati)
        Me.Panel2.Controls.Add(Me.Ck_MurVerifica_intr)
        Me.Panel2.Controls.Add(Me.Ck_LegnoPercent_intr)
        Me.Panel2.Controls.Add(Me.Bt_allegati_intr)
        Me.Panel2.Controls.Add(Me.Ck_AccTensioni_intr)
        Me.Panel2.Controls.Add(Me.Ck_Risultati_intr)
        Me.Panel2.Controls.Add(Me.Ck_AccPercent_intr)
        Me.Panel2.Controls.Add(Me.Ck_gerarchia_intr)
        Me.Panel2.Controls.Add(Me.Bt_TestoCarichi_intr)
        Me.Panel2.Controls.Add(Me.Bt_TestoFond_intr)
        Me.Panel2.Controls.Add(Me.Bt_TestoOpere_intr)
        Me.Panel2.Controls.Add(Me.Ck_ImmProve_intr)
        Me.Panel2.Controls.Add(Me.Ck_ImmGerar_intr)
        Me.Panel2.Controls.Add(Me.Ck_fondazione_intr)
        Me.Panel2.Controls.Add(Me.Ck_ImmSpost_intr)
        Me.Panel2.Controls.Add(Me.Ck_ImmSolFlet_intr)
        Me.Panel2.Controls.Add(Me.Ck_ImmSolTaglio_intr)
        Me.Panel2.Controls.Add(Me.Ck_ImmSfNorm_intr)
        Me.Panel2.Controls.Add(Me.Ck_ImmSolGusci_intr)
        Me.Panel2.Controls.Add(Me.Bt_ImmSat_intr)
        Me.Panel2.Controls.Add(Me.Ck_ImmSat_intr)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Ck_criteri_intr)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Ck_ImmStrat_intr)
        Me.Panel2.Controls.Add(Me.Ck_ImmAssGen_intr)
        Me.Panel2.Controls.Add(Me.Lb_titolo_cap)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Location = New System.Drawing.Point(4, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(335, 541)
        Me.Panel2.TabIndex = 8
        '
        'Pb_ImmPressioni
        '
        Me.Pb_ImmPressioni.BackColor = System.Drawing.Color.White
        Me.Pb_ImmPressioni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmPressioni.Image = CType(resources.GetObject("Pb_ImmPressioni.Image"), System.Drawing.Image)
        Me.Pb_ImmPressioni.Location = New System.Drawing.Point(267, 677)
        Me.Pb_ImmPressioni.Name = "Pb_ImmPressioni"
        Me.Pb_ImmPressioni.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmPressioni.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmPressioni.TabIndex = 168
        Me.Pb_ImmPressioni.TabStop = False
        '
        'Ck_pressioni_intr
        '
        Me.Ck_pressioni_intr.AutoSize = True
        Me.Ck_pressioni_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_pressioni_intr.Location = New System.Drawing.Point(27, 676)
        Me.Ck_pressioni_intr.Name = "Ck_pressioni_intr"
        Me.Ck_pressioni_intr.Size = New System.Drawing.Size(143, 17)
        Me.Ck_pressioni_intr.TabIndex = 167
        Me.Ck_pressioni_intr.Text = "Pressioni sul terreno"
        Me.Ck_pressioni_intr.UseVisualStyleBackColor = True
        '
        'Ck_defo_intr
        '
        Me.Ck_defo_intr.AutoSize = True
        Me.Ck_defo_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_defo_intr.Location = New System.Drawing.Point(27, 562)
        Me.Ck_defo_intr.Name = "Ck_defo_intr"
        Me.Ck_defo_intr.Size = New System.Drawing.Size(86, 17)
        Me.Ck_defo_intr.TabIndex = 166
        Me.Ck_defo_intr.Text = "Deformate"
        Me.Ck_defo_intr.UseVisualStyleBackColor = True
        '
        'Lb_allegati
        '
        Me.Lb_allegati.AutoSize = True
        Me.Lb_allegati.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_allegati.Location = New System.Drawing.Point(24, 733)
        Me.Lb_allegati.Name = "Lb_allegati"
        Me.Lb_allegati.Size = New System.Drawing.Size(58, 14)
        Me.Lb_allegati.TabIndex = 165
        Me.Lb_allegati.Text = "Allegati:"
        '
        'Ck_MurVerifica_intr
        '
        Me.Ck_MurVerifica_intr.AutoSize = True
        Me.Ck_MurVerifica_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_MurVerifica_intr.Location = New System.Drawing.Point(27, 653)
        Me.Ck_MurVerifica_intr.Name = "Ck_MurVerifica_intr"
        Me.Ck_MurVerifica_intr.Size = New System.Drawing.Size(133, 17)
        Me.Ck_MurVerifica_intr.TabIndex = 21
        Me.Ck_MurVerifica_intr.Text = "Verifiche muratura"
        Me.Ck_MurVerifica_intr.UseVisualStyleBackColor = True
        '
        'Ck_LegnoPercent_intr
        '
        Me.Ck_LegnoPercent_intr.AutoSize = True
        Me.Ck_LegnoPercent_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_LegnoPercent_intr.Location = New System.Drawing.Point(27, 630)
        Me.Ck_LegnoPercent_intr.Name = "Ck_LegnoPercent_intr"
        Me.Ck_LegnoPercent_intr.Size = New System.Drawing.Size(145, 17)
        Me.Ck_LegnoPercent_intr.TabIndex = 20
        Me.Ck_LegnoPercent_intr.Text = "Utilizzo % aste legno"
        Me.Ck_LegnoPercent_intr.UseVisualStyleBackColor = True
        '
        'Bt_allegati_intr
        '
        Me.Bt_allegati_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_allegati_intr.Image = CType(resources.GetObject("Bt_allegati_intr.Image"), System.Drawing.Image)
        Me.Bt_allegati_intr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_allegati_intr.Location = New System.Drawing.Point(116, 705)
        Me.Bt_allegati_intr.Name = "Bt_allegati_intr"
        Me.Bt_allegati_intr.Size = New System.Drawing.Size(86, 25)
        Me.Bt_allegati_intr.TabIndex = 22
        Me.Bt_allegati_intr.Text = "Allegati"
        Me.Bt_allegati_intr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_allegati_intr.UseVisualStyleBackColor = True
        '
        'Ck_AccTensioni_intr
        '
        Me.Ck_AccTensioni_intr.AutoSize = True
        Me.Ck_AccTensioni_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_AccTensioni_intr.Location = New System.Drawing.Point(27, 607)
        Me.Ck_AccTensioni_intr.Name = "Ck_AccTensioni_intr"
        Me.Ck_AccTensioni_intr.Size = New System.Drawing.Size(144, 17)
        Me.Ck_AccTensioni_intr.TabIndex = 19
        Me.Ck_AccTensioni_intr.Text = "Tensioni aste acciaio"
        Me.Ck_AccTensioni_intr.UseVisualStyleBackColor = True
        '
        'Ck_Risultati_intr
        '
        Me.Ck_Risultati_intr.AutoSize = True
        Me.Ck_Risultati_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_Risultati_intr.Location = New System.Drawing.Point(8, 534)
        Me.Ck_Risultati_intr.Name = "Ck_Risultati_intr"
        Me.Ck_Risultati_intr.Size = New System.Drawing.Size(97, 18)
        Me.Ck_Risultati_intr.TabIndex = 17
        Me.Ck_Risultati_intr.Text = "8 - Risultati"
        Me.Ck_Risultati_intr.UseVisualStyleBackColor = True
        '
        'Ck_AccPercent_intr
        '
        Me.Ck_AccPercent_intr.AutoSize = True
        Me.Ck_AccPercent_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_AccPercent_intr.Location = New System.Drawing.Point(27, 584)
        Me.Ck_AccPercent_intr.Name = "Ck_AccPercent_intr"
        Me.Ck_AccPercent_intr.Size = New System.Drawing.Size(153, 17)
        Me.Ck_AccPercent_intr.TabIndex = 18
        Me.Ck_AccPercent_intr.Text = "Utilizzo % aste acciaio"
        Me.Ck_AccPercent_intr.UseVisualStyleBackColor = True
        '
        'Ck_gerarchia_intr
        '
        Me.Ck_gerarchia_intr.AutoSize = True
        Me.Ck_gerarchia_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_gerarchia_intr.Location = New System.Drawing.Point(7, 473)
        Me.Ck_gerarchia_intr.Name = "Ck_gerarchia_intr"
        Me.Ck_gerarchia_intr.Size = New System.Drawing.Size(258, 18)
        Me.Ck_gerarchia_intr.TabIndex = 15
        Me.Ck_gerarchia_intr.Text = "7 - Verifica gerarchia delle resistenze"
        Me.Ck_gerarchia_intr.UseVisualStyleBackColor = True
        '
        'Bt_TestoCarichi_intr
        '
        Me.Bt_TestoCarichi_intr.AutoSize = True
        Me.Bt_TestoCarichi_intr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_TestoCarichi_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_TestoCarichi_intr.Image = CType(resources.GetObject("Bt_TestoCarichi_intr.Image"), System.Drawing.Image)
        Me.Bt_TestoCarichi_intr.Location = New System.Drawing.Point(282, 274)
        Me.Bt_TestoCarichi_intr.Name = "Bt_TestoCarichi_intr"
        Me.Bt_TestoCarichi_intr.Size = New System.Drawing.Size(30, 30)
        Me.Bt_TestoCarichi_intr.TabIndex = 9
        Me.Bt_TestoCarichi_intr.UseVisualStyleBackColor = True
        '
        'Bt_TestoFond_intr
        '
        Me.Bt_TestoFond_intr.AutoSize = True
        Me.Bt_TestoFond_intr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_TestoFond_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_TestoFond_intr.Image = CType(resources.GetObject("Bt_TestoFond_intr.Image"), System.Drawing.Image)
        Me.Bt_TestoFond_intr.Location = New System.Drawing.Point(282, 167)
        Me.Bt_TestoFond_intr.Name = "Bt_TestoFond_intr"
        Me.Bt_TestoFond_intr.Size = New System.Drawing.Size(30, 30)
        Me.Bt_TestoFond_intr.TabIndex = 4
        Me.Bt_TestoFond_intr.UseVisualStyleBackColor = True
        '
        'Bt_TestoOpere_intr
        '
        Me.Bt_TestoOpere_intr.AutoSize = True
        Me.Bt_TestoOpere_intr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_TestoOpere_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_TestoOpere_intr.Image = CType(resources.GetObject("Bt_TestoOpere_intr.Image"), System.Drawing.Image)
        Me.Bt_TestoOpere_intr.Location = New System.Drawing.Point(282, 55)
        Me.Bt_TestoOpere_intr.Name = "Bt_TestoOpere_intr"
        Me.Bt_TestoOpere_intr.Size = New System.Drawing.Size(30, 30)
        Me.Bt_TestoOpere_intr.TabIndex = 0
        Me.Bt_TestoOpere_intr.UseVisualStyleBackColor = True
        '
        'Ck_ImmProve_intr
        '
        Me.Ck_ImmProve_intr.AutoSize = True
        Me.Ck_ImmProve_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmProve_intr.Location = New System.Drawing.Point(37, 214)
        Me.Ck_ImmProve_intr.Name = "Ck_ImmProve_intr"
        Me.Ck_ImmProve_intr.Size = New System.Drawing.Size(97, 17)
        Me.Ck_ImmProve_intr.TabIndex = 7
        Me.Ck_ImmProve_intr.Text = "Prove in sito"
        Me.Ck_ImmProve_intr.UseVisualStyleBackColor = True
        '
        'Ck_ImmGerar_intr
        '
        Me.Ck_ImmGerar_intr.AutoSize = True
        Me.Ck_ImmGerar_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmGerar_intr.Location = New System.Drawing.Point(27, 504)
        Me.Ck_ImmGerar_intr.Name = "Ck_ImmGerar_intr"
        Me.Ck_ImmGerar_intr.Size = New System.Drawing.Size(175, 17)
        Me.Ck_ImmGerar_intr.TabIndex = 16
        Me.Ck_ImmGerar_intr.Text = "Gerarchia delle resistenze"
        Me.Ck_ImmGerar_intr.UseVisualStyleBackColor = True
        '
        'Ck_fondazione_intr
        '
        Me.Ck_fondazione_intr.AutoSize = True
        Me.Ck_fondazione_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_fondazione_intr.Location = New System.Drawing.Point(8, 167)
        Me.Ck_fondazione_intr.Name = "Ck_fondazione_intr"
        Me.Ck_fondazione_intr.Size = New System.Drawing.Size(120, 18)
        Me.Ck_fondazione_intr.TabIndex = 5
        Me.Ck_fondazione_intr.Text = "3 - Fondazione"
        Me.Ck_fondazione_intr.UseVisualStyleBackColor = True
        '
        'Ck_ImmSpost_intr
        '
        Me.Ck_ImmSpost_intr.AutoSize = True
        Me.Ck_ImmSpost_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmSpost_intr.Location = New System.Drawing.Point(27, 442)
        Me.Ck_ImmSpost_intr.Name = "Ck_ImmSpost_intr"
        Me.Ck_ImmSpost_intr.Size = New System.Drawing.Size(96, 17)
        Me.Ck_ImmSpost_intr.TabIndex = 14
        Me.Ck_ImmSpost_intr.Text = "Spostamenti"
        Me.Ck_ImmSpost_intr.UseVisualStyleBackColor = True
        '
        'Ck_ImmSolFlet_intr
        '
        Me.Ck_ImmSolFlet_intr.AutoSize = True
        Me.Ck_ImmSolFlet_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmSolFlet_intr.Location = New System.Drawing.Point(27, 419)
        Me.Ck_ImmSolFlet_intr.Name = "Ck_ImmSolFlet_intr"
        Me.Ck_ImmSolFlet_intr.Size = New System.Drawing.Size(146, 17)
        Me.Ck_ImmSolFlet_intr.TabIndex = 13
        Me.Ck_ImmSolFlet_intr.Text = "Sollecitazioni flettenti"
        Me.Ck_ImmSolFlet_intr.UseVisualStyleBackColor = True
        '
        'Ck_ImmSolTaglio_intr
        '
        Me.Ck_ImmSolTaglio_intr.AutoSize = True
        Me.Ck_ImmSolTaglio_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmSolTaglio_intr.Location = New System.Drawing.Point(27, 396)
        Me.Ck_ImmSolTaglio_intr.Name = "Ck_ImmSolTaglio_intr"
        Me.Ck_ImmSolTaglio_intr.Size = New System.Drawing.Size(148, 17)
        Me.Ck_ImmSolTaglio_intr.TabIndex = 12
        Me.Ck_ImmSolTaglio_intr.Text = "Sollecitazioni di taglio"
        Me.Ck_ImmSolTaglio_intr.UseVisualStyleBackColor = True
        '
        'Ck_ImmSfNorm_intr
        '
        Me.Ck_ImmSfNorm_intr.AutoSize = True
        Me.Ck_ImmSfNorm_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmSfNorm_intr.Location = New System.Drawing.Point(27, 372)
        Me.Ck_ImmSfNorm_intr.Name = "Ck_ImmSfNorm_intr"
        Me.Ck_ImmSfNorm_intr.Size = New System.Drawing.Size(113, 17)
        Me.Ck_ImmSfNorm_intr.TabIndex = 11
        Me.Ck_ImmSfNorm_intr.Text = "Sforzo normale"
        Me.Ck_ImmSfNorm_intr.UseVisualStyleBackColor = True
        '
        'Ck_ImmSolGusci_intr
        '
        Me.Ck_ImmSolGusci_intr.AutoSize = True
        Me.Ck_ImmSolGusci_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmSolGusci_intr.Location = New System.Drawing.Point(27, 350)
        Me.Ck_ImmSolGusci_intr.Name = "Ck_ImmSolGusci_intr"
        Me.Ck_ImmSolGusci_intr.Size = New System.Drawing.Size(171, 17)
        Me.Ck_ImmSolGusci_intr.TabIndex = 10
        Me.Ck_ImmSolGusci_intr.Text = "Sollecitazioni setti e gusci"
        Me.Ck_ImmSolGusci_intr.UseVisualStyleBackColor = True
        '
        'Bt_ImmSat_intr
        '
        Me.Bt_ImmSat_intr.AutoSize = True
        Me.Bt_ImmSat_intr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_ImmSat_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_ImmSat_intr.Location = New System.Drawing.Point(164, 102)
        Me.Bt_ImmSat_intr.Name = "Bt_ImmSat_intr"
        Me.Bt_ImmSat_intr.Size = New System.Drawing.Size(67, 24)
        Me.Bt_ImmSat_intr.TabIndex = 3
        Me.Bt_ImmSat_intr.Text = "Sfoglia.."
        Me.Bt_ImmSat_intr.UseVisualStyleBackColor = True
        '
        'Ck_ImmSat_intr
        '
        Me.Ck_ImmSat_intr.AutoSize = True
        Me.Ck_ImmSat_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmSat_intr.Location = New System.Drawing.Point(37, 107)
        Me.Ck_ImmSat_intr.Name = "Ck_ImmSat_intr"
        Me.Ck_ImmSat_intr.Size = New System.Drawing.Size(87, 17)
        Me.Ck_ImmSat_intr.TabIndex = 2
        Me.Ck_ImmSat_intr.Text = "Ubicazione"
        Me.Ck_ImmSat_intr.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 316)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(288, 14)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "6 - Analisi del comportamento delle strutture"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 282)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(158, 14)
        Me.Label5.TabIndex = 101
        Me.Label5.Text = "5 - Azioni sulle strutture"
        '
        'Ck_criteri_intr
        '
        Me.Ck_criteri_intr.AutoSize = True
        Me.Ck_criteri_intr.Checked = True
        Me.Ck_criteri_intr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ck_criteri_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_criteri_intr.Location = New System.Drawing.Point(7, 248)
        Me.Ck_criteri_intr.Name = "Ck_criteri_intr"
        Me.Ck_criteri_intr.Size = New System.Drawing.Size(292, 18)
        Me.Ck_criteri_intr.TabIndex = 8
        Me.Ck_criteri_intr.Text = "4 - Criteri di progettazione e modellazione"
        Me.Ck_criteri_intr.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 14)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "2 - Normativa di riferimento"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(175, 14)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "1 - Descrizione delle opere"
        '
        'Ck_ImmStrat_intr
        '
        Me.Ck_ImmStrat_intr.AutoSize = True
        Me.Ck_ImmStrat_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmStrat_intr.Location = New System.Drawing.Point(37, 191)
        Me.Ck_ImmStrat_intr.Name = "Ck_ImmStrat_intr"
        Me.Ck_ImmStrat_intr.Size = New System.Drawing.Size(89, 17)
        Me.Ck_ImmStrat_intr.TabIndex = 6
        Me.Ck_ImmStrat_intr.Text = "Stratigrafia"
        Me.Ck_ImmStrat_intr.UseVisualStyleBackColor = True
        '
        'Ck_ImmAssGen_intr
        '
        Me.Ck_ImmAssGen_intr.AutoSize = True
        Me.Ck_ImmAssGen_intr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmAssGen_intr.Location = New System.Drawing.Point(37, 84)
        Me.Ck_ImmAssGen_intr.Name = "Ck_ImmAssGen_intr"
        Me.Ck_ImmAssGen_intr.Size = New System.Drawing.Size(158, 17)
        Me.Ck_ImmAssGen_intr.TabIndex = 1
        Me.Ck_ImmAssGen_intr.Text = "Assonometria generale"
        Me.Ck_ImmAssGen_intr.UseVisualStyleBackColor = True
        '
        'Lb_titolo_cap
        '
        Me.Lb_titolo_cap.AutoSize = True
        Me.Lb_titolo_cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_titolo_cap.Location = New System.Drawing.Point(79, 12)
        Me.Lb_titolo_cap.Name = "Lb_titolo_cap"
        Me.Lb_titolo_cap.Size = New System.Drawing.Size(175, 20)
        Me.Lb_titolo_cap.TabIndex = 13
        Me.Lb_titolo_cap.Text = "Relazione illustrativa"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Pb_deformate)
        Me.Panel3.Controls.Add(Me.Pb_ImmLegnPerc)
        Me.Panel3.Controls.Add(Me.Pb_AssGen_intr)
        Me.Panel3.Controls.Add(Me.Pb_ImmMurVer)
        Me.Panel3.Controls.Add(Me.Pb_ImmStrat_intr)
        Me.Panel3.Controls.Add(Me.Pb_ImmSat_intr)
        Me.Panel3.Controls.Add(Me.Pb_ImmSolGusci_intr)
        Me.Panel3.Controls.Add(Me.Pb_ImmSfNorm_intr)
        Me.Panel3.Controls.Add(Me.Pb_ImmSolTaglio_intr)
        Me.Panel3.Controls.Add(Me.Pb_ImmAccTens)
        Me.Panel3.Controls.Add(Me.Pb_ImmSolFlet_intr)
        Me.Panel3.Controls.Add(Me.Pb_ImmSpost_intr)
        Me.Panel3.Controls.Add(Me.Pb_ImmGerar_intr)
        Me.Panel3.Controls.Add(Me.Pb_ImmAccPerc)
        Me.Panel3.Controls.Add(Me.Pb_ImmProve_intr)
        Me.Panel3.Location = New System.Drawing.Point(266, 75)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(19, 595)
        Me.Panel3.TabIndex = 127
        '
        'Pb_deformate
        '
        Me.Pb_deformate.BackColor = System.Drawing.Color.White
        Me.Pb_deformate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_deformate.Image = CType(resources.GetObject("Pb_deformate.Image"), System.Drawing.Image)
        Me.Pb_deformate.Location = New System.Drawing.Point(0, 488)
        Me.Pb_deformate.Name = "Pb_deformate"
        Me.Pb_deformate.Size = New System.Drawing.Size(16, 16)
        Me.Pb_deformate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_deformate.TabIndex = 135
        Me.Pb_deformate.TabStop = False
        '
        'Pb_ImmLegnPerc
        '
        Me.Pb_ImmLegnPerc.BackColor = System.Drawing.Color.White
        Me.Pb_ImmLegnPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmLegnPerc.Image = CType(resources.GetObject("Pb_ImmLegnPerc.Image"), System.Drawing.Image)
        Me.Pb_ImmLegnPerc.Location = New System.Drawing.Point(0, 556)
        Me.Pb_ImmLegnPerc.Name = "Pb_ImmLegnPerc"
        Me.Pb_ImmLegnPerc.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmLegnPerc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmLegnPerc.TabIndex = 132
        Me.Pb_ImmLegnPerc.TabStop = False
        '
        'Pb_AssGen_intr
        '
        Me.Pb_AssGen_intr.BackColor = System.Drawing.Color.White
        Me.Pb_AssGen_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_AssGen_intr.Image = CType(resources.GetObject("Pb_AssGen_intr.Image"), System.Drawing.Image)
        Me.Pb_AssGen_intr.Location = New System.Drawing.Point(0, 9)
        Me.Pb_AssGen_intr.Name = "Pb_AssGen_intr"
        Me.Pb_AssGen_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_AssGen_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_AssGen_intr.TabIndex = 9
        Me.Pb_AssGen_intr.TabStop = False
        '
        'Pb_ImmMurVer
        '
        Me.Pb_ImmMurVer.BackColor = System.Drawing.Color.White
        Me.Pb_ImmMurVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmMurVer.Image = CType(resources.GetObject("Pb_ImmMurVer.Image"), System.Drawing.Image)
        Me.Pb_ImmMurVer.Location = New System.Drawing.Point(0, 579)
        Me.Pb_ImmMurVer.Name = "Pb_ImmMurVer"
        Me.Pb_ImmMurVer.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmMurVer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmMurVer.TabIndex = 134
        Me.Pb_ImmMurVer.TabStop = False
        '
        'Pb_ImmStrat_intr
        '
        Me.Pb_ImmStrat_intr.BackColor = System.Drawing.Color.White
        Me.Pb_ImmStrat_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmStrat_intr.Image = CType(resources.GetObject("Pb_ImmStrat_intr.Image"), System.Drawing.Image)
        Me.Pb_ImmStrat_intr.Location = New System.Drawing.Point(0, 119)
        Me.Pb_ImmStrat_intr.Name = "Pb_ImmStrat_intr"
        Me.Pb_ImmStrat_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmStrat_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmStrat_intr.TabIndex = 19
        Me.Pb_ImmStrat_intr.TabStop = False
        '
        'Pb_ImmSat_intr
        '
        Me.Pb_ImmSat_intr.BackColor = System.Drawing.Color.White
        Me.Pb_ImmSat_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmSat_intr.Image = CType(resources.GetObject("Pb_ImmSat_intr.Image"), System.Drawing.Image)
        Me.Pb_ImmSat_intr.Location = New System.Drawing.Point(0, 32)
        Me.Pb_ImmSat_intr.Name = "Pb_ImmSat_intr"
        Me.Pb_ImmSat_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmSat_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmSat_intr.TabIndex = 103
        Me.Pb_ImmSat_intr.TabStop = False
        '
        'Pb_ImmSolGusci_intr
        '
        Me.Pb_ImmSolGusci_intr.BackColor = System.Drawing.Color.White
        Me.Pb_ImmSolGusci_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmSolGusci_intr.Image = CType(resources.GetObject("Pb_ImmSolGusci_intr.Image"), System.Drawing.Image)
        Me.Pb_ImmSolGusci_intr.Location = New System.Drawing.Point(0, 276)
        Me.Pb_ImmSolGusci_intr.Name = "Pb_ImmSolGusci_intr"
        Me.Pb_ImmSolGusci_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmSolGusci_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmSolGusci_intr.TabIndex = 106
        Me.Pb_ImmSolGusci_intr.TabStop = False
        '
        'Pb_ImmSfNorm_intr
        '
        Me.Pb_ImmSfNorm_intr.BackColor = System.Drawing.Color.White
        Me.Pb_ImmSfNorm_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmSfNorm_intr.Image = CType(resources.GetObject("Pb_ImmSfNorm_intr.Image"), System.Drawing.Image)
        Me.Pb_ImmSfNorm_intr.Location = New System.Drawing.Point(0, 299)
        Me.Pb_ImmSfNorm_intr.Name = "Pb_ImmSfNorm_intr"
        Me.Pb_ImmSfNorm_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmSfNorm_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmSfNorm_intr.TabIndex = 108
        Me.Pb_ImmSfNorm_intr.TabStop = False
        '
        'Pb_ImmSolTaglio_intr
        '
        Me.Pb_ImmSolTaglio_intr.BackColor = System.Drawing.Color.White
        Me.Pb_ImmSolTaglio_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmSolTaglio_intr.Image = CType(resources.GetObject("Pb_ImmSolTaglio_intr.Image"), System.Drawing.Image)
        Me.Pb_ImmSolTaglio_intr.Location = New System.Drawing.Point(0, 322)
        Me.Pb_ImmSolTaglio_intr.Name = "Pb_ImmSolTaglio_intr"
        Me.Pb_ImmSolTaglio_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmSolTaglio_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmSolTaglio_intr.TabIndex = 110
        Me.Pb_ImmSolTaglio_intr.TabStop = False
        '
        'Pb_ImmAccTens
        '
        Me.Pb_ImmAccTens.BackColor = System.Drawing.Color.White
        Me.Pb_ImmAccTens.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmAccTens.Image = CType(resources.GetObject("Pb_ImmAccTens.Image"), System.Drawing.Image)
        Me.Pb_ImmAccTens.Location = New System.Drawing.Point(0, 533)
        Me.Pb_ImmAccTens.Name = "Pb_ImmAccTens"
        Me.Pb_ImmAccTens.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmAccTens.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmAccTens.TabIndex = 130
        Me.Pb_ImmAccTens.TabStop = False
        '
        'Pb_ImmSolFlet_intr
        '
        Me.Pb_ImmSolFlet_intr.BackColor = System.Drawing.Color.White
        Me.Pb_ImmSolFlet_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmSolFlet_intr.Image = CType(resources.GetObject("Pb_ImmSolFlet_intr.Image"), System.Drawing.Image)
        Me.Pb_ImmSolFlet_intr.Location = New System.Drawing.Point(0, 344)
        Me.Pb_ImmSolFlet_intr.Name = "Pb_ImmSolFlet_intr"
        Me.Pb_ImmSolFlet_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmSolFlet_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmSolFlet_intr.TabIndex = 112
        Me.Pb_ImmSolFlet_intr.TabStop = False
        '
        'Pb_ImmSpost_intr
        '
        Me.Pb_ImmSpost_intr.BackColor = System.Drawing.Color.White
        Me.Pb_ImmSpost_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmSpost_intr.Image = CType(resources.GetObject("Pb_ImmSpost_intr.Image"), System.Drawing.Image)
        Me.Pb_ImmSpost_intr.Location = New System.Drawing.Point(0, 367)
        Me.Pb_ImmSpost_intr.Name = "Pb_ImmSpost_intr"
        Me.Pb_ImmSpost_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmSpost_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmSpost_intr.TabIndex = 114
        Me.Pb_ImmSpost_intr.TabStop = False
        '
        'Pb_ImmGerar_intr
        '
        Me.Pb_ImmGerar_intr.BackColor = System.Drawing.Color.White
        Me.Pb_ImmGerar_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmGerar_intr.Image = CType(resources.GetObject("Pb_ImmGerar_intr.Image"), System.Drawing.Image)
        Me.Pb_ImmGerar_intr.Location = New System.Drawing.Point(0, 430)
        Me.Pb_ImmGerar_intr.Name = "Pb_ImmGerar_intr"
        Me.Pb_ImmGerar_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmGerar_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmGerar_intr.TabIndex = 117
        Me.Pb_ImmGerar_intr.TabStop = False
        '
        'Pb_ImmAccPerc
        '
        Me.Pb_ImmAccPerc.BackColor = System.Drawing.Color.White
        Me.Pb_ImmAccPerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmAccPerc.Image = CType(resources.GetObject("Pb_ImmAccPerc.Image"), System.Drawing.Image)
        Me.Pb_ImmAccPerc.Location = New System.Drawing.Point(0, 510)
        Me.Pb_ImmAccPerc.Name = "Pb_ImmAccPerc"
        Me.Pb_ImmAccPerc.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmAccPerc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmAccPerc.TabIndex = 127
        Me.Pb_ImmAccPerc.TabStop = False
        '
        'Pb_ImmProve_intr
        '
        Me.Pb_ImmProve_intr.BackColor = System.Drawing.Color.White
        Me.Pb_ImmProve_intr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmProve_intr.Image = CType(resources.GetObject("Pb_ImmProve_intr.Image"), System.Drawing.Image)
        Me.Pb_ImmProve_intr.Location = New System.Drawing.Point(0, 142)
        Me.Pb_ImmProve_intr.Name = "Pb_ImmProve_intr"
        Me.Pb_ImmProve_intr.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmProve_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmProve_intr.TabIndex = 119
        Me.Pb_ImmProve_intr.TabStop = False
        '
        'Lb_generazione_intr
        '
        Me.Lb_generazione_intr.AutoSize = True
        Me.Lb_generazione_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_generazione_intr.ForeColor = System.Drawing.Color.ForestGreen
        Me.Lb_generazione_intr.Location = New System.Drawing.Point(90, 14)
        Me.Lb_generazione_intr.Name = "Lb_generazione_intr"
        Me.Lb_generazione_intr.Size = New System.Drawing.Size(196, 14)
        Me.Lb_generazione_intr.TabIndex = 125
        Me.Lb_generazione_intr.Text = "Sto generando la relazione..."
        Me.Lb_generazione_intr.Visible = False
        '
        'Pb_generazione_intr
        '
        Me.Pb_generazione_intr.Image = CType(resources.GetObject("Pb_generazione_intr.Image"), System.Drawing.Image)
        Me.Pb_generazione_intr.Location = New System.Drawing.Point(52, 4)
        Me.Pb_generazione_intr.Name = "Pb_generazione_intr"
        Me.Pb_generazione_intr.Size = New System.Drawing.Size(32, 32)
        Me.Pb_generazione_intr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_generazione_intr.TabIndex = 124
        Me.Pb_generazione_intr.TabStop = False
        Me.Pb_generazione_intr.Visible = False
        '
        'Bt_SalvaVis_intr
        '
        Me.Bt_SalvaVis_intr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaVis_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaVis_intr.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaVis_intr.Image = CType(resources.GetObject("Bt_SalvaVis_intr.Image"), System.Drawing.Image)
        Me.Bt_SalvaVis_intr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaVis_intr.Location = New System.Drawing.Point(175, 45)
        Me.Bt_SalvaVis_intr.Name = "Bt_SalvaVis_intr"
        Me.Bt_SalvaVis_intr.Size = New System.Drawing.Size(150, 25)
        Me.Bt_SalvaVis_intr.TabIndex = 1
        Me.Bt_SalvaVis_intr.Text = "Salva e Visualizza"
        Me.Bt_SalvaVis_intr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaVis_intr.UseVisualStyleBackColor = True
        '
        'Bt_aggiorna_intr
        '
        Me.Bt_aggiorna_intr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_aggiorna_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_aggiorna_intr.ForeColor = System.Drawing.Color.Black
        Me.Bt_aggiorna_intr.Image = CType(resources.GetObject("Bt_aggiorna_intr.Image"), System.Drawing.Image)
        Me.Bt_aggiorna_intr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_aggiorna_intr.Location = New System.Drawing.Point(10, 45)
        Me.Bt_aggiorna_intr.Name = "Bt_aggiorna_intr"
        Me.Bt_aggiorna_intr.Size = New System.Drawing.Size(160, 25)
        Me.Bt_aggiorna_intr.TabIndex = 0
        Me.Bt_aggiorna_intr.Text = "Aggiorna anteprima"
        Me.Bt_aggiorna_intr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_aggiorna_intr.UseVisualStyleBackColor = True
        '
        'Rt_IntrEcarichi
        '
        Me.Rt_IntrEcarichi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Rt_IntrEcarichi.BackColor = System.Drawing.Color.GhostWhite
        Me.Rt_IntrEcarichi.Location = New System.Drawing.Point(341, 1)
        Me.Rt_IntrEcarichi.Name = "Rt_IntrEcarichi"
        Me.Rt_IntrEcarichi.ReadOnly = True
        Me.Rt_IntrEcarichi.Size = New System.Drawing.Size(641, 655)
        Me.Rt_IntrEcarichi.TabIndex = 9
        Me.Rt_IntrEcarichi.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Bt_Chiudi_intr)
        Me.Panel1.Controls.Add(Me.Bt_Annulla_intr)
        Me.Panel1.Controls.Add(Me.Bt_SalvaChiu_intr)
        Me.Panel1.Controls.Add(Me.Bt_aggiorna_intr)
        Me.Panel1.Controls.Add(Me.Bt_SalvaVis_intr)
        Me.Panel1.Controls.Add(Me.Lb_generazione_intr)
        Me.Panel1.Controls.Add(Me.Pb_generazione_intr)
        Me.Panel1.Location = New System.Drawing.Point(4, 544)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(335, 110)
        Me.Panel1.TabIndex = 126
        '
        'Bt_Chiudi_intr
        '
        Me.Bt_Chiudi_intr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Chiudi_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Chiudi_intr.ForeColor = System.Drawing.Color.Black
        Me.Bt_Chiudi_intr.Image = CType(resources.GetObject("Bt_Chiudi_intr.Image"), System.Drawing.Image)
        Me.Bt_Chiudi_intr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Chiudi_intr.Location = New System.Drawing.Point(153, 75)
        Me.Bt_Chiudi_intr.Name = "Bt_Chiudi_intr"
        Me.Bt_Chiudi_intr.Size = New System.Drawing.Size(70, 25)
        Me.Bt_Chiudi_intr.TabIndex = 3
        Me.Bt_Chiudi_intr.Text = "Chiudi"
        Me.Bt_Chiudi_intr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Chiudi_intr.UseVisualStyleBackColor = True
        '
        'Bt_Annulla_intr
        '
        Me.Bt_Annulla_intr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Annulla_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Annulla_intr.ForeColor = System.Drawing.Color.Black
        Me.Bt_Annulla_intr.Image = CType(resources.GetObject("Bt_Annulla_intr.Image"), System.Drawing.Image)
        Me.Bt_Annulla_intr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Annulla_intr.Location = New System.Drawing.Point(229, 76)
        Me.Bt_Annulla_intr.Name = "Bt_Annulla_intr"
        Me.Bt_Annulla_intr.Size = New System.Drawing.Size(80, 25)
        Me.Bt_Annulla_intr.TabIndex = 4
        Me.Bt_Annulla_intr.Text = "Annulla"
        Me.Bt_Annulla_intr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Annulla_intr.UseVisualStyleBackColor = True
        '
        'Bt_SalvaChiu_intr
        '
        Me.Bt_SalvaChiu_intr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaChiu_intr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaChiu_intr.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaChiu_intr.Image = CType(resources.GetObject("Bt_SalvaChiu_intr.Image"), System.Drawing.Image)
        Me.Bt_SalvaChiu_intr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaChiu_intr.Location = New System.Drawing.Point(25, 75)
        Me.Bt_SalvaChiu_intr.Name = "Bt_SalvaChiu_intr"
        Me.Bt_SalvaChiu_intr.Size = New System.Drawing.Size(125, 25)
        Me.Bt_SalvaChiu_intr.TabIndex = 2
        Me.Bt_SalvaChiu_intr.Text = "Salva e Chiudi"
        Me.Bt_SalvaChiu_intr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaChiu_intr.UseVisualStyleBackColor = True
        '
        'RD1_00_IntrEcarichi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 657)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Rt_IntrEcarichi)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RD1_00_IntrEcarichi"
        Me.Text = "RD1_00_IntrEcarichi"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Pb_ImmPressioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.Pb_deformate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmLegnPerc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_AssGen_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmMurVer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmStrat_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmSat_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmSolGusci_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmSfNorm_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmSolTaglio_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmAccTens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmSolFlet_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmSpost_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmGerar_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmAccPerc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmProve_intr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_generazione_intr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
