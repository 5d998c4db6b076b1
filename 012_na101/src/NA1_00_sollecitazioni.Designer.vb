Partial Class NA1_00_sollecitazioni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NA1_00_sollecitazioni))
        Me.tabellasollecitazioni_c = New System.Windows.Forms.ListBox()
        Me.c_titoloTabella = New System.Windows.Forms.Label()
        Me.c_soltot = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.BT_copiaincollamodifica_c = New System.Windows.Forms.Button()
        Me.Bt_rimuovitutto_c = New System.Windows.Forms.Button()
        Me.Bt_cancella_c = New System.Windows.Forms.Button()
        Me.Bt_duplica_c = New System.Windows.Forms.Button()
        Me.Bt_min_max_c = New System.Windows.Forms.Button()
        Me.Bt_eliminadoppi_c = New System.Windows.Forms.Button()
        Me.Bt_imp3D_c = New System.Windows.Forms.Button()
        Me.BT_aggiungisestetto_c = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Bt_spostagiu_c = New System.Windows.Forms.Button()
        Me.Bt_spostasu_c = New System.Windows.Forms.Button()
        Me.Bt_sol_annulla_c = New System.Windows.Forms.Button()
        Me.Bt_sol_ok_c = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ck_raccor_3d_c = New System.Windows.Forms.CheckBox()
        Me.BT_aste_da_nodo3d_c = New System.Windows.Forms.Button()
        Me.BT_nodi_copiaincollamodifica_c = New System.Windows.Forms.Button()
        Me.ck_sbalzo_3d_c = New System.Windows.Forms.CheckBox()
        Me.bt_agg_elim_c = New System.Windows.Forms.Button()
        Me.BT_aggiunginodo_c = New System.Windows.Forms.Button()
        Me.BT_eliminanodo_c = New System.Windows.Forms.Button()
        Me.BT_cancellanodi_c = New System.Windows.Forms.Button()
        Me.c_nometraveDX_07 = New System.Windows.Forms.TextBox()
        Me.c_nometraveDX_06 = New System.Windows.Forms.TextBox()
        Me.c_nometraveSX_07 = New System.Windows.Forms.TextBox()
        Me.c_nometraveSX_06 = New System.Windows.Forms.TextBox()
        Me.c_nomeraccordo07 = New System.Windows.Forms.TextBox()
        Me.c_nomeraccordo06 = New System.Windows.Forms.TextBox()
        Me.c_nomesbalzo07 = New System.Windows.Forms.TextBox()
        Me.c_nomesbalzo06 = New System.Windows.Forms.TextBox()
        Me.c_nomearcareccio07 = New System.Windows.Forms.TextBox()
        Me.c_nomearcareccio06 = New System.Windows.Forms.TextBox()
        Me.c_indicenodo06 = New System.Windows.Forms.Label()
        Me.c_indicenodo07 = New System.Windows.Forms.Label()
        Me.c_nomenodo07 = New System.Windows.Forms.TextBox()
        Me.c_nomenodo06 = New System.Windows.Forms.TextBox()
        Me.c_nometraveDX_05 = New System.Windows.Forms.TextBox()
        Me.c_nometraveDX_04 = New System.Windows.Forms.TextBox()
        Me.c_nometraveDX_03 = New System.Windows.Forms.TextBox()
        Me.c_nometraveDX_02 = New System.Windows.Forms.TextBox()
        Me.c_nometraveDX_01 = New System.Windows.Forms.TextBox()
        Me.c_nometraveDX_00 = New System.Windows.Forms.TextBox()
        Me.c_nometraveSX_05 = New System.Windows.Forms.TextBox()
        Me.c_nometraveSX_04 = New System.Windows.Forms.TextBox()
        Me.c_nometraveSX_03 = New System.Windows.Forms.TextBox()
        Me.c_nometraveSX_02 = New System.Windows.Forms.TextBox()
        Me.c_nometraveSX_01 = New System.Windows.Forms.TextBox()
        Me.c_nometraveSX_00 = New System.Windows.Forms.TextBox()
        Me.c_nomeraccordo05 = New System.Windows.Forms.TextBox()
        Me.c_nomeraccordo04 = New System.Windows.Forms.TextBox()
        Me.c_nomeraccordo03 = New System.Windows.Forms.TextBox()
        Me.c_nomeraccordo02 = New System.Windows.Forms.TextBox()
        Me.c_nomeraccordo01 = New System.Windows.Forms.TextBox()
        Me.c_nomeraccordo00 = New System.Windows.Forms.TextBox()
        Me.c_nomesbalzo05 = New System.Windows.Forms.TextBox()
        Me.c_nomesbalzo04 = New System.Windows.Forms.TextBox()
        Me.c_nomesbalzo03 = New System.Windows.Forms.TextBox()
        Me.c_nomesbalzo02 = New System.Windows.Forms.TextBox()
        Me.c_nomesbalzo01 = New System.Windows.Forms.TextBox()
        Me.c_nomesbalzo00 = New System.Windows.Forms.TextBox()
        Me.c_nomearcareccio05 = New System.Windows.Forms.TextBox()
        Me.c_nomearcareccio04 = New System.Windows.Forms.TextBox()
        Me.c_nomearcareccio03 = New System.Windows.Forms.TextBox()
        Me.c_nomearcareccio02 = New System.Windows.Forms.TextBox()
        Me.c_nomearcareccio01 = New System.Windows.Forms.TextBox()
        Me.c_nomearcareccio00 = New System.Windows.Forms.TextBox()
        Me.c_indicenodo04 = New System.Windows.Forms.Label()
        Me.c_indicenodo03 = New System.Windows.Forms.Label()
        Me.c_indicenodo02 = New System.Windows.Forms.Label()
        Me.c_indicenodo01 = New System.Windows.Forms.Label()
        Me.c_indicenodo05 = New System.Windows.Forms.Label()
        Me.c_indicenodo00 = New System.Windows.Forms.Label()
        Me.c_nodiScroll = New System.Windows.Forms.VScrollBar()
        Me.c_nomenodo05 = New System.Windows.Forms.TextBox()
        Me.c_nomenodo04 = New System.Windows.Forms.TextBox()
        Me.c_nomenodo03 = New System.Windows.Forms.TextBox()
        Me.c_nomenodo02 = New System.Windows.Forms.TextBox()
        Me.c_nomenodo01 = New System.Windows.Forms.TextBox()
        Me.c_nomenodo00 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.bt_schema_aste = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.c_nrocas = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.c_casi_slu = New System.Windows.Forms.Button()
        Me.c_casitiver07 = New System.Windows.Forms.TextBox()
        Me.c_casitiver06 = New System.Windows.Forms.TextBox()
        Me.c_casitiver05 = New System.Windows.Forms.TextBox()
        Me.c_casitiver04 = New System.Windows.Forms.TextBox()
        Me.c_casitiver03 = New System.Windows.Forms.TextBox()
        Me.c_casitiver02 = New System.Windows.Forms.TextBox()
        Me.c_casitiver01 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.c_casitiver00 = New System.Windows.Forms.TextBox()
        Me.c_casisel07 = New System.Windows.Forms.CheckBox()
        Me.c_casisel06 = New System.Windows.Forms.CheckBox()
        Me.c_casisel05 = New System.Windows.Forms.CheckBox()
        Me.c_casisel04 = New System.Windows.Forms.CheckBox()
        Me.c_casisel03 = New System.Windows.Forms.CheckBox()
        Me.c_casisel02 = New System.Windows.Forms.CheckBox()
        Me.c_casisel01 = New System.Windows.Forms.CheckBox()
        Me.c_casides07 = New System.Windows.Forms.TextBox()
        Me.c_casides06 = New System.Windows.Forms.TextBox()
        Me.c_casides05 = New System.Windows.Forms.TextBox()
        Me.c_casides04 = New System.Windows.Forms.TextBox()
        Me.c_casides03 = New System.Windows.Forms.TextBox()
        Me.c_casides02 = New System.Windows.Forms.TextBox()
        Me.c_casides01 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c_casides00 = New System.Windows.Forms.TextBox()
        Me.c_casiVscroll1 = New System.Windows.Forms.VScrollBar()
        Me.c_casindice07 = New System.Windows.Forms.Label()
        Me.c_casises07 = New System.Windows.Forms.TextBox()
        Me.c_casinome07 = New System.Windows.Forms.TextBox()
        Me.c_casindice06 = New System.Windows.Forms.Label()
        Me.c_casises06 = New System.Windows.Forms.TextBox()
        Me.c_casinome06 = New System.Windows.Forms.TextBox()
        Me.c_casindice05 = New System.Windows.Forms.Label()
        Me.c_casises05 = New System.Windows.Forms.TextBox()
        Me.c_casinome05 = New System.Windows.Forms.TextBox()
        Me.c_casindice04 = New System.Windows.Forms.Label()
        Me.c_casises04 = New System.Windows.Forms.TextBox()
        Me.c_casinome04 = New System.Windows.Forms.TextBox()
        Me.c_casindice03 = New System.Windows.Forms.Label()
        Me.c_casises03 = New System.Windows.Forms.TextBox()
        Me.c_casinome03 = New System.Windows.Forms.TextBox()
        Me.c_casindice02 = New System.Windows.Forms.Label()
        Me.c_casises02 = New System.Windows.Forms.TextBox()
        Me.c_casinome02 = New System.Windows.Forms.TextBox()
        Me.c_casindice01 = New System.Windows.Forms.Label()
        Me.c_casises01 = New System.Windows.Forms.TextBox()
        Me.c_casinome01 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.c_casindice00 = New System.Windows.Forms.Label()
        Me.c_casises00 = New System.Windows.Forms.TextBox()
        Me.c_casinome00 = New System.Windows.Forms.TextBox()
        Me.c_casisel00 = New System.Windows.Forms.CheckBox()
        Me.CK_sol_locale_c = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tb_sol_deltaX_ass_valore_c = New System.Windows.Forms.TextBox()
        Me.cmb_sol_deltaX_tipo_c = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CK_impSol3D_c = New System.Windows.Forms.CheckBox()
        Me.CK_impGeo3D_c = New System.Windows.Forms.CheckBox()
        Me.bt_convenzioni_c = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabellasollecitazioni_c
        '
        Me.tabellasollecitazioni_c.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabellasollecitazioni_c.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabellasollecitazioni_c.FormattingEnabled = True
        Me.tabellasollecitazioni_c.ItemHeight = 15
        Me.tabellasollecitazioni_c.Location = New System.Drawing.Point(6, 38)
        Me.tabellasollecitazioni_c.Name = "tabellasollecitazioni_c"
        Me.tabellasollecitazioni_c.Size = New System.Drawing.Size(920, 214)
        Me.tabellasollecitazioni_c.TabIndex = 178
        '
        'c_titoloTabella
        '
        Me.c_titoloTabella.AutoSize = True
        Me.c_titoloTabella.BackColor = System.Drawing.Color.Transparent
        Me.c_titoloTabella.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_titoloTabella.ForeColor = System.Drawing.Color.Black
        Me.c_titoloTabella.Location = New System.Drawing.Point(6, 19)
        Me.c_titoloTabella.Name = "c_titoloTabella"
        Me.c_titoloTabella.Size = New System.Drawing.Size(27, 16)
        Me.c_titoloTabella.TabIndex = 177
        Me.c_titoloTabella.Text = " N "
        '
        'c_soltot
        '
        Me.c_soltot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_soltot.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_soltot.Location = New System.Drawing.Point(187, 260)
        Me.c_soltot.Name = "c_soltot"
        Me.c_soltot.ReadOnly = True
        Me.c_soltot.Size = New System.Drawing.Size(47, 23)
        Me.c_soltot.TabIndex = 217
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(2, 264)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(179, 14)
        Me.Label19.TabIndex = 216
        Me.Label19.Text = "N° sestetti di sollecitazioni:"
        '
        'BT_copiaincollamodifica_c
        '
        Me.BT_copiaincollamodifica_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_copiaincollamodifica_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BT_copiaincollamodifica_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_copiaincollamodifica_c.ForeColor = System.Drawing.Color.Black
        Me.BT_copiaincollamodifica_c.Image = CType(resources.GetObject("BT_copiaincollamodifica_c.Image"), System.Drawing.Image)
        Me.BT_copiaincollamodifica_c.Location = New System.Drawing.Point(962, 160)
        Me.BT_copiaincollamodifica_c.Name = "BT_copiaincollamodifica_c"
        Me.BT_copiaincollamodifica_c.Size = New System.Drawing.Size(31, 31)
        Me.BT_copiaincollamodifica_c.TabIndex = 33
        Me.BT_copiaincollamodifica_c.UseVisualStyleBackColor = True
        '
        'Bt_rimuovitutto_c
        '
        Me.Bt_rimuovitutto_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_rimuovitutto_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_rimuovitutto_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_rimuovitutto_c.ForeColor = System.Drawing.Color.Black
        Me.Bt_rimuovitutto_c.Image = CType(resources.GetObject("Bt_rimuovitutto_c.Image"), System.Drawing.Image)
        Me.Bt_rimuovitutto_c.Location = New System.Drawing.Point(962, 197)
        Me.Bt_rimuovitutto_c.Name = "Bt_rimuovitutto_c"
        Me.Bt_rimuovitutto_c.Size = New System.Drawing.Size(31, 31)
        Me.Bt_rimuovitutto_c.TabIndex = 32
        Me.Bt_rimuovitutto_c.UseVisualStyleBackColor = True
        '
        'Bt_cancella_c
        '
        Me.Bt_cancella_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_cancella_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_cancella_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_cancella_c.ForeColor = System.Drawing.Color.Black
        Me.Bt_cancella_c.Image = CType(resources.GetObject("Bt_cancella_c.Image"), System.Drawing.Image)
        Me.Bt_cancella_c.Location = New System.Drawing.Point(962, 49)
        Me.Bt_cancella_c.Name = "Bt_cancella_c"
        Me.Bt_cancella_c.Size = New System.Drawing.Size(31, 31)
        Me.Bt_cancella_c.TabIndex = 31
        Me.Bt_cancella_c.UseVisualStyleBackColor = True
        '
        'Bt_duplica_c
        '
        Me.Bt_duplica_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_duplica_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_duplica_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_duplica_c.ForeColor = System.Drawing.Color.Black
        Me.Bt_duplica_c.Image = CType(resources.GetObject("Bt_duplica_c.Image"), System.Drawing.Image)
        Me.Bt_duplica_c.Location = New System.Drawing.Point(962, 86)
        Me.Bt_duplica_c.Name = "Bt_duplica_c"
        Me.Bt_duplica_c.Size = New System.Drawing.Size(31, 31)
        Me.Bt_duplica_c.TabIndex = 29
        Me.Bt_duplica_c.UseVisualStyleBackColor = True
        '
        'Bt_min_max_c
        '
        Me.Bt_min_max_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_min_max_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_min_max_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_min_max_c.ForeColor = System.Drawing.Color.Black
        Me.Bt_min_max_c.Image = CType(resources.GetObject("Bt_min_max_c.Image"), System.Drawing.Image)
        Me.Bt_min_max_c.Location = New System.Drawing.Point(962, 234)
        Me.Bt_min_max_c.Name = "Bt_min_max_c"
        Me.Bt_min_max_c.Size = New System.Drawing.Size(31, 31)
        Me.Bt_min_max_c.TabIndex = 28
        Me.Bt_min_max_c.UseVisualStyleBackColor = True
        '
        'Bt_eliminadoppi_c
        '
        Me.Bt_eliminadoppi_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_eliminadoppi_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_eliminadoppi_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_eliminadoppi_c.ForeColor = System.Drawing.Color.Black
        Me.Bt_eliminadoppi_c.Image = CType(resources.GetObject("Bt_eliminadoppi_c.Image"), System.Drawing.Image)
        Me.Bt_eliminadoppi_c.Location = New System.Drawing.Point(962, 123)
        Me.Bt_eliminadoppi_c.Name = "Bt_eliminadoppi_c"
        Me.Bt_eliminadoppi_c.Size = New System.Drawing.Size(31, 31)
        Me.Bt_eliminadoppi_c.TabIndex = 30
        Me.Bt_eliminadoppi_c.UseVisualStyleBackColor = True
        '
        'Bt_imp3D_c
        '
        Me.Bt_imp3D_c.AutoSize = True
        Me.Bt_imp3D_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_imp3D_c.BackColor = System.Drawing.Color.Salmon
        Me.Bt_imp3D_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_imp3D_c.ForeColor = System.Drawing.Color.Black
        Me.Bt_imp3D_c.Location = New System.Drawing.Point(541, 7)
        Me.Bt_imp3D_c.Name = "Bt_imp3D_c"
        Me.Bt_imp3D_c.Size = New System.Drawing.Size(95, 25)
        Me.Bt_imp3D_c.TabIndex = 27
        Me.Bt_imp3D_c.Text = "Importa da 3D"
        Me.Bt_imp3D_c.UseVisualStyleBackColor = False
        '
        'BT_aggiungisestetto_c
        '
        Me.BT_aggiungisestetto_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_aggiungisestetto_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BT_aggiungisestetto_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_aggiungisestetto_c.ForeColor = System.Drawing.Color.Black
        Me.BT_aggiungisestetto_c.Image = CType(resources.GetObject("BT_aggiungisestetto_c.Image"), System.Drawing.Image)
        Me.BT_aggiungisestetto_c.Location = New System.Drawing.Point(962, 11)
        Me.BT_aggiungisestetto_c.Name = "BT_aggiungisestetto_c"
        Me.BT_aggiungisestetto_c.Size = New System.Drawing.Size(31, 31)
        Me.BT_aggiungisestetto_c.TabIndex = 26
        Me.BT_aggiungisestetto_c.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Bt_spostagiu_c)
        Me.GroupBox1.Controls.Add(Me.Bt_spostasu_c)
        Me.GroupBox1.Controls.Add(Me.BT_aggiungisestetto_c)
        Me.GroupBox1.Controls.Add(Me.BT_copiaincollamodifica_c)
        Me.GroupBox1.Controls.Add(Me.Bt_duplica_c)
        Me.GroupBox1.Controls.Add(Me.tabellasollecitazioni_c)
        Me.GroupBox1.Controls.Add(Me.c_titoloTabella)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.c_soltot)
        Me.GroupBox1.Controls.Add(Me.Bt_min_max_c)
        Me.GroupBox1.Controls.Add(Me.Bt_cancella_c)
        Me.GroupBox1.Controls.Add(Me.Bt_rimuovitutto_c)
        Me.GroupBox1.Controls.Add(Me.Bt_eliminadoppi_c)
        Me.GroupBox1.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(1, 315)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(999, 291)
        Me.GroupBox1.TabIndex = 219
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tabella sollecitazioni - [daN - daN*cm]"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(333, 265)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(219, 13)
        Me.Label3.TabIndex = 220
        Me.Label3.Text = "Doppio click sulla riga per modificare"
        '
        'Bt_spostagiu_c
        '
        Me.Bt_spostagiu_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_spostagiu_c.AutoSize = True
        Me.Bt_spostagiu_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_spostagiu_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_spostagiu_c.ForeColor = System.Drawing.Color.Black
        Me.Bt_spostagiu_c.Image = CType(resources.GetObject("Bt_spostagiu_c.Image"), System.Drawing.Image)
        Me.Bt_spostagiu_c.Location = New System.Drawing.Point(932, 66)
        Me.Bt_spostagiu_c.Name = "Bt_spostagiu_c"
        Me.Bt_spostagiu_c.Size = New System.Drawing.Size(22, 22)
        Me.Bt_spostagiu_c.TabIndex = 219
        Me.Bt_spostagiu_c.UseVisualStyleBackColor = True
        '
        'Bt_spostasu_c
        '
        Me.Bt_spostasu_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_spostasu_c.AutoSize = True
        Me.Bt_spostasu_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_spostasu_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_spostasu_c.ForeColor = System.Drawing.Color.Black
        Me.Bt_spostasu_c.Image = CType(resources.GetObject("Bt_spostasu_c.Image"), System.Drawing.Image)
        Me.Bt_spostasu_c.Location = New System.Drawing.Point(932, 38)
        Me.Bt_spostasu_c.Name = "Bt_spostasu_c"
        Me.Bt_spostasu_c.Size = New System.Drawing.Size(22, 22)
        Me.Bt_spostasu_c.TabIndex = 218
        Me.Bt_spostasu_c.UseVisualStyleBackColor = True
        '
        'Bt_sol_annulla_c
        '
        Me.Bt_sol_annulla_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_sol_annulla_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_sol_annulla_c.BackColor = System.Drawing.Color.Moccasin
        Me.Bt_sol_annulla_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_sol_annulla_c.ForeColor = System.Drawing.Color.ForestGreen
        Me.Bt_sol_annulla_c.Image = CType(resources.GetObject("Bt_sol_annulla_c.Image"), System.Drawing.Image)
        Me.Bt_sol_annulla_c.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_sol_annulla_c.Location = New System.Drawing.Point(903, 5)
        Me.Bt_sol_annulla_c.Name = "Bt_sol_annulla_c"
        Me.Bt_sol_annulla_c.Size = New System.Drawing.Size(90, 30)
        Me.Bt_sol_annulla_c.TabIndex = 222
        Me.Bt_sol_annulla_c.Text = "Annulla"
        Me.Bt_sol_annulla_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_sol_annulla_c.UseVisualStyleBackColor = False
        '
        'Bt_sol_ok_c
        '
        Me.Bt_sol_ok_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_sol_ok_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_sol_ok_c.BackColor = System.Drawing.Color.Moccasin
        Me.Bt_sol_ok_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_sol_ok_c.ForeColor = System.Drawing.Color.ForestGreen
        Me.Bt_sol_ok_c.Image = CType(resources.GetObject("Bt_sol_ok_c.Image"), System.Drawing.Image)
        Me.Bt_sol_ok_c.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_sol_ok_c.Location = New System.Drawing.Point(837, 5)
        Me.Bt_sol_ok_c.Name = "Bt_sol_ok_c"
        Me.Bt_sol_ok_c.Size = New System.Drawing.Size(60, 30)
        Me.Bt_sol_ok_c.TabIndex = 221
        Me.Bt_sol_ok_c.Text = "Ok"
        Me.Bt_sol_ok_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_sol_ok_c.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackgroundImage = CType(resources.GetObject("GroupBox2.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.ck_raccor_3d_c)
        Me.GroupBox2.Controls.Add(Me.BT_aste_da_nodo3d_c)
        Me.GroupBox2.Controls.Add(Me.BT_nodi_copiaincollamodifica_c)
        Me.GroupBox2.Controls.Add(Me.ck_sbalzo_3d_c)
        Me.GroupBox2.Controls.Add(Me.bt_agg_elim_c)
        Me.GroupBox2.Controls.Add(Me.BT_aggiunginodo_c)
        Me.GroupBox2.Controls.Add(Me.BT_eliminanodo_c)
        Me.GroupBox2.Controls.Add(Me.BT_cancellanodi_c)
        Me.GroupBox2.Controls.Add(Me.c_nometraveDX_07)
        Me.GroupBox2.Controls.Add(Me.c_nometraveDX_06)
        Me.GroupBox2.Controls.Add(Me.c_nometraveSX_07)
        Me.GroupBox2.Controls.Add(Me.c_nometraveSX_06)
        Me.GroupBox2.Controls.Add(Me.c_nomeraccordo07)
        Me.GroupBox2.Controls.Add(Me.c_nomeraccordo06)
        Me.GroupBox2.Controls.Add(Me.c_nomesbalzo07)
        Me.GroupBox2.Controls.Add(Me.c_nomesbalzo06)
        Me.GroupBox2.Controls.Add(Me.c_nomearcareccio07)
        Me.GroupBox2.Controls.Add(Me.c_nomearcareccio06)
        Me.GroupBox2.Controls.Add(Me.c_indicenodo06)
        Me.GroupBox2.Controls.Add(Me.c_indicenodo07)
        Me.GroupBox2.Controls.Add(Me.c_nomenodo07)
        Me.GroupBox2.Controls.Add(Me.c_nomenodo06)
        Me.GroupBox2.Controls.Add(Me.c_nometraveDX_05)
        Me.GroupBox2.Controls.Add(Me.c_nometraveDX_04)
        Me.GroupBox2.Controls.Add(Me.c_nometraveDX_03)
        Me.GroupBox2.Controls.Add(Me.c_nometraveDX_02)
        Me.GroupBox2.Controls.Add(Me.c_nometraveDX_01)
        Me.GroupBox2.Controls.Add(Me.c_nometraveDX_00)
        Me.GroupBox2.Controls.Add(Me.c_nometraveSX_05)
        Me.GroupBox2.Controls.Add(Me.c_nometraveSX_04)
        Me.GroupBox2.Controls.Add(Me.c_nometraveSX_03)
        Me.GroupBox2.Controls.Add(Me.c_nometraveSX_02)
        Me.GroupBox2.Controls.Add(Me.c_nometraveSX_01)
        Me.GroupBox2.Controls.Add(Me.c_nometraveSX_00)
        Me.GroupBox2.Controls.Add(Me.c_nomeraccordo05)
        Me.GroupBox2.Controls.Add(Me.c_nomeraccordo04)
        Me.GroupBox2.Controls.Add(Me.c_nomeraccordo03)
        Me.GroupBox2.Controls.Add(Me.c_nomeraccordo02)
        Me.GroupBox2.Controls.Add(Me.c_nomeraccordo01)
        Me.GroupBox2.Controls.Add(Me.c_nomeraccordo00)
        Me.GroupBox2.Controls.Add(Me.c_nomesbalzo05)
        Me.GroupBox2.Controls.Add(Me.c_nomesbalzo04)
        Me.GroupBox2.Controls.Add(Me.c_nomesbalzo03)
        Me.GroupBox2.Controls.Add(Me.c_nomesbalzo02)
        Me.GroupBox2.Controls.Add(Me.c_nomesbalzo01)
        Me.GroupBox2.Controls.Add(Me.c_nomesbalzo00)
        Me.GroupBox2.Controls.Add(Me.c_nomearcareccio05)
        Me.GroupBox2.Controls.Add(Me.c_nomearcareccio04)
        Me.GroupBox2.Controls.Add(Me.c_nomearcareccio03)
        Me.GroupBox2.Controls.Add(Me.c_nomearcareccio02)
        Me.GroupBox2.Controls.Add(Me.c_nomearcareccio01)
        Me.GroupBox2.Controls.Add(Me.c_nomearcareccio00)
        Me.GroupBox2.Controls.Add(Me.c_indicenodo04)
        Me.GroupBox2.Controls.Add(Me.c_indicenodo03)
        Me.GroupBox2.Controls.Add(Me.c_indicenodo02)
        Me.GroupBox2.Controls.Add(Me.c_indicenodo01)
        Me.GroupBox2.Controls.Add(Me.c_indicenodo05)
        Me.GroupBox2.Controls.Add(Me.c_indicenodo00)
        Me.GroupBox2.Controls.Add(Me.c_nodiScroll)
        Me.GroupBox2.Controls.Add(Me.c_nomenodo05)
        Me.GroupBox2.Controls.Add(Me.c_nomenodo04)
        Me.GroupBox2.Controls.Add(Me.c_nomenodo03)
        Me.GroupBox2.Controls.Add(Me.c_nomenodo02)
        Me.GroupBox2.Controls.Add(Me.c_nomenodo01)
        Me.GroupBox2.Controls.Add(Me.c_nomenodo00)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.bt_schema_aste)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(1, 49)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(531, 260)
        Me.GroupBox2.TabIndex = 220
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Geometria nodo da 3D"
        '
        'ck_raccor_3d_c
        '
        Me.ck_raccor_3d_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ck_raccor_3d_c.AutoSize = True
        Me.ck_raccor_3d_c.BackColor = System.Drawing.Color.Transparent
        Me.ck_raccor_3d_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck_raccor_3d_c.ForeColor = System.Drawing.Color.Black
        Me.ck_raccor_3d_c.Location = New System.Drawing.Point(395, 225)
        Me.ck_raccor_3d_c.Name = "ck_raccor_3d_c"
        Me.ck_raccor_3d_c.Size = New System.Drawing.Size(136, 17)
        Me.ck_raccor_3d_c.TabIndex = 231
        Me.ck_raccor_3d_c.Text = "Presenza  raccordo"
        Me.ck_raccor_3d_c.UseVisualStyleBackColor = False
        '
        'BT_aste_da_nodo3d_c
        '
        Me.BT_aste_da_nodo3d_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BT_aste_da_nodo3d_c.Image = CType(resources.GetObject("BT_aste_da_nodo3d_c.Image"), System.Drawing.Image)
        Me.BT_aste_da_nodo3d_c.Location = New System.Drawing.Point(395, 35)
        Me.BT_aste_da_nodo3d_c.Name = "BT_aste_da_nodo3d_c"
        Me.BT_aste_da_nodo3d_c.Size = New System.Drawing.Size(31, 31)
        Me.BT_aste_da_nodo3d_c.TabIndex = 293
        Me.BT_aste_da_nodo3d_c.UseVisualStyleBackColor = True
        '
        'BT_nodi_copiaincollamodifica_c
        '
        Me.BT_nodi_copiaincollamodifica_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_nodi_copiaincollamodifica_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BT_nodi_copiaincollamodifica_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_nodi_copiaincollamodifica_c.ForeColor = System.Drawing.Color.Black
        Me.BT_nodi_copiaincollamodifica_c.Image = CType(resources.GetObject("BT_nodi_copiaincollamodifica_c.Image"), System.Drawing.Image)
        Me.BT_nodi_copiaincollamodifica_c.Location = New System.Drawing.Point(499, 121)
        Me.BT_nodi_copiaincollamodifica_c.Name = "BT_nodi_copiaincollamodifica_c"
        Me.BT_nodi_copiaincollamodifica_c.Size = New System.Drawing.Size(31, 31)
        Me.BT_nodi_copiaincollamodifica_c.TabIndex = 292
        Me.BT_nodi_copiaincollamodifica_c.UseVisualStyleBackColor = True
        '
        'ck_sbalzo_3d_c
        '
        Me.ck_sbalzo_3d_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ck_sbalzo_3d_c.AutoSize = True
        Me.ck_sbalzo_3d_c.BackColor = System.Drawing.Color.Transparent
        Me.ck_sbalzo_3d_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck_sbalzo_3d_c.ForeColor = System.Drawing.Color.Black
        Me.ck_sbalzo_3d_c.Location = New System.Drawing.Point(395, 202)
        Me.ck_sbalzo_3d_c.Name = "ck_sbalzo_3d_c"
        Me.ck_sbalzo_3d_c.Size = New System.Drawing.Size(118, 17)
        Me.ck_sbalzo_3d_c.TabIndex = 228
        Me.ck_sbalzo_3d_c.Text = "Presenza sbalzo"
        Me.ck_sbalzo_3d_c.UseVisualStyleBackColor = False
        '
        'bt_agg_elim_c
        '
        Me.bt_agg_elim_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_agg_elim_c.ForeColor = System.Drawing.Color.Blue
        Me.bt_agg_elim_c.Location = New System.Drawing.Point(6, 27)
        Me.bt_agg_elim_c.Name = "bt_agg_elim_c"
        Me.bt_agg_elim_c.Size = New System.Drawing.Size(19, 23)
        Me.bt_agg_elim_c.TabIndex = 291
        Me.bt_agg_elim_c.Text = "E"
        Me.bt_agg_elim_c.UseVisualStyleBackColor = True
        '
        'BT_aggiunginodo_c
        '
        Me.BT_aggiunginodo_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_aggiunginodo_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BT_aggiunginodo_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_aggiunginodo_c.ForeColor = System.Drawing.Color.Black
        Me.BT_aggiunginodo_c.Image = CType(resources.GetObject("BT_aggiunginodo_c.Image"), System.Drawing.Image)
        Me.BT_aggiunginodo_c.Location = New System.Drawing.Point(499, 50)
        Me.BT_aggiunginodo_c.Name = "BT_aggiunginodo_c"
        Me.BT_aggiunginodo_c.Size = New System.Drawing.Size(31, 31)
        Me.BT_aggiunginodo_c.TabIndex = 288
        Me.BT_aggiunginodo_c.UseVisualStyleBackColor = True
        '
        'BT_eliminanodo_c
        '
        Me.BT_eliminanodo_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_eliminanodo_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BT_eliminanodo_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_eliminanodo_c.ForeColor = System.Drawing.Color.Black
        Me.BT_eliminanodo_c.Image = CType(resources.GetObject("BT_eliminanodo_c.Image"), System.Drawing.Image)
        Me.BT_eliminanodo_c.Location = New System.Drawing.Point(499, 87)
        Me.BT_eliminanodo_c.Name = "BT_eliminanodo_c"
        Me.BT_eliminanodo_c.Size = New System.Drawing.Size(31, 31)
        Me.BT_eliminanodo_c.TabIndex = 289
        Me.BT_eliminanodo_c.UseVisualStyleBackColor = True
        '
        'BT_cancellanodi_c
        '
        Me.BT_cancellanodi_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BT_cancellanodi_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BT_cancellanodi_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_cancellanodi_c.ForeColor = System.Drawing.Color.Black
        Me.BT_cancellanodi_c.Image = CType(resources.GetObject("BT_cancellanodi_c.Image"), System.Drawing.Image)
        Me.BT_cancellanodi_c.Location = New System.Drawing.Point(499, 158)
        Me.BT_cancellanodi_c.Name = "BT_cancellanodi_c"
        Me.BT_cancellanodi_c.Size = New System.Drawing.Size(31, 31)
        Me.BT_cancellanodi_c.TabIndex = 290
        Me.BT_cancellanodi_c.UseVisualStyleBackColor = True
        '
        'c_nometraveDX_07
        '
        Me.c_nometraveDX_07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveDX_07.Location = New System.Drawing.Point(314, 225)
        Me.c_nometraveDX_07.Name = "c_nometraveDX_07"
        Me.c_nometraveDX_07.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveDX_07.TabIndex = 287
        '
        'c_nometraveDX_06
        '
        Me.c_nometraveDX_06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveDX_06.Location = New System.Drawing.Point(314, 201)
        Me.c_nometraveDX_06.Name = "c_nometraveDX_06"
        Me.c_nometraveDX_06.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveDX_06.TabIndex = 286
        '
        'c_nometraveSX_07
        '
        Me.c_nometraveSX_07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveSX_07.Location = New System.Drawing.Point(258, 225)
        Me.c_nometraveSX_07.Name = "c_nometraveSX_07"
        Me.c_nometraveSX_07.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveSX_07.TabIndex = 285
        '
        'c_nometraveSX_06
        '
        Me.c_nometraveSX_06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveSX_06.Location = New System.Drawing.Point(258, 201)
        Me.c_nometraveSX_06.Name = "c_nometraveSX_06"
        Me.c_nometraveSX_06.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveSX_06.TabIndex = 284
        '
        'c_nomeraccordo07
        '
        Me.c_nomeraccordo07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomeraccordo07.Location = New System.Drawing.Point(202, 225)
        Me.c_nomeraccordo07.Name = "c_nomeraccordo07"
        Me.c_nomeraccordo07.Size = New System.Drawing.Size(50, 22)
        Me.c_nomeraccordo07.TabIndex = 283
        '
        'c_nomeraccordo06
        '
        Me.c_nomeraccordo06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomeraccordo06.Location = New System.Drawing.Point(202, 201)
        Me.c_nomeraccordo06.Name = "c_nomeraccordo06"
        Me.c_nomeraccordo06.Size = New System.Drawing.Size(50, 22)
        Me.c_nomeraccordo06.TabIndex = 282
        '
        'c_nomesbalzo07
        '
        Me.c_nomesbalzo07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomesbalzo07.Location = New System.Drawing.Point(146, 225)
        Me.c_nomesbalzo07.Name = "c_nomesbalzo07"
        Me.c_nomesbalzo07.Size = New System.Drawing.Size(50, 22)
        Me.c_nomesbalzo07.TabIndex = 281
        '
        'c_nomesbalzo06
        '
        Me.c_nomesbalzo06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomesbalzo06.Location = New System.Drawing.Point(146, 201)
        Me.c_nomesbalzo06.Name = "c_nomesbalzo06"
        Me.c_nomesbalzo06.Size = New System.Drawing.Size(50, 22)
        Me.c_nomesbalzo06.TabIndex = 280
        '
        'c_nomearcareccio07
        '
        Me.c_nomearcareccio07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomearcareccio07.Location = New System.Drawing.Point(90, 225)
        Me.c_nomearcareccio07.Name = "c_nomearcareccio07"
        Me.c_nomearcareccio07.Size = New System.Drawing.Size(50, 22)
        Me.c_nomearcareccio07.TabIndex = 279
        '
        'c_nomearcareccio06
        '
        Me.c_nomearcareccio06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomearcareccio06.Location = New System.Drawing.Point(90, 201)
        Me.c_nomearcareccio06.Name = "c_nomearcareccio06"
        Me.c_nomearcareccio06.Size = New System.Drawing.Size(50, 22)
        Me.c_nomearcareccio06.TabIndex = 278
        '
        'c_indicenodo06
        '
        Me.c_indicenodo06.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_indicenodo06.AutoSize = True
        Me.c_indicenodo06.BackColor = System.Drawing.Color.Transparent
        Me.c_indicenodo06.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_indicenodo06.ForeColor = System.Drawing.Color.Black
        Me.c_indicenodo06.Location = New System.Drawing.Point(3, 205)
        Me.c_indicenodo06.Name = "c_indicenodo06"
        Me.c_indicenodo06.Size = New System.Drawing.Size(21, 14)
        Me.c_indicenodo06.TabIndex = 277
        Me.c_indicenodo06.Text = "11"
        '
        'c_indicenodo07
        '
        Me.c_indicenodo07.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_indicenodo07.AutoSize = True
        Me.c_indicenodo07.BackColor = System.Drawing.Color.Transparent
        Me.c_indicenodo07.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_indicenodo07.ForeColor = System.Drawing.Color.Black
        Me.c_indicenodo07.Location = New System.Drawing.Point(3, 229)
        Me.c_indicenodo07.Name = "c_indicenodo07"
        Me.c_indicenodo07.Size = New System.Drawing.Size(21, 14)
        Me.c_indicenodo07.TabIndex = 276
        Me.c_indicenodo07.Text = "11"
        '
        'c_nomenodo07
        '
        Me.c_nomenodo07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomenodo07.Location = New System.Drawing.Point(34, 225)
        Me.c_nomenodo07.Name = "c_nomenodo07"
        Me.c_nomenodo07.Size = New System.Drawing.Size(50, 22)
        Me.c_nomenodo07.TabIndex = 275
        '
        'c_nomenodo06
        '
        Me.c_nomenodo06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomenodo06.Location = New System.Drawing.Point(34, 201)
        Me.c_nomenodo06.Name = "c_nomenodo06"
        Me.c_nomenodo06.Size = New System.Drawing.Size(50, 22)
        Me.c_nomenodo06.TabIndex = 274
        '
        'c_nometraveDX_05
        '
        Me.c_nometraveDX_05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveDX_05.Location = New System.Drawing.Point(314, 177)
        Me.c_nometraveDX_05.Name = "c_nometraveDX_05"
        Me.c_nometraveDX_05.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveDX_05.TabIndex = 273
        '
        'c_nometraveDX_04
        '
        Me.c_nometraveDX_04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveDX_04.Location = New System.Drawing.Point(314, 153)
        Me.c_nometraveDX_04.Name = "c_nometraveDX_04"
        Me.c_nometraveDX_04.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveDX_04.TabIndex = 272
        '
        'c_nometraveDX_03
        '
        Me.c_nometraveDX_03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveDX_03.Location = New System.Drawing.Point(314, 129)
        Me.c_nometraveDX_03.Name = "c_nometraveDX_03"
        Me.c_nometraveDX_03.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveDX_03.TabIndex = 271
        '
        'c_nometraveDX_02
        '
        Me.c_nometraveDX_02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveDX_02.Location = New System.Drawing.Point(314, 105)
        Me.c_nometraveDX_02.Name = "c_nometraveDX_02"
        Me.c_nometraveDX_02.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveDX_02.TabIndex = 270
        '
        'c_nometraveDX_01
        '
        Me.c_nometraveDX_01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveDX_01.Location = New System.Drawing.Point(314, 81)
        Me.c_nometraveDX_01.Name = "c_nometraveDX_01"
        Me.c_nometraveDX_01.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveDX_01.TabIndex = 269
        '
        'c_nometraveDX_00
        '
        Me.c_nometraveDX_00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveDX_00.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_nometraveDX_00.Location = New System.Drawing.Point(314, 57)
        Me.c_nometraveDX_00.Name = "c_nometraveDX_00"
        Me.c_nometraveDX_00.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveDX_00.TabIndex = 268
        Me.c_nometraveDX_00.Text = "9999"
        '
        'c_nometraveSX_05
        '
        Me.c_nometraveSX_05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveSX_05.Location = New System.Drawing.Point(258, 177)
        Me.c_nometraveSX_05.Name = "c_nometraveSX_05"
        Me.c_nometraveSX_05.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveSX_05.TabIndex = 267
        '
        'c_nometraveSX_04
        '
        Me.c_nometraveSX_04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveSX_04.Location = New System.Drawing.Point(258, 153)
        Me.c_nometraveSX_04.Name = "c_nometraveSX_04"
        Me.c_nometraveSX_04.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveSX_04.TabIndex = 266
        '
        'c_nometraveSX_03
        '
        Me.c_nometraveSX_03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveSX_03.Location = New System.Drawing.Point(258, 129)
        Me.c_nometraveSX_03.Name = "c_nometraveSX_03"
        Me.c_nometraveSX_03.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveSX_03.TabIndex = 265
        '
        'c_nometraveSX_02
        '
        Me.c_nometraveSX_02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveSX_02.Location = New System.Drawing.Point(258, 105)
        Me.c_nometraveSX_02.Name = "c_nometraveSX_02"
        Me.c_nometraveSX_02.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveSX_02.TabIndex = 264
        '
        'c_nometraveSX_01
        '
        Me.c_nometraveSX_01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveSX_01.Location = New System.Drawing.Point(258, 81)
        Me.c_nometraveSX_01.Name = "c_nometraveSX_01"
        Me.c_nometraveSX_01.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveSX_01.TabIndex = 263
        '
        'c_nometraveSX_00
        '
        Me.c_nometraveSX_00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nometraveSX_00.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_nometraveSX_00.Location = New System.Drawing.Point(258, 57)
        Me.c_nometraveSX_00.Name = "c_nometraveSX_00"
        Me.c_nometraveSX_00.Size = New System.Drawing.Size(50, 22)
        Me.c_nometraveSX_00.TabIndex = 262
        Me.c_nometraveSX_00.Text = "9999"
        '
        'c_nomeraccordo05
        '
        Me.c_nomeraccordo05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomeraccordo05.Location = New System.Drawing.Point(202, 177)
        Me.c_nomeraccordo05.Name = "c_nomeraccordo05"
        Me.c_nomeraccordo05.Size = New System.Drawing.Size(50, 22)
        Me.c_nomeraccordo05.TabIndex = 261
        '
        'c_nomeraccordo04
        '
        Me.c_nomeraccordo04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomeraccordo04.Location = New System.Drawing.Point(202, 153)
        Me.c_nomeraccordo04.Name = "c_nomeraccordo04"
        Me.c_nomeraccordo04.Size = New System.Drawing.Size(50, 22)
        Me.c_nomeraccordo04.TabIndex = 260
        '
        'c_nomeraccordo03
        '
        Me.c_nomeraccordo03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomeraccordo03.Location = New System.Drawing.Point(202, 129)
        Me.c_nomeraccordo03.Name = "c_nomeraccordo03"
        Me.c_nomeraccordo03.Size = New System.Drawing.Size(50, 22)
        Me.c_nomeraccordo03.TabIndex = 259
        '
        'c_nomeraccordo02
        '
        Me.c_nomeraccordo02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomeraccordo02.Location = New System.Drawing.Point(202, 105)
        Me.c_nomeraccordo02.Name = "c_nomeraccordo02"
        Me.c_nomeraccordo02.Size = New System.Drawing.Size(50, 22)
        Me.c_nomeraccordo02.TabIndex = 258
        '
        'c_nomeraccordo01
        '
        Me.c_nomeraccordo01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomeraccordo01.Location = New System.Drawing.Point(202, 81)
        Me.c_nomeraccordo01.Name = "c_nomeraccordo01"
        Me.c_nomeraccordo01.Size = New System.Drawing.Size(50, 22)
        Me.c_nomeraccordo01.TabIndex = 257
        '
        'c_nomeraccordo00
        '
        Me.c_nomeraccordo00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomeraccordo00.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_nomeraccordo00.Location = New System.Drawing.Point(202, 57)
        Me.c_nomeraccordo00.Name = "c_nomeraccordo00"
        Me.c_nomeraccordo00.Size = New System.Drawing.Size(50, 22)
        Me.c_nomeraccordo00.TabIndex = 256
        Me.c_nomeraccordo00.Text = "9999"
        '
        'c_nomesbalzo05
        '
        Me.c_nomesbalzo05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomesbalzo05.Location = New System.Drawing.Point(146, 177)
        Me.c_nomesbalzo05.Name = "c_nomesbalzo05"
        Me.c_nomesbalzo05.Size = New System.Drawing.Size(50, 22)
        Me.c_nomesbalzo05.TabIndex = 255
        '
        'c_nomesbalzo04
        '
        Me.c_nomesbalzo04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomesbalzo04.Location = New System.Drawing.Point(146, 153)
        Me.c_nomesbalzo04.Name = "c_nomesbalzo04"
        Me.c_nomesbalzo04.Size = New System.Drawing.Size(50, 22)
        Me.c_nomesbalzo04.TabIndex = 254
        '
        'c_nomesbalzo03
        '
        Me.c_nomesbalzo03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomesbalzo03.Location = New System.Drawing.Point(146, 129)
        Me.c_nomesbalzo03.Name = "c_nomesbalzo03"
        Me.c_nomesbalzo03.Size = New System.Drawing.Size(50, 22)
        Me.c_nomesbalzo03.TabIndex = 253
        '
        'c_nomesbalzo02
        '
        Me.c_nomesbalzo02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomesbalzo02.Location = New System.Drawing.Point(146, 105)
        Me.c_nomesbalzo02.Name = "c_nomesbalzo02"
        Me.c_nomesbalzo02.Size = New System.Drawing.Size(50, 22)
        Me.c_nomesbalzo02.TabIndex = 252
        '
        'c_nomesbalzo01
        '
        Me.c_nomesbalzo01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomesbalzo01.Location = New System.Drawing.Point(146, 81)
        Me.c_nomesbalzo01.Name = "c_nomesbalzo01"
        Me.c_nomesbalzo01.Size = New System.Drawing.Size(50, 22)
        Me.c_nomesbalzo01.TabIndex = 251
        '
        'c_nomesbalzo00
        '
        Me.c_nomesbalzo00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomesbalzo00.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_nomesbalzo00.Location = New System.Drawing.Point(146, 57)
        Me.c_nomesbalzo00.Name = "c_nomesbalzo00"
        Me.c_nomesbalzo00.Size = New System.Drawing.Size(50, 22)
        Me.c_nomesbalzo00.TabIndex = 250
        Me.c_nomesbalzo00.Text = "9999"
        '
        'c_nomearcareccio05
        '
        Me.c_nomearcareccio05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomearcareccio05.Location = New System.Drawing.Point(90, 177)
        Me.c_nomearcareccio05.Name = "c_nomearcareccio05"
        Me.c_nomearcareccio05.Size = New System.Drawing.Size(50, 22)
        Me.c_nomearcareccio05.TabIndex = 249
        '
        'c_nomearcareccio04
        '
        Me.c_nomearcareccio04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomearcareccio04.Location = New System.Drawing.Point(90, 153)
        Me.c_nomearcareccio04.Name = "c_nomearcareccio04"
        Me.c_nomearcareccio04.Size = New System.Drawing.Size(50, 22)
        Me.c_nomearcareccio04.TabIndex = 248
        '
        'c_nomearcareccio03
        '
        Me.c_nomearcareccio03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomearcareccio03.Location = New System.Drawing.Point(90, 129)
        Me.c_nomearcareccio03.Name = "c_nomearcareccio03"
        Me.c_nomearcareccio03.Size = New System.Drawing.Size(50, 22)
        Me.c_nomearcareccio03.TabIndex = 247
        '
        'c_nomearcareccio02
        '
        Me.c_nomearcareccio02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomearcareccio02.Location = New System.Drawing.Point(90, 105)
        Me.c_nomearcareccio02.Name = "c_nomearcareccio02"
        Me.c_nomearcareccio02.Size = New System.Drawing.Size(50, 22)
        Me.c_nomearcareccio02.TabIndex = 246
        '
        'c_nomearcareccio01
        '
        Me.c_nomearcareccio01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomearcareccio01.Location = New System.Drawing.Point(90, 81)
        Me.c_nomearcareccio01.Name = "c_nomearcareccio01"
        Me.c_nomearcareccio01.Size = New System.Drawing.Size(50, 22)
        Me.c_nomearcareccio01.TabIndex = 245
        '
        'c_nomearcareccio00
        '
        Me.c_nomearcareccio00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomearcareccio00.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_nomearcareccio00.Location = New System.Drawing.Point(90, 57)
        Me.c_nomearcareccio00.Name = "c_nomearcareccio00"
        Me.c_nomearcareccio00.Size = New System.Drawing.Size(50, 22)
        Me.c_nomearcareccio00.TabIndex = 244
        Me.c_nomearcareccio00.Text = "32000"
        '
        'c_indicenodo04
        '
        Me.c_indicenodo04.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_indicenodo04.AutoSize = True
        Me.c_indicenodo04.BackColor = System.Drawing.Color.Transparent
        Me.c_indicenodo04.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_indicenodo04.ForeColor = System.Drawing.Color.Black
        Me.c_indicenodo04.Location = New System.Drawing.Point(3, 157)
        Me.c_indicenodo04.Name = "c_indicenodo04"
        Me.c_indicenodo04.Size = New System.Drawing.Size(21, 14)
        Me.c_indicenodo04.TabIndex = 243
        Me.c_indicenodo04.Text = "11"
        '
        'c_indicenodo03
        '
        Me.c_indicenodo03.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_indicenodo03.AutoSize = True
        Me.c_indicenodo03.BackColor = System.Drawing.Color.Transparent
        Me.c_indicenodo03.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_indicenodo03.ForeColor = System.Drawing.Color.Black
        Me.c_indicenodo03.Location = New System.Drawing.Point(3, 133)
        Me.c_indicenodo03.Name = "c_indicenodo03"
        Me.c_indicenodo03.Size = New System.Drawing.Size(21, 14)
        Me.c_indicenodo03.TabIndex = 242
        Me.c_indicenodo03.Text = "11"
        '
        'c_indicenodo02
        '
        Me.c_indicenodo02.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_indicenodo02.AutoSize = True
        Me.c_indicenodo02.BackColor = System.Drawing.Color.Transparent
        Me.c_indicenodo02.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_indicenodo02.ForeColor = System.Drawing.Color.Black
        Me.c_indicenodo02.Location = New System.Drawing.Point(3, 109)
        Me.c_indicenodo02.Name = "c_indicenodo02"
        Me.c_indicenodo02.Size = New System.Drawing.Size(21, 14)
        Me.c_indicenodo02.TabIndex = 241
        Me.c_indicenodo02.Text = "11"
        '
        'c_indicenodo01
        '
        Me.c_indicenodo01.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_indicenodo01.AutoSize = True
        Me.c_indicenodo01.BackColor = System.Drawing.Color.Transparent
        Me.c_indicenodo01.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_indicenodo01.ForeColor = System.Drawing.Color.Black
        Me.c_indicenodo01.Location = New System.Drawing.Point(3, 85)
        Me.c_indicenodo01.Name = "c_indicenodo01"
        Me.c_indicenodo01.Size = New System.Drawing.Size(21, 14)
        Me.c_indicenodo01.TabIndex = 240
        Me.c_indicenodo01.Text = "11"
        '
        'c_indicenodo05
        '
        Me.c_indicenodo05.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_indicenodo05.AutoSize = True
        Me.c_indicenodo05.BackColor = System.Drawing.Color.Transparent
        Me.c_indicenodo05.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_indicenodo05.ForeColor = System.Drawing.Color.Black
        Me.c_indicenodo05.Location = New System.Drawing.Point(3, 181)
        Me.c_indicenodo05.Name = "c_indicenodo05"
        Me.c_indicenodo05.Size = New System.Drawing.Size(21, 14)
        Me.c_indicenodo05.TabIndex = 239
        Me.c_indicenodo05.Text = "11"
        '
        'c_indicenodo00
        '
        Me.c_indicenodo00.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_indicenodo00.AutoSize = True
        Me.c_indicenodo00.BackColor = System.Drawing.Color.Transparent
        Me.c_indicenodo00.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_indicenodo00.ForeColor = System.Drawing.Color.Black
        Me.c_indicenodo00.Location = New System.Drawing.Point(3, 61)
        Me.c_indicenodo00.Name = "c_indicenodo00"
        Me.c_indicenodo00.Size = New System.Drawing.Size(14, 14)
        Me.c_indicenodo00.TabIndex = 238
        Me.c_indicenodo00.Text = "1"
        '
        'c_nodiScroll
        '
        Me.c_nodiScroll.Location = New System.Drawing.Point(370, 57)
        Me.c_nodiScroll.Name = "c_nodiScroll"
        Me.c_nodiScroll.Size = New System.Drawing.Size(18, 190)
        Me.c_nodiScroll.TabIndex = 237
        '
        'c_nomenodo05
        '
        Me.c_nomenodo05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomenodo05.Location = New System.Drawing.Point(34, 177)
        Me.c_nomenodo05.Name = "c_nomenodo05"
        Me.c_nomenodo05.Size = New System.Drawing.Size(50, 22)
        Me.c_nomenodo05.TabIndex = 236
        '
        'c_nomenodo04
        '
        Me.c_nomenodo04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomenodo04.Location = New System.Drawing.Point(34, 153)
        Me.c_nomenodo04.Name = "c_nomenodo04"
        Me.c_nomenodo04.Size = New System.Drawing.Size(50, 22)
        Me.c_nomenodo04.TabIndex = 235
        '
        'c_nomenodo03
        '
        Me.c_nomenodo03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomenodo03.Location = New System.Drawing.Point(34, 129)
        Me.c_nomenodo03.Name = "c_nomenodo03"
        Me.c_nomenodo03.Size = New System.Drawing.Size(50, 22)
        Me.c_nomenodo03.TabIndex = 234
        '
        'c_nomenodo02
        '
        Me.c_nomenodo02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomenodo02.Location = New System.Drawing.Point(34, 105)
        Me.c_nomenodo02.Name = "c_nomenodo02"
        Me.c_nomenodo02.Size = New System.Drawing.Size(50, 22)
        Me.c_nomenodo02.TabIndex = 233
        '
        'c_nomenodo01
        '
        Me.c_nomenodo01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomenodo01.Location = New System.Drawing.Point(34, 81)
        Me.c_nomenodo01.Name = "c_nomenodo01"
        Me.c_nomenodo01.Size = New System.Drawing.Size(50, 22)
        Me.c_nomenodo01.TabIndex = 232
        '
        'c_nomenodo00
        '
        Me.c_nomenodo00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomenodo00.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_nomenodo00.Location = New System.Drawing.Point(35, 57)
        Me.c_nomenodo00.Name = "c_nomenodo00"
        Me.c_nomenodo00.Size = New System.Drawing.Size(50, 22)
        Me.c_nomenodo00.TabIndex = 231
        Me.c_nomenodo00.Text = "9999"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(310, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 227
        Me.Label9.Text = "TraveDX"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(253, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 226
        Me.Label8.Text = "TraveSX"
        '
        'bt_schema_aste
        '
        Me.bt_schema_aste.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_schema_aste.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_schema_aste.BackColor = System.Drawing.Color.Transparent
        Me.bt_schema_aste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.bt_schema_aste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_schema_aste.ForeColor = System.Drawing.Color.Black
        Me.bt_schema_aste.Image = CType(resources.GetObject("bt_schema_aste.Image"), System.Drawing.Image)
        Me.bt_schema_aste.Location = New System.Drawing.Point(499, 13)
        Me.bt_schema_aste.Name = "bt_schema_aste"
        Me.bt_schema_aste.Size = New System.Drawing.Size(32, 32)
        Me.bt_schema_aste.TabIndex = 225
        Me.bt_schema_aste.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(192, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 223
        Me.Label7.Text = "Raccordo"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(142, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 222
        Me.Label6.Text = "Sbalzo"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(75, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 221
        Me.Label5.Text = "Arcareccio"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(32, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 220
        Me.Label4.Text = "Nodo"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackgroundImage = CType(resources.GetObject("GroupBox3.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.c_nrocas)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.c_casi_slu)
        Me.GroupBox3.Controls.Add(Me.c_casitiver07)
        Me.GroupBox3.Controls.Add(Me.c_casitiver06)
        Me.GroupBox3.Controls.Add(Me.c_casitiver05)
        Me.GroupBox3.Controls.Add(Me.c_casitiver04)
        Me.GroupBox3.Controls.Add(Me.c_casitiver03)
        Me.GroupBox3.Controls.Add(Me.c_casitiver02)
        Me.GroupBox3.Controls.Add(Me.c_casitiver01)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.c_casitiver00)
        Me.GroupBox3.Controls.Add(Me.c_casisel07)
        Me.GroupBox3.Controls.Add(Me.c_casisel06)
        Me.GroupBox3.Controls.Add(Me.c_casisel05)
        Me.GroupBox3.Controls.Add(Me.c_casisel04)
        Me.GroupBox3.Controls.Add(Me.c_casisel03)
        Me.GroupBox3.Controls.Add(Me.c_casisel02)
        Me.GroupBox3.Controls.Add(Me.c_casisel01)
        Me.GroupBox3.Controls.Add(Me.c_casides07)
        Me.GroupBox3.Controls.Add(Me.c_casides06)
        Me.GroupBox3.Controls.Add(Me.c_casides05)
        Me.GroupBox3.Controls.Add(Me.c_casides04)
        Me.GroupBox3.Controls.Add(Me.c_casides03)
        Me.GroupBox3.Controls.Add(Me.c_casides02)
        Me.GroupBox3.Controls.Add(Me.c_casides01)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.c_casides00)
        Me.GroupBox3.Controls.Add(Me.c_casiVscroll1)
        Me.GroupBox3.Controls.Add(Me.c_casindice07)
        Me.GroupBox3.Controls.Add(Me.c_casises07)
        Me.GroupBox3.Controls.Add(Me.c_casinome07)
        Me.GroupBox3.Controls.Add(Me.c_casindice06)
        Me.GroupBox3.Controls.Add(Me.c_casises06)
        Me.GroupBox3.Controls.Add(Me.c_casinome06)
        Me.GroupBox3.Controls.Add(Me.c_casindice05)
        Me.GroupBox3.Controls.Add(Me.c_casises05)
        Me.GroupBox3.Controls.Add(Me.c_casinome05)
        Me.GroupBox3.Controls.Add(Me.c_casindice04)
        Me.GroupBox3.Controls.Add(Me.c_casises04)
        Me.GroupBox3.Controls.Add(Me.c_casinome04)
        Me.GroupBox3.Controls.Add(Me.c_casindice03)
        Me.GroupBox3.Controls.Add(Me.c_casises03)
        Me.GroupBox3.Controls.Add(Me.c_casinome03)
        Me.GroupBox3.Controls.Add(Me.c_casindice02)
        Me.GroupBox3.Controls.Add(Me.c_casises02)
        Me.GroupBox3.Controls.Add(Me.c_casinome02)
        Me.GroupBox3.Controls.Add(Me.c_casindice01)
        Me.GroupBox3.Controls.Add(Me.c_casises01)
        Me.GroupBox3.Controls.Add(Me.c_casinome01)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.c_casindice00)
        Me.GroupBox3.Controls.Add(Me.c_casises00)
        Me.GroupBox3.Controls.Add(Me.c_casinome00)
        Me.GroupBox3.Controls.Add(Me.c_casisel00)
        Me.GroupBox3.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(538, 49)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(462, 260)
        Me.GroupBox3.TabIndex = 221
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Casi di carico"
        '
        'c_nrocas
        '
        Me.c_nrocas.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nrocas.Location = New System.Drawing.Point(413, 6)
        Me.c_nrocas.Name = "c_nrocas"
        Me.c_nrocas.ReadOnly = True
        Me.c_nrocas.Size = New System.Drawing.Size(41, 22)
        Me.c_nrocas.TabIndex = 282
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(356, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 13)
        Me.Label17.TabIndex = 281
        Me.Label17.Text = "N° Casi :"
        '
        'c_casi_slu
        '
        Me.c_casi_slu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casi_slu.ForeColor = System.Drawing.Color.Blue
        Me.c_casi_slu.Location = New System.Drawing.Point(4, 27)
        Me.c_casi_slu.Name = "c_casi_slu"
        Me.c_casi_slu.Size = New System.Drawing.Size(39, 21)
        Me.c_casi_slu.TabIndex = 280
        Me.c_casi_slu.Text = "SLU"
        Me.c_casi_slu.UseVisualStyleBackColor = True
        '
        'c_casitiver07
        '
        Me.c_casitiver07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casitiver07.Location = New System.Drawing.Point(287, 224)
        Me.c_casitiver07.Name = "c_casitiver07"
        Me.c_casitiver07.ReadOnly = True
        Me.c_casitiver07.Size = New System.Drawing.Size(109, 22)
        Me.c_casitiver07.TabIndex = 277
        Me.c_casitiver07.Text = "1234567890"
        '
        'c_casitiver06
        '
        Me.c_casitiver06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casitiver06.Location = New System.Drawing.Point(287, 200)
        Me.c_casitiver06.Name = "c_casitiver06"
        Me.c_casitiver06.ReadOnly = True
        Me.c_casitiver06.Size = New System.Drawing.Size(109, 22)
        Me.c_casitiver06.TabIndex = 276
        Me.c_casitiver06.Text = "1234567890"
        '
        'c_casitiver05
        '
        Me.c_casitiver05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casitiver05.Location = New System.Drawing.Point(287, 176)
        Me.c_casitiver05.Name = "c_casitiver05"
        Me.c_casitiver05.ReadOnly = True
        Me.c_casitiver05.Size = New System.Drawing.Size(109, 22)
        Me.c_casitiver05.TabIndex = 275
        Me.c_casitiver05.Text = "1234567890"
        '
        'c_casitiver04
        '
        Me.c_casitiver04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casitiver04.Location = New System.Drawing.Point(287, 152)
        Me.c_casitiver04.Name = "c_casitiver04"
        Me.c_casitiver04.ReadOnly = True
        Me.c_casitiver04.Size = New System.Drawing.Size(109, 22)
        Me.c_casitiver04.TabIndex = 274
        Me.c_casitiver04.Text = "1234567890"
        '
        'c_casitiver03
        '
        Me.c_casitiver03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casitiver03.Location = New System.Drawing.Point(287, 128)
        Me.c_casitiver03.Name = "c_casitiver03"
        Me.c_casitiver03.ReadOnly = True
        Me.c_casitiver03.Size = New System.Drawing.Size(109, 22)
        Me.c_casitiver03.TabIndex = 273
        Me.c_casitiver03.Text = "1234567890"
        '
        'c_casitiver02
        '
        Me.c_casitiver02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casitiver02.Location = New System.Drawing.Point(287, 104)
        Me.c_casitiver02.Name = "c_casitiver02"
        Me.c_casitiver02.ReadOnly = True
        Me.c_casitiver02.Size = New System.Drawing.Size(109, 22)
        Me.c_casitiver02.TabIndex = 272
        Me.c_casitiver02.Text = "1234567890"
        '
        'c_casitiver01
        '
        Me.c_casitiver01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casitiver01.Location = New System.Drawing.Point(287, 80)
        Me.c_casitiver01.Name = "c_casitiver01"
        Me.c_casitiver01.ReadOnly = True
        Me.c_casitiver01.Size = New System.Drawing.Size(109, 22)
        Me.c_casitiver01.TabIndex = 271
        Me.c_casitiver01.Text = "1234567890"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(297, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 270
        Me.Label13.Text = "Tipo verifica"
        '
        'c_casitiver00
        '
        Me.c_casitiver00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casitiver00.Location = New System.Drawing.Point(287, 56)
        Me.c_casitiver00.Name = "c_casitiver00"
        Me.c_casitiver00.ReadOnly = True
        Me.c_casitiver00.Size = New System.Drawing.Size(109, 22)
        Me.c_casitiver00.TabIndex = 269
        Me.c_casitiver00.Text = "1234567890"
        '
        'c_casisel07
        '
        Me.c_casisel07.AutoSize = True
        Me.c_casisel07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casisel07.Location = New System.Drawing.Point(9, 229)
        Me.c_casisel07.Name = "c_casisel07"
        Me.c_casisel07.Size = New System.Drawing.Size(15, 14)
        Me.c_casisel07.TabIndex = 266
        Me.c_casisel07.UseVisualStyleBackColor = True
        '
        'c_casisel06
        '
        Me.c_casisel06.AutoSize = True
        Me.c_casisel06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casisel06.Location = New System.Drawing.Point(9, 205)
        Me.c_casisel06.Name = "c_casisel06"
        Me.c_casisel06.Size = New System.Drawing.Size(15, 14)
        Me.c_casisel06.TabIndex = 265
        Me.c_casisel06.UseVisualStyleBackColor = True
        '
        'c_casisel05
        '
        Me.c_casisel05.AutoSize = True
        Me.c_casisel05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casisel05.Location = New System.Drawing.Point(9, 181)
        Me.c_casisel05.Name = "c_casisel05"
        Me.c_casisel05.Size = New System.Drawing.Size(15, 14)
        Me.c_casisel05.TabIndex = 264
        Me.c_casisel05.UseVisualStyleBackColor = True
        '
        'c_casisel04
        '
        Me.c_casisel04.AutoSize = True
        Me.c_casisel04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casisel04.Location = New System.Drawing.Point(9, 157)
        Me.c_casisel04.Name = "c_casisel04"
        Me.c_casisel04.Size = New System.Drawing.Size(15, 14)
        Me.c_casisel04.TabIndex = 263
        Me.c_casisel04.UseVisualStyleBackColor = True
        '
        'c_casisel03
        '
        Me.c_casisel03.AutoSize = True
        Me.c_casisel03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casisel03.Location = New System.Drawing.Point(9, 133)
        Me.c_casisel03.Name = "c_casisel03"
        Me.c_casisel03.Size = New System.Drawing.Size(15, 14)
        Me.c_casisel03.TabIndex = 262
        Me.c_casisel03.UseVisualStyleBackColor = True
        '
        'c_casisel02
        '
        Me.c_casisel02.AutoSize = True
        Me.c_casisel02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casisel02.Location = New System.Drawing.Point(9, 109)
        Me.c_casisel02.Name = "c_casisel02"
        Me.c_casisel02.Size = New System.Drawing.Size(15, 14)
        Me.c_casisel02.TabIndex = 261
        Me.c_casisel02.UseVisualStyleBackColor = True
        '
        'c_casisel01
        '
        Me.c_casisel01.AutoSize = True
        Me.c_casisel01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casisel01.Location = New System.Drawing.Point(9, 85)
        Me.c_casisel01.Name = "c_casisel01"
        Me.c_casisel01.Size = New System.Drawing.Size(15, 14)
        Me.c_casisel01.TabIndex = 260
        Me.c_casisel01.UseVisualStyleBackColor = True
        '
        'c_casides07
        '
        Me.c_casides07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casides07.Location = New System.Drawing.Point(127, 225)
        Me.c_casides07.Name = "c_casides07"
        Me.c_casides07.ReadOnly = True
        Me.c_casides07.Size = New System.Drawing.Size(154, 22)
        Me.c_casides07.TabIndex = 257
        '
        'c_casides06
        '
        Me.c_casides06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casides06.Location = New System.Drawing.Point(127, 201)
        Me.c_casides06.Name = "c_casides06"
        Me.c_casides06.ReadOnly = True
        Me.c_casides06.Size = New System.Drawing.Size(154, 22)
        Me.c_casides06.TabIndex = 256
        '
        'c_casides05
        '
        Me.c_casides05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casides05.Location = New System.Drawing.Point(127, 177)
        Me.c_casides05.Name = "c_casides05"
        Me.c_casides05.ReadOnly = True
        Me.c_casides05.Size = New System.Drawing.Size(154, 22)
        Me.c_casides05.TabIndex = 255
        '
        'c_casides04
        '
        Me.c_casides04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casides04.Location = New System.Drawing.Point(127, 153)
        Me.c_casides04.Name = "c_casides04"
        Me.c_casides04.ReadOnly = True
        Me.c_casides04.Size = New System.Drawing.Size(154, 22)
        Me.c_casides04.TabIndex = 254
        '
        'c_casides03
        '
        Me.c_casides03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casides03.Location = New System.Drawing.Point(127, 129)
        Me.c_casides03.Name = "c_casides03"
        Me.c_casides03.ReadOnly = True
        Me.c_casides03.Size = New System.Drawing.Size(154, 22)
        Me.c_casides03.TabIndex = 253
        '
        'c_casides02
        '
        Me.c_casides02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casides02.Location = New System.Drawing.Point(127, 105)
        Me.c_casides02.Name = "c_casides02"
        Me.c_casides02.ReadOnly = True
        Me.c_casides02.Size = New System.Drawing.Size(154, 22)
        Me.c_casides02.TabIndex = 252
        '
        'c_casides01
        '
        Me.c_casides01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casides01.Location = New System.Drawing.Point(127, 81)
        Me.c_casides01.Name = "c_casides01"
        Me.c_casides01.ReadOnly = True
        Me.c_casides01.Size = New System.Drawing.Size(154, 22)
        Me.c_casides01.TabIndex = 251
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(156, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 250
        Me.Label14.Text = "Descrizione"
        '
        'c_casides00
        '
        Me.c_casides00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casides00.Location = New System.Drawing.Point(127, 57)
        Me.c_casides00.Name = "c_casides00"
        Me.c_casides00.ReadOnly = True
        Me.c_casides00.Size = New System.Drawing.Size(154, 22)
        Me.c_casides00.TabIndex = 249
        Me.c_casides00.Text = "12345678901234567890"
        '
        'c_casiVscroll1
        '
        Me.c_casiVscroll1.Location = New System.Drawing.Point(399, 59)
        Me.c_casiVscroll1.Name = "c_casiVscroll1"
        Me.c_casiVscroll1.Size = New System.Drawing.Size(18, 188)
        Me.c_casiVscroll1.TabIndex = 248
        '
        'c_casindice07
        '
        Me.c_casindice07.AutoSize = True
        Me.c_casindice07.BackColor = System.Drawing.Color.Transparent
        Me.c_casindice07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casindice07.ForeColor = System.Drawing.Color.Black
        Me.c_casindice07.Location = New System.Drawing.Point(29, 229)
        Me.c_casindice07.Name = "c_casindice07"
        Me.c_casindice07.Size = New System.Drawing.Size(15, 14)
        Me.c_casindice07.TabIndex = 241
        Me.c_casindice07.Text = "1"
        '
        'c_casises07
        '
        Me.c_casises07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casises07.Location = New System.Drawing.Point(99, 225)
        Me.c_casises07.Name = "c_casises07"
        Me.c_casises07.ReadOnly = True
        Me.c_casises07.Size = New System.Drawing.Size(24, 22)
        Me.c_casises07.TabIndex = 240
        '
        'c_casinome07
        '
        Me.c_casinome07.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casinome07.Location = New System.Drawing.Point(57, 225)
        Me.c_casinome07.Name = "c_casinome07"
        Me.c_casinome07.ReadOnly = True
        Me.c_casinome07.Size = New System.Drawing.Size(32, 22)
        Me.c_casinome07.TabIndex = 239
        '
        'c_casindice06
        '
        Me.c_casindice06.AutoSize = True
        Me.c_casindice06.BackColor = System.Drawing.Color.Transparent
        Me.c_casindice06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casindice06.ForeColor = System.Drawing.Color.Black
        Me.c_casindice06.Location = New System.Drawing.Point(29, 205)
        Me.c_casindice06.Name = "c_casindice06"
        Me.c_casindice06.Size = New System.Drawing.Size(15, 14)
        Me.c_casindice06.TabIndex = 238
        Me.c_casindice06.Text = "1"
        '
        'c_casises06
        '
        Me.c_casises06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casises06.Location = New System.Drawing.Point(99, 201)
        Me.c_casises06.Name = "c_casises06"
        Me.c_casises06.ReadOnly = True
        Me.c_casises06.Size = New System.Drawing.Size(24, 22)
        Me.c_casises06.TabIndex = 237
        '
        'c_casinome06
        '
        Me.c_casinome06.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casinome06.Location = New System.Drawing.Point(57, 201)
        Me.c_casinome06.Name = "c_casinome06"
        Me.c_casinome06.ReadOnly = True
        Me.c_casinome06.Size = New System.Drawing.Size(32, 22)
        Me.c_casinome06.TabIndex = 236
        '
        'c_casindice05
        '
        Me.c_casindice05.AutoSize = True
        Me.c_casindice05.BackColor = System.Drawing.Color.Transparent
        Me.c_casindice05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casindice05.ForeColor = System.Drawing.Color.Black
        Me.c_casindice05.Location = New System.Drawing.Point(29, 181)
        Me.c_casindice05.Name = "c_casindice05"
        Me.c_casindice05.Size = New System.Drawing.Size(15, 14)
        Me.c_casindice05.TabIndex = 235
        Me.c_casindice05.Text = "1"
        '
        'c_casises05
        '
        Me.c_casises05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casises05.Location = New System.Drawing.Point(99, 177)
        Me.c_casises05.Name = "c_casises05"
        Me.c_casises05.ReadOnly = True
        Me.c_casises05.Size = New System.Drawing.Size(24, 22)
        Me.c_casises05.TabIndex = 234
        '
        'c_casinome05
        '
        Me.c_casinome05.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casinome05.Location = New System.Drawing.Point(57, 177)
        Me.c_casinome05.Name = "c_casinome05"
        Me.c_casinome05.ReadOnly = True
        Me.c_casinome05.Size = New System.Drawing.Size(32, 22)
        Me.c_casinome05.TabIndex = 233
        '
        'c_casindice04
        '
        Me.c_casindice04.AutoSize = True
        Me.c_casindice04.BackColor = System.Drawing.Color.Transparent
        Me.c_casindice04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casindice04.ForeColor = System.Drawing.Color.Black
        Me.c_casindice04.Location = New System.Drawing.Point(29, 157)
        Me.c_casindice04.Name = "c_casindice04"
        Me.c_casindice04.Size = New System.Drawing.Size(15, 14)
        Me.c_casindice04.TabIndex = 232
        Me.c_casindice04.Text = "1"
        '
        'c_casises04
        '
        Me.c_casises04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casises04.Location = New System.Drawing.Point(99, 153)
        Me.c_casises04.Name = "c_casises04"
        Me.c_casises04.ReadOnly = True
        Me.c_casises04.Size = New System.Drawing.Size(24, 22)
        Me.c_casises04.TabIndex = 231
        '
        'c_casinome04
        '
        Me.c_casinome04.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casinome04.Location = New System.Drawing.Point(57, 153)
        Me.c_casinome04.Name = "c_casinome04"
        Me.c_casinome04.ReadOnly = True
        Me.c_casinome04.Size = New System.Drawing.Size(32, 22)
        Me.c_casinome04.TabIndex = 230
        '
        'c_casindice03
        '
        Me.c_casindice03.AutoSize = True
        Me.c_casindice03.BackColor = System.Drawing.Color.Transparent
        Me.c_casindice03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casindice03.ForeColor = System.Drawing.Color.Black
        Me.c_casindice03.Location = New System.Drawing.Point(29, 133)
        Me.c_casindice03.Name = "c_casindice03"
        Me.c_casindice03.Size = New System.Drawing.Size(15, 14)
        Me.c_casindice03.TabIndex = 229
        Me.c_casindice03.Text = "1"
        '
        'c_casises03
        '
        Me.c_casises03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casises03.Location = New System.Drawing.Point(99, 129)
        Me.c_casises03.Name = "c_casises03"
        Me.c_casises03.ReadOnly = True
        Me.c_casises03.Size = New System.Drawing.Size(24, 22)
        Me.c_casises03.TabIndex = 228
        '
        'c_casinome03
        '
        Me.c_casinome03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casinome03.Location = New System.Drawing.Point(57, 129)
        Me.c_casinome03.Name = "c_casinome03"
        Me.c_casinome03.ReadOnly = True
        Me.c_casinome03.Size = New System.Drawing.Size(32, 22)
        Me.c_casinome03.TabIndex = 227
        '
        'c_casindice02
        '
        Me.c_casindice02.AutoSize = True
        Me.c_casindice02.BackColor = System.Drawing.Color.Transparent
        Me.c_casindice02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casindice02.ForeColor = System.Drawing.Color.Black
        Me.c_casindice02.Location = New System.Drawing.Point(29, 109)
        Me.c_casindice02.Name = "c_casindice02"
        Me.c_casindice02.Size = New System.Drawing.Size(15, 14)
        Me.c_casindice02.TabIndex = 226
        Me.c_casindice02.Text = "1"
        '
        'c_casises02
        '
        Me.c_casises02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casises02.Location = New System.Drawing.Point(99, 105)
        Me.c_casises02.Name = "c_casises02"
        Me.c_casises02.ReadOnly = True
        Me.c_casises02.Size = New System.Drawing.Size(24, 22)
        Me.c_casises02.TabIndex = 225
        '
        'c_casinome02
        '
        Me.c_casinome02.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casinome02.Location = New System.Drawing.Point(57, 105)
        Me.c_casinome02.Name = "c_casinome02"
        Me.c_casinome02.ReadOnly = True
        Me.c_casinome02.Size = New System.Drawing.Size(32, 22)
        Me.c_casinome02.TabIndex = 224
        '
        'c_casindice01
        '
        Me.c_casindice01.AutoSize = True
        Me.c_casindice01.BackColor = System.Drawing.Color.Transparent
        Me.c_casindice01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casindice01.ForeColor = System.Drawing.Color.Black
        Me.c_casindice01.Location = New System.Drawing.Point(29, 85)
        Me.c_casindice01.Name = "c_casindice01"
        Me.c_casindice01.Size = New System.Drawing.Size(15, 14)
        Me.c_casindice01.TabIndex = 223
        Me.c_casindice01.Text = "1"
        '
        'c_casises01
        '
        Me.c_casises01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casises01.Location = New System.Drawing.Point(99, 81)
        Me.c_casises01.Name = "c_casises01"
        Me.c_casises01.ReadOnly = True
        Me.c_casises01.Size = New System.Drawing.Size(24, 22)
        Me.c_casises01.TabIndex = 222
        '
        'c_casinome01
        '
        Me.c_casinome01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casinome01.Location = New System.Drawing.Point(57, 81)
        Me.c_casinome01.Name = "c_casinome01"
        Me.c_casinome01.ReadOnly = True
        Me.c_casinome01.Size = New System.Drawing.Size(32, 22)
        Me.c_casinome01.TabIndex = 221
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(97, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 13)
        Me.Label15.TabIndex = 220
        Me.Label15.Text = "Ses"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(51, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 219
        Me.Label16.Text = "Nome"
        '
        'c_casindice00
        '
        Me.c_casindice00.AutoSize = True
        Me.c_casindice00.BackColor = System.Drawing.Color.Transparent
        Me.c_casindice00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casindice00.ForeColor = System.Drawing.Color.Black
        Me.c_casindice00.Location = New System.Drawing.Point(29, 61)
        Me.c_casindice00.Name = "c_casindice00"
        Me.c_casindice00.Size = New System.Drawing.Size(15, 14)
        Me.c_casindice00.TabIndex = 218
        Me.c_casindice00.Text = "1"
        '
        'c_casises00
        '
        Me.c_casises00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casises00.Location = New System.Drawing.Point(99, 57)
        Me.c_casises00.Name = "c_casises00"
        Me.c_casises00.ReadOnly = True
        Me.c_casises00.Size = New System.Drawing.Size(24, 22)
        Me.c_casises00.TabIndex = 217
        Me.c_casises00.Text = "12"
        '
        'c_casinome00
        '
        Me.c_casinome00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casinome00.Location = New System.Drawing.Point(57, 57)
        Me.c_casinome00.Name = "c_casinome00"
        Me.c_casinome00.ReadOnly = True
        Me.c_casinome00.Size = New System.Drawing.Size(32, 22)
        Me.c_casinome00.TabIndex = 216
        Me.c_casinome00.Text = "102"
        '
        'c_casisel00
        '
        Me.c_casisel00.AutoSize = True
        Me.c_casisel00.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_casisel00.Location = New System.Drawing.Point(9, 61)
        Me.c_casisel00.Name = "c_casisel00"
        Me.c_casisel00.Size = New System.Drawing.Size(15, 14)
        Me.c_casisel00.TabIndex = 215
        Me.c_casisel00.UseVisualStyleBackColor = True
        '
        'CK_sol_locale_c
        '
        Me.CK_sol_locale_c.AutoSize = True
        Me.CK_sol_locale_c.BackColor = System.Drawing.Color.Transparent
        Me.CK_sol_locale_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CK_sol_locale_c.Location = New System.Drawing.Point(11, 11)
        Me.CK_sol_locale_c.Name = "CK_sol_locale_c"
        Me.CK_sol_locale_c.Size = New System.Drawing.Size(153, 18)
        Me.CK_sol_locale_c.TabIndex = 222
        Me.CK_sol_locale_c.Text = "Sollecitazioni utente"
        Me.CK_sol_locale_c.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.tb_sol_deltaX_ass_valore_c)
        Me.Panel1.Controls.Add(Me.cmb_sol_deltaX_tipo_c)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.CK_impSol3D_c)
        Me.Panel1.Controls.Add(Me.CK_impGeo3D_c)
        Me.Panel1.Controls.Add(Me.bt_convenzioni_c)
        Me.Panel1.Controls.Add(Me.CK_sol_locale_c)
        Me.Panel1.Controls.Add(Me.Bt_imp3D_c)
        Me.Panel1.Location = New System.Drawing.Point(1, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(999, 40)
        Me.Panel1.TabIndex = 222
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(491, 10)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 16)
        Me.Label40.TabIndex = 236
        Me.Label40.Text = "mm"
        '
        'tb_sol_deltaX_ass_valore_c
        '
        Me.tb_sol_deltaX_ass_valore_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_sol_deltaX_ass_valore_c.Location = New System.Drawing.Point(440, 7)
        Me.tb_sol_deltaX_ass_valore_c.Name = "tb_sol_deltaX_ass_valore_c"
        Me.tb_sol_deltaX_ass_valore_c.ReadOnly = True
        Me.tb_sol_deltaX_ass_valore_c.Size = New System.Drawing.Size(45, 22)
        Me.tb_sol_deltaX_ass_valore_c.TabIndex = 235
        Me.tb_sol_deltaX_ass_valore_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmb_sol_deltaX_tipo_c
        '
        Me.cmb_sol_deltaX_tipo_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_sol_deltaX_tipo_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_sol_deltaX_tipo_c.FormattingEnabled = True
        Me.cmb_sol_deltaX_tipo_c.Location = New System.Drawing.Point(318, 7)
        Me.cmb_sol_deltaX_tipo_c.Name = "cmb_sol_deltaX_tipo_c"
        Me.cmb_sol_deltaX_tipo_c.Size = New System.Drawing.Size(116, 21)
        Me.cmb_sol_deltaX_tipo_c.TabIndex = 234
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(212, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(96, 16)
        Me.Label37.TabIndex = 233
        Me.Label37.Text = "Spost. verticale:"
        '
        'CK_impSol3D_c
        '
        Me.CK_impSol3D_c.AutoSize = True
        Me.CK_impSol3D_c.BackColor = System.Drawing.Color.Transparent
        Me.CK_impSol3D_c.Checked = True
        Me.CK_impSol3D_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CK_impSol3D_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CK_impSol3D_c.Location = New System.Drawing.Point(642, 20)
        Me.CK_impSol3D_c.Name = "CK_impSol3D_c"
        Me.CK_impSol3D_c.Size = New System.Drawing.Size(148, 17)
        Me.CK_impSol3D_c.TabIndex = 232
        Me.CK_impSol3D_c.Text = "Importa sollecitazioni"
        Me.CK_impSol3D_c.UseVisualStyleBackColor = False
        '
        'CK_impGeo3D_c
        '
        Me.CK_impGeo3D_c.AutoSize = True
        Me.CK_impGeo3D_c.BackColor = System.Drawing.Color.Transparent
        Me.CK_impGeo3D_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CK_impGeo3D_c.Location = New System.Drawing.Point(642, 3)
        Me.CK_impGeo3D_c.Name = "CK_impGeo3D_c"
        Me.CK_impGeo3D_c.Size = New System.Drawing.Size(302, 17)
        Me.CK_impGeo3D_c.TabIndex = 231
        Me.CK_impGeo3D_c.Text = "Importa geometria e ""proponi"" (non annullabile)"
        Me.CK_impGeo3D_c.UseVisualStyleBackColor = False
        '
        'bt_convenzioni_c
        '
        Me.bt_convenzioni_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_convenzioni_c.AutoSize = True
        Me.bt_convenzioni_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bt_convenzioni_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_convenzioni_c.ForeColor = System.Drawing.Color.Black
        Me.bt_convenzioni_c.Image = CType(resources.GetObject("bt_convenzioni_c.Image"), System.Drawing.Image)
        Me.bt_convenzioni_c.Location = New System.Drawing.Point(958, 3)
        Me.bt_convenzioni_c.Name = "bt_convenzioni_c"
        Me.bt_convenzioni_c.Size = New System.Drawing.Size(30, 30)
        Me.bt_convenzioni_c.TabIndex = 223
        Me.bt_convenzioni_c.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Bt_sol_annulla_c)
        Me.Panel2.Controls.Add(Me.Bt_sol_ok_c)
        Me.Panel2.Location = New System.Drawing.Point(1, 604)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(998, 43)
        Me.Panel2.TabIndex = 223
        '
        'NA1_00_sollecitazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1001, 646)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "NA1_00_sollecitazioni"
        Me.Text = "IMPORTAZIONE 3D - CASI DI CARICO - SOLLECITAZIONI"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
