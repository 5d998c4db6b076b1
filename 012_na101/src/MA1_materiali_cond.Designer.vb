<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MA1_materiali_cond
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MA1_materiali_cond))
        Me.CB_viti_classe_c = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CB_viti_esposiz_c = New System.Windows.Forms.ComboBox()
        Me.Bt_imp_mat_c = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CB_acc_nome_c = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TB_Young_c = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TB_gammaM1_c = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TB_beta2_c = New System.Windows.Forms.TextBox()
        Me.TB_beta1_c = New System.Windows.Forms.TextBox()
        Me.TB_beta0_c = New System.Windows.Forms.TextBox()
        Me.Bt_info_acc = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TB_gammaM0_c = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB_ftk_mag_c = New System.Windows.Forms.TextBox()
        Me.TB_ftk_min_c = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_fyk_mag_c = New System.Windows.Forms.TextBox()
        Me.TB_fyk_min_c = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MAT_tabella_4_2_XIII_c = New System.Windows.Forms.PictureBox()
        Me.MAT_tabella_11_3_IX_c = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Bt_info_espo = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TB_gammaM2_c = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TB_ftb_c = New System.Windows.Forms.TextBox()
        Me.TB_fyb_c = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Bt_mat_annulla_c = New System.Windows.Forms.Button()
        Me.Bt_mat_ok_c = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.MAT_tabella_4_2_XIII_c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MAT_tabella_11_3_IX_c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CB_viti_classe_c
        '
        Me.CB_viti_classe_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_viti_classe_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_viti_classe_c.FormattingEnabled = True
        Me.CB_viti_classe_c.Location = New System.Drawing.Point(105, 35)
        Me.CB_viti_classe_c.Name = "CB_viti_classe_c"
        Me.CB_viti_classe_c.Size = New System.Drawing.Size(111, 22)
        Me.CB_viti_classe_c.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(22, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Classe viti:"
        '
        'CB_viti_esposiz_c
        '
        Me.CB_viti_esposiz_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_viti_esposiz_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_viti_esposiz_c.FormattingEnabled = True
        Me.CB_viti_esposiz_c.Location = New System.Drawing.Point(25, 75)
        Me.CB_viti_esposiz_c.Name = "CB_viti_esposiz_c"
        Me.CB_viti_esposiz_c.Size = New System.Drawing.Size(233, 22)
        Me.CB_viti_esposiz_c.TabIndex = 23
        '
        'Bt_imp_mat_c
        '
        Me.Bt_imp_mat_c.BackColor = System.Drawing.Color.Transparent
        Me.Bt_imp_mat_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_imp_mat_c.ForeColor = System.Drawing.Color.ForestGreen
        Me.Bt_imp_mat_c.Location = New System.Drawing.Point(334, 8)
        Me.Bt_imp_mat_c.Name = "Bt_imp_mat_c"
        Me.Bt_imp_mat_c.Size = New System.Drawing.Size(189, 30)
        Me.Bt_imp_mat_c.TabIndex = 21
        Me.Bt_imp_mat_c.Text = "Imposta da materiali base"
        Me.Bt_imp_mat_c.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(22, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 16)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Acciaio:"
        '
        'CB_acc_nome_c
        '
        Me.CB_acc_nome_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_acc_nome_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_acc_nome_c.FormattingEnabled = True
        Me.CB_acc_nome_c.Location = New System.Drawing.Point(25, 60)
        Me.CB_acc_nome_c.Name = "CB_acc_nome_c"
        Me.CB_acc_nome_c.Size = New System.Drawing.Size(121, 22)
        Me.CB_acc_nome_c.TabIndex = 19
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.TB_Young_c)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.TB_gammaM1_c)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.TB_beta2_c)
        Me.GroupBox1.Controls.Add(Me.TB_beta1_c)
        Me.GroupBox1.Controls.Add(Me.TB_beta0_c)
        Me.GroupBox1.Controls.Add(Me.Bt_info_acc)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TB_gammaM0_c)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TB_ftk_mag_c)
        Me.GroupBox1.Controls.Add(Me.TB_ftk_min_c)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TB_fyk_mag_c)
        Me.GroupBox1.Controls.Add(Me.TB_fyk_min_c)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.CB_acc_nome_c)
        Me.GroupBox1.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkGreen
        Me.GroupBox1.Location = New System.Drawing.Point(1, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(353, 326)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Acciaio profili e piastre - [NTC18 - 11.3.4.6.1]"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(135, 163)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 17)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "[daN/cm2]"
        '
        'TB_Young_c
        '
        Me.TB_Young_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_Young_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Young_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Young_c.Location = New System.Drawing.Point(58, 162)
        Me.TB_Young_c.Name = "TB_Young_c"
        Me.TB_Young_c.ReadOnly = True
        Me.TB_Young_c.Size = New System.Drawing.Size(65, 21)
        Me.TB_Young_c.TabIndex = 85
        Me.TB_Young_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(22, 163)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 17)
        Me.Label27.TabIndex = 86
        Me.Label27.Text = "E"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(121, 138)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(25, 14)
        Me.Label24.TabIndex = 84
        Me.Label24.Text = "M1"
        '
        'TB_gammaM1_c
        '
        Me.TB_gammaM1_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_gammaM1_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_gammaM1_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_gammaM1_c.Location = New System.Drawing.Point(149, 128)
        Me.TB_gammaM1_c.Name = "TB_gammaM1_c"
        Me.TB_gammaM1_c.ReadOnly = True
        Me.TB_gammaM1_c.Size = New System.Drawing.Size(40, 21)
        Me.TB_gammaM1_c.TabIndex = 82
        Me.TB_gammaM1_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(113, 129)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(15, 17)
        Me.Label25.TabIndex = 83
        Me.Label25.Text = "γ"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(167, 100)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(15, 14)
        Me.Label21.TabIndex = 81
        Me.Label21.Text = "2"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(157, 95)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 17)
        Me.Label23.TabIndex = 80
        Me.Label23.Text = "β"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(97, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(15, 14)
        Me.Label22.TabIndex = 79
        Me.Label22.Text = "1"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(87, 95)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 17)
        Me.Label20.TabIndex = 77
        Me.Label20.Text = "β"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(22, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 17)
        Me.Label17.TabIndex = 76
        Me.Label17.Text = "β"
        '
        'TB_beta2_c
        '
        Me.TB_beta2_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_beta2_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_beta2_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_beta2_c.Location = New System.Drawing.Point(184, 95)
        Me.TB_beta2_c.Name = "TB_beta2_c"
        Me.TB_beta2_c.ReadOnly = True
        Me.TB_beta2_c.Size = New System.Drawing.Size(30, 21)
        Me.TB_beta2_c.TabIndex = 75
        Me.TB_beta2_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_beta1_c
        '
        Me.TB_beta1_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_beta1_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_beta1_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_beta1_c.Location = New System.Drawing.Point(112, 95)
        Me.TB_beta1_c.Name = "TB_beta1_c"
        Me.TB_beta1_c.ReadOnly = True
        Me.TB_beta1_c.Size = New System.Drawing.Size(30, 21)
        Me.TB_beta1_c.TabIndex = 74
        Me.TB_beta1_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_beta0_c
        '
        Me.TB_beta0_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_beta0_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_beta0_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_beta0_c.Location = New System.Drawing.Point(42, 95)
        Me.TB_beta0_c.Name = "TB_beta0_c"
        Me.TB_beta0_c.ReadOnly = True
        Me.TB_beta0_c.Size = New System.Drawing.Size(30, 21)
        Me.TB_beta0_c.TabIndex = 73
        Me.TB_beta0_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Bt_info_acc
        '
        Me.Bt_info_acc.AutoSize = True
        Me.Bt_info_acc.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_info_acc.BackColor = System.Drawing.Color.Transparent
        Me.Bt_info_acc.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_info_acc.ForeColor = System.Drawing.Color.ForestGreen
        Me.Bt_info_acc.Image = CType(resources.GetObject("Bt_info_acc.Image"), System.Drawing.Image)
        Me.Bt_info_acc.Location = New System.Drawing.Point(159, 55)
        Me.Bt_info_acc.Name = "Bt_info_acc"
        Me.Bt_info_acc.Size = New System.Drawing.Size(30, 30)
        Me.Bt_info_acc.TabIndex = 72
        Me.Bt_info_acc.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(105, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 14)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = "[UNI EN 10025]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(195, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 14)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "[NTC18 - Tab.4.2.VII]"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(30, 138)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 14)
        Me.Label16.TabIndex = 65
        Me.Label16.Text = "M0"
        '
        'TB_gammaM0_c
        '
        Me.TB_gammaM0_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_gammaM0_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_gammaM0_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_gammaM0_c.Location = New System.Drawing.Point(58, 128)
        Me.TB_gammaM0_c.Name = "TB_gammaM0_c"
        Me.TB_gammaM0_c.ReadOnly = True
        Me.TB_gammaM0_c.Size = New System.Drawing.Size(40, 21)
        Me.TB_gammaM0_c.TabIndex = 61
        Me.TB_gammaM0_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(22, 129)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 17)
        Me.Label14.TabIndex = 63
        Me.Label14.Text = "γ"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(238, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(109, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 60
        Me.PictureBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(22, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(151, 16)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Proprietà [daN/cm2]:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(75, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(215, 14)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Spessore nominale dell'elemento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(22, 300)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 14)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "ftk:"
        '
        'TB_ftk_mag_c
        '
        Me.TB_ftk_mag_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_ftk_mag_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_ftk_mag_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ftk_mag_c.Location = New System.Drawing.Point(204, 299)
        Me.TB_ftk_mag_c.Name = "TB_ftk_mag_c"
        Me.TB_ftk_mag_c.ReadOnly = True
        Me.TB_ftk_mag_c.Size = New System.Drawing.Size(50, 21)
        Me.TB_ftk_mag_c.TabIndex = 53
        Me.TB_ftk_mag_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ftk_min_c
        '
        Me.TB_ftk_min_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_ftk_min_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_ftk_min_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ftk_min_c.Location = New System.Drawing.Point(90, 299)
        Me.TB_ftk_min_c.Name = "TB_ftk_min_c"
        Me.TB_ftk_min_c.ReadOnly = True
        Me.TB_ftk_min_c.Size = New System.Drawing.Size(50, 21)
        Me.TB_ftk_min_c.TabIndex = 52
        Me.TB_ftk_min_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(173, 237)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 14)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "40mm < t < 80mm"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(75, 237)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 14)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "t < 40mm"
        '
        'TB_fyk_mag_c
        '
        Me.TB_fyk_mag_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_fyk_mag_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_fyk_mag_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_fyk_mag_c.Location = New System.Drawing.Point(204, 262)
        Me.TB_fyk_mag_c.Name = "TB_fyk_mag_c"
        Me.TB_fyk_mag_c.ReadOnly = True
        Me.TB_fyk_mag_c.Size = New System.Drawing.Size(50, 21)
        Me.TB_fyk_mag_c.TabIndex = 42
        Me.TB_fyk_mag_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_fyk_min_c
        '
        Me.TB_fyk_min_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_fyk_min_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_fyk_min_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_fyk_min_c.Location = New System.Drawing.Point(90, 262)
        Me.TB_fyk_min_c.Name = "TB_fyk_min_c"
        Me.TB_fyk_min_c.ReadOnly = True
        Me.TB_fyk_min_c.Size = New System.Drawing.Size(50, 21)
        Me.TB_fyk_min_c.TabIndex = 41
        Me.TB_fyk_min_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(22, 263)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 14)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "fyk:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackgroundImage = CType(resources.GetObject("GroupBox2.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.MAT_tabella_4_2_XIII_c)
        Me.GroupBox2.Controls.Add(Me.MAT_tabella_11_3_IX_c)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Bt_info_espo)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TB_gammaM2_c)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.TB_ftb_c)
        Me.GroupBox2.Controls.Add(Me.TB_fyb_c)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.CB_viti_classe_c)
        Me.GroupBox2.Controls.Add(Me.CB_viti_esposiz_c)
        Me.GroupBox2.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.GroupBox2.Location = New System.Drawing.Point(360, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(313, 326)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bulloni - [NTC18 - 11.3.4.1]"
        '
        'MAT_tabella_4_2_XIII_c
        '
        Me.MAT_tabella_4_2_XIII_c.Image = CType(resources.GetObject("MAT_tabella_4_2_XIII_c.Image"), System.Drawing.Image)
        Me.MAT_tabella_4_2_XIII_c.Location = New System.Drawing.Point(300, 9)
        Me.MAT_tabella_4_2_XIII_c.Name = "MAT_tabella_4_2_XIII_c"
        Me.MAT_tabella_4_2_XIII_c.Size = New System.Drawing.Size(159, 86)
        Me.MAT_tabella_4_2_XIII_c.TabIndex = 73
        Me.MAT_tabella_4_2_XIII_c.TabStop = False
        Me.MAT_tabella_4_2_XIII_c.Visible = False
        '
        'MAT_tabella_11_3_IX_c
        '
        Me.MAT_tabella_11_3_IX_c.Image = CType(resources.GetObject("MAT_tabella_11_3_IX_c.Image"), System.Drawing.Image)
        Me.MAT_tabella_11_3_IX_c.Location = New System.Drawing.Point(185, 233)
        Me.MAT_tabella_11_3_IX_c.Name = "MAT_tabella_11_3_IX_c"
        Me.MAT_tabella_11_3_IX_c.Size = New System.Drawing.Size(674, 295)
        Me.MAT_tabella_11_3_IX_c.TabIndex = 74
        Me.MAT_tabella_11_3_IX_c.TabStop = False
        Me.MAT_tabella_11_3_IX_c.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(128, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 14)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "[NTC18 - Tab.4.2.XIV]"
        '
        'Bt_info_espo
        '
        Me.Bt_info_espo.AutoSize = True
        Me.Bt_info_espo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_info_espo.BackColor = System.Drawing.Color.Transparent
        Me.Bt_info_espo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_info_espo.ForeColor = System.Drawing.Color.ForestGreen
        Me.Bt_info_espo.Image = CType(resources.GetObject("Bt_info_espo.Image"), System.Drawing.Image)
        Me.Bt_info_espo.Location = New System.Drawing.Point(264, 70)
        Me.Bt_info_espo.Name = "Bt_info_espo"
        Me.Bt_info_espo.Size = New System.Drawing.Size(30, 30)
        Me.Bt_info_espo.TabIndex = 71
        Me.Bt_info_espo.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(42, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 14)
        Me.Label18.TabIndex = 70
        Me.Label18.Text = "M2"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(34, 116)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 17)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "γ"
        '
        'TB_gammaM2_c
        '
        Me.TB_gammaM2_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_gammaM2_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_gammaM2_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_gammaM2_c.Location = New System.Drawing.Point(69, 116)
        Me.TB_gammaM2_c.Name = "TB_gammaM2_c"
        Me.TB_gammaM2_c.ReadOnly = True
        Me.TB_gammaM2_c.Size = New System.Drawing.Size(40, 21)
        Me.TB_gammaM2_c.TabIndex = 68
        Me.TB_gammaM2_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(185, 165)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(109, 66)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 65
        Me.PictureBox2.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(48, 233)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 14)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "ftb:"
        '
        'TB_ftb_c
        '
        Me.TB_ftb_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_ftb_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_ftb_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ftb_c.Location = New System.Drawing.Point(110, 232)
        Me.TB_ftb_c.Name = "TB_ftb_c"
        Me.TB_ftb_c.ReadOnly = True
        Me.TB_ftb_c.Size = New System.Drawing.Size(50, 21)
        Me.TB_ftb_c.TabIndex = 62
        Me.TB_ftb_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_fyb_c
        '
        Me.TB_fyb_c.BackColor = System.Drawing.SystemColors.Control
        Me.TB_fyb_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_fyb_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_fyb_c.Location = New System.Drawing.Point(110, 202)
        Me.TB_fyb_c.Name = "TB_fyb_c"
        Me.TB_fyb_c.ReadOnly = True
        Me.TB_fyb_c.Size = New System.Drawing.Size(50, 21)
        Me.TB_fyb_c.TabIndex = 61
        Me.TB_fyb_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(48, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 14)
        Me.Label13.TabIndex = 63
        Me.Label13.Text = "fyb:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(22, 165)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(151, 16)
        Me.Label10.TabIndex = 60
        Me.Label10.Text = "Proprietà [daN/cm2]:"
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Bt_mat_annulla_c)
        Me.Panel1.Controls.Add(Me.Bt_mat_ok_c)
        Me.Panel1.Controls.Add(Me.Bt_imp_mat_c)
        Me.Panel1.Location = New System.Drawing.Point(1, 335)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 43)
        Me.Panel1.TabIndex = 26
        '
        'Bt_mat_annulla_c
        '
        Me.Bt_mat_annulla_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_mat_annulla_c.BackColor = System.Drawing.Color.Transparent
        Me.Bt_mat_annulla_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_mat_annulla_c.ForeColor = System.Drawing.Color.ForestGreen
        Me.Bt_mat_annulla_c.Image = CType(resources.GetObject("Bt_mat_annulla_c.Image"), System.Drawing.Image)
        Me.Bt_mat_annulla_c.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_mat_annulla_c.Location = New System.Drawing.Point(238, 8)
        Me.Bt_mat_annulla_c.Name = "Bt_mat_annulla_c"
        Me.Bt_mat_annulla_c.Size = New System.Drawing.Size(90, 30)
        Me.Bt_mat_annulla_c.TabIndex = 23
        Me.Bt_mat_annulla_c.Text = "Annulla"
        Me.Bt_mat_annulla_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_mat_annulla_c.UseVisualStyleBackColor = False
        '
        'Bt_mat_ok_c
        '
        Me.Bt_mat_ok_c.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_mat_ok_c.BackColor = System.Drawing.Color.Transparent
        Me.Bt_mat_ok_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_mat_ok_c.ForeColor = System.Drawing.Color.ForestGreen
        Me.Bt_mat_ok_c.Image = CType(resources.GetObject("Bt_mat_ok_c.Image"), System.Drawing.Image)
        Me.Bt_mat_ok_c.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_mat_ok_c.Location = New System.Drawing.Point(172, 8)
        Me.Bt_mat_ok_c.Name = "Bt_mat_ok_c"
        Me.Bt_mat_ok_c.Size = New System.Drawing.Size(60, 30)
        Me.Bt_mat_ok_c.TabIndex = 22
        Me.Bt_mat_ok_c.Text = "Ok"
        Me.Bt_mat_ok_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_mat_ok_c.UseVisualStyleBackColor = False
        '
        'MA1_materiali_cond
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(674, 379)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MA1_materiali_cond"
        Me.ShowInTaskbar = False
        Me.Text = "MATERIALI"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.MAT_tabella_4_2_XIII_c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MAT_tabella_11_3_IX_c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CB_viti_classe_c As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CB_viti_esposiz_c As System.Windows.Forms.ComboBox
    Friend WithEvents Bt_imp_mat_c As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CB_acc_nome_c As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB_ftk_mag_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_ftk_min_c As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_fyk_mag_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_fyk_min_c As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TB_ftb_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_fyb_c As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TB_gammaM0_c As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TB_gammaM2_c As System.Windows.Forms.TextBox
    Friend WithEvents Bt_info_espo As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Bt_mat_annulla_c As System.Windows.Forms.Button
    Friend WithEvents Bt_mat_ok_c As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Bt_info_acc As System.Windows.Forms.Button
    Friend WithEvents MAT_tabella_4_2_XIII_c As System.Windows.Forms.PictureBox
    Friend WithEvents MAT_tabella_11_3_IX_c As System.Windows.Forms.PictureBox
    Friend WithEvents TB_beta2_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_beta1_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_beta0_c As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TB_Young_c As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TB_gammaM1_c As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
End Class
