Partial Public Class RD1_00_principale
    Inherits System.Windows.Forms.Form


#Region "Inizializza componenti"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_principale))
        Me.betatest_c = New System.Windows.Forms.Label()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Pb_sismica = New System.Windows.Forms.PictureBox()
        Me.Lb_sismica = New System.Windows.Forms.Label()
        Me.Pb_fondazioni = New System.Windows.Forms.PictureBox()
        Me.Pb_materiali = New System.Windows.Forms.PictureBox()
        Me.Lb_fondazioni = New System.Windows.Forms.Label()
        Me.Lb_materiali = New System.Windows.Forms.Label()
        Me.Bt_validazione = New System.Windows.Forms.Button()
        Me.Bt_sismica = New System.Windows.Forms.Button()
        Me.Bt_fondazioni = New System.Windows.Forms.Button()
        Me.Bt_PDM = New System.Windows.Forms.Button()
        Me.Bt_materiali = New System.Windows.Forms.Button()
        Me.Pb_tabulati = New System.Windows.Forms.PictureBox()
        Me.Pb_introduzione = New System.Windows.Forms.PictureBox()
        Me.Lb_tabulati = New System.Windows.Forms.Label()
        Me.Bt_tabulati = New System.Windows.Forms.Button()
        Me.Lb_introduzione = New System.Windows.Forms.Label()
        Me.Bt_introduzione = New System.Windows.Forms.Button()
        Me.Bt_impostazioni = New System.Windows.Forms.Button()
        Me.IL_principale = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Bt_introduzioneApriFile = New System.Windows.Forms.Button()
        Me.Bt_tabulatiApriFile = New System.Windows.Forms.Button()
        Me.Bt_materialiApriFile = New System.Windows.Forms.Button()
        Me.Bt_fondazioniApriFile = New System.Windows.Forms.Button()
        Me.Bt_sismicaApriFile = New System.Windows.Forms.Button()
        Me.Bt_riepilogo = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Lb_generazione_princ = New System.Windows.Forms.Label()
        Me.Pb_generazione_princ = New System.Windows.Forms.PictureBox()
        Me.Tb_info = New System.Windows.Forms.TextBox()
        Me.Cb_fondazioni = New System.Windows.Forms.CheckBox()
        Me.Bt_neveVentoApriFile = New System.Windows.Forms.Button()
        Me.Pb_neveVento = New System.Windows.Forms.PictureBox()
        Me.Lb_neveVento = New System.Windows.Forms.Label()
        Me.Bt_neveVento = New System.Windows.Forms.Button()
        Me.Bt_apriCartella = New System.Windows.Forms.Button()
        Me.Bt_rischioApriFile = New System.Windows.Forms.Button()
        Me.Pb_rischio = New System.Windows.Forms.PictureBox()
        Me.Lb_rischio = New System.Windows.Forms.Label()
        Me.Bt_rischio = New System.Windows.Forms.Button()
        Me.Bt_tutorial = New System.Windows.Forms.Button()
        CType(Me.Pb_sismica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_fondazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_materiali, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_tabulati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_introduzione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_generazione_princ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_neveVento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_rischio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'betatest_c
        '
        Me.betatest_c.AutoSize = True
        Me.betatest_c.BackColor = System.Drawing.Color.Black
        Me.betatest_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.betatest_c.ForeColor = System.Drawing.Color.Red
        Me.betatest_c.Location = New System.Drawing.Point(689, 0)
        Me.betatest_c.Name = "betatest_c"
        Me.betatest_c.Size = New System.Drawing.Size(83, 16)
        Me.betatest_c.TabIndex = 70
        Me.betatest_c.Text = "BETA TEST"
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(-14, 341)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox8.TabIndex = 16
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(-14, 298)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox7.TabIndex = 13
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(-14, 255)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox6.TabIndex = 103
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(-14, 212)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox5.TabIndex = 102
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(-14, 169)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 101
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(-14, 126)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 100
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(-14, 83)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 99
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(-14, 40)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 98
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Pb_sismica
        '
        Me.Pb_sismica.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Pb_sismica.BackColor = System.Drawing.Color.White
        Me.Pb_sismica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_sismica.Image = CType(resources.GetObject("Pb_sismica.Image"), System.Drawing.Image)
        Me.Pb_sismica.InitialImage = Nothing
        Me.Pb_sismica.Location = New System.Drawing.Point(692, 190)
        Me.Pb_sismica.Name = "Pb_sismica"
        Me.Pb_sismica.Size = New System.Drawing.Size(19, 19)
        Me.Pb_sismica.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_sismica.TabIndex = 95
        Me.Pb_sismica.TabStop = False
        '
        'Lb_sismica
        '
        Me.Lb_sismica.AutoEllipsis = True
        Me.Lb_sismica.AutoSize = True
        Me.Lb_sismica.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_sismica.Location = New System.Drawing.Point(341, 195)
        Me.Lb_sismica.MaximumSize = New System.Drawing.Size(340, 14)
        Me.Lb_sismica.Name = "Lb_sismica"
        Me.Lb_sismica.Size = New System.Drawing.Size(173, 14)
        Me.Lb_sismica.TabIndex = 93
        Me.Lb_sismica.Text = "Capitolo non ancora generato!"
        '
        'Pb_fondazioni
        '
        Me.Pb_fondazioni.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Pb_fondazioni.BackColor = System.Drawing.Color.White
        Me.Pb_fondazioni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_fondazioni.Image = CType(resources.GetObject("Pb_fondazioni.Image"), System.Drawing.Image)
        Me.Pb_fondazioni.Location = New System.Drawing.Point(692, 316)
        Me.Pb_fondazioni.Name = "Pb_fondazioni"
        Me.Pb_fondazioni.Size = New System.Drawing.Size(19, 19)
        Me.Pb_fondazioni.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_fondazioni.TabIndex = 92
        Me.Pb_fondazioni.TabStop = False
        '
        'Pb_materiali
        '
        Me.Pb_materiali.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Pb_materiali.BackColor = System.Drawing.Color.White
        Me.Pb_materiali.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_materiali.Image = CType(resources.GetObject("Pb_materiali.Image"), System.Drawing.Image)
        Me.Pb_materiali.InitialImage = Nothing
        Me.Pb_materiali.Location = New System.Drawing.Point(692, 148)
        Me.Pb_materiali.Name = "Pb_materiali"
        Me.Pb_materiali.Size = New System.Drawing.Size(19, 19)
        Me.Pb_materiali.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_materiali.TabIndex = 90
        Me.Pb_materiali.TabStop = False
        '
        'Lb_fondazioni
        '
        Me.Lb_fondazioni.AutoEllipsis = True
        Me.Lb_fondazioni.AutoSize = True
        Me.Lb_fondazioni.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_fondazioni.Location = New System.Drawing.Point(341, 321)
        Me.Lb_fondazioni.MaximumSize = New System.Drawing.Size(340, 14)
        Me.Lb_fondazioni.Name = "Lb_fondazioni"
        Me.Lb_fondazioni.Size = New System.Drawing.Size(173, 14)
        Me.Lb_fondazioni.TabIndex = 89
        Me.Lb_fondazioni.Text = "Capitolo non ancora generato!"
        '
        'Lb_materiali
        '
        Me.Lb_materiali.AutoEllipsis = True
        Me.Lb_materiali.AutoSize = True
        Me.Lb_materiali.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_materiali.Location = New System.Drawing.Point(341, 153)
        Me.Lb_materiali.MaximumSize = New System.Drawing.Size(340, 14)
        Me.Lb_materiali.Name = "Lb_materiali"
        Me.Lb_materiali.Size = New System.Drawing.Size(173, 14)
        Me.Lb_materiali.TabIndex = 87
        Me.Lb_materiali.Text = "Capitolo non ancora generato!"
        '
        'Bt_validazione
        '
        Me.Bt_validazione.AutoSize = True
        Me.Bt_validazione.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Bt_validazione.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_validazione.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Bt_validazione.Image = CType(resources.GetObject("Bt_validazione.Image"), System.Drawing.Image)
        Me.Bt_validazione.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_validazione.Location = New System.Drawing.Point(26, 443)
        Me.Bt_validazione.Name = "Bt_validazione"
        Me.Bt_validazione.Size = New System.Drawing.Size(290, 32)
        Me.Bt_validazione.TabIndex = 14
        Me.Bt_validazione.Text = "Validazione software"
        Me.Bt_validazione.UseVisualStyleBackColor = False
        '
        'Bt_sismica
        '
        Me.Bt_sismica.AutoSize = True
        Me.Bt_sismica.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Bt_sismica.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_sismica.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Bt_sismica.Image = CType(resources.GetObject("Bt_sismica.Image"), System.Drawing.Image)
        Me.Bt_sismica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_sismica.Location = New System.Drawing.Point(26, 184)
        Me.Bt_sismica.Name = "Bt_sismica"
        Me.Bt_sismica.Size = New System.Drawing.Size(290, 32)
        Me.Bt_sismica.TabIndex = 5
        Me.Bt_sismica.Text = "Modellazione sismica"
        Me.Bt_sismica.UseVisualStyleBackColor = False
        '
        'Bt_fondazioni
        '
        Me.Bt_fondazioni.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Bt_fondazioni.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_fondazioni.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Bt_fondazioni.Image = CType(resources.GetObject("Bt_fondazioni.Image"), System.Drawing.Image)
        Me.Bt_fondazioni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_fondazioni.Location = New System.Drawing.Point(26, 310)
        Me.Bt_fondazioni.Name = "Bt_fondazioni"
        Me.Bt_fondazioni.Size = New System.Drawing.Size(290, 32)
        Me.Bt_fondazioni.TabIndex = 11
        Me.Bt_fondazioni.Text = "Fondazioni"
        Me.Bt_fondazioni.UseVisualStyleBackColor = False
        '
        'Bt_PDM
        '
        Me.Bt_PDM.AutoSize = True
        Me.Bt_PDM.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Bt_PDM.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_PDM.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Bt_PDM.Image = CType(resources.GetObject("Bt_PDM.Image"), System.Drawing.Image)
        Me.Bt_PDM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_PDM.Location = New System.Drawing.Point(26, 402)
        Me.Bt_PDM.Name = "Bt_PDM"
        Me.Bt_PDM.Size = New System.Drawing.Size(290, 32)
        Me.Bt_PDM.TabIndex = 13
        Me.Bt_PDM.Text = "Piano di manutenzione"
        Me.Bt_PDM.UseVisualStyleBackColor = False
        '
        'Bt_materiali
        '
        Me.Bt_materiali.AutoSize = True
        Me.Bt_materiali.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Bt_materiali.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_materiali.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Bt_materiali.Image = CType(resources.GetObject("Bt_materiali.Image"), System.Drawing.Image)
        Me.Bt_materiali.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_materiali.Location = New System.Drawing.Point(26, 142)
        Me.Bt_materiali.Name = "Bt_materiali"
        Me.Bt_materiali.Size = New System.Drawing.Size(290, 32)
        Me.Bt_materiali.TabIndex = 3
        Me.Bt_materiali.Text = "Materiali"
        Me.Bt_materiali.UseVisualStyleBackColor = False
        '
        'Pb_tabulati
        '
        Me.Pb_tabulati.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Pb_tabulati.BackColor = System.Drawing.Color.White
        Me.Pb_tabulati.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_tabulati.Image = CType(resources.GetObject("Pb_tabulati.Image"), System.Drawing.Image)
        Me.Pb_tabulati.Location = New System.Drawing.Point(692, 274)
        Me.Pb_tabulati.Name = "Pb_tabulati"
        Me.Pb_tabulati.Size = New System.Drawing.Size(19, 19)
        Me.Pb_tabulati.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_tabulati.TabIndex = 80
        Me.Pb_tabulati.TabStop = False
        '
        'Pb_introduzione
        '
        Me.Pb_introduzione.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Pb_introduzione.BackColor = System.Drawing.Color.White
        Me.Pb_introduzione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_introduzione.Image = CType(resources.GetObject("Pb_introduzione.Image"), System.Drawing.Image)
        Me.Pb_introduzione.InitialImage = Nothing
        Me.Pb_introduzione.Location = New System.Drawing.Point(692, 107)
        Me.Pb_introduzione.Name = "Pb_introduzione"
        Me.Pb_introduzione.Size = New System.Drawing.Size(19, 19)
        Me.Pb_introduzione.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_introduzione.TabIndex = 79
        Me.Pb_introduzione.TabStop = False
        '
        'Lb_tabulati
        '
        Me.Lb_tabulati.AutoEllipsis = True
        Me.Lb_tabulati.AutoSize = True
        Me.Lb_tabulati.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_tabulati.Location = New System.Drawing.Point(341, 279)
        Me.Lb_tabulati.MaximumSize = New System.Drawing.Size(340, 14)
        Me.Lb_tabulati.Name = "Lb_tabulati"
        Me.Lb_tabulati.Size = New System.Drawing.Size(173, 14)
        Me.Lb_tabulati.TabIndex = 76
        Me.Lb_tabulati.Text = "Capitolo non ancora generato!"
        '
        'Bt_tabulati
        '
        Me.Bt_tabulati.AutoSize = True
        Me.Bt_tabulati.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Bt_tabulati.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_tabulati.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Bt_tabulati.Image = CType(resources.GetObject("Bt_tabulati.Image"), System.Drawing.Image)
        Me.Bt_tabulati.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_tabulati.Location = New System.Drawing.Point(26, 268)
        Me.Bt_tabulati.Name = "Bt_tabulati"
        Me.Bt_tabulati.Size = New System.Drawing.Size(290, 32)
        Me.Bt_tabulati.TabIndex = 9
        Me.Bt_tabulati.Text = "Tabulati di calcolo"
        Me.Bt_tabulati.UseVisualStyleBackColor = False
        '
        'Lb_introduzione
        '
        Me.Lb_introduzione.AutoEllipsis = True
        Me.Lb_introduzione.AutoSize = True
        Me.Lb_introduzione.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_introduzione.Location = New System.Drawing.Point(341, 107)
        Me.Lb_introduzione.MaximumSize = New System.Drawing.Size(340, 14)
        Me.Lb_introduzione.Name = "Lb_introduzione"
        Me.Lb_introduzione.Size = New System.Drawing.Size(173, 14)
        Me.Lb_introduzione.TabIndex = 74
        Me.Lb_introduzione.Text = "Capitolo non ancora generato!"
        '
        'Bt_introduzione
        '
        Me.Bt_introduzione.AutoSize = True
        Me.Bt_introduzione.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Bt_introduzione.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_introduzione.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Bt_introduzione.Image = CType(resources.GetObject("Bt_introduzione.Image"), System.Drawing.Image)
        Me.Bt_introduzione.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_introduzione.Location = New System.Drawing.Point(26, 100)
        Me.Bt_introduzione.Name = "Bt_introduzione"
        Me.Bt_introduzione.Size = New System.Drawing.Size(290, 30)
        Me.Bt_introduzione.TabIndex = 1
        Me.Bt_introduzione.Text = "Relazione illustrativa"
        Me.Bt_introduzione.UseVisualStyleBackColor = False
        '
        'Bt_impostazioni
        '
        Me.Bt_impostazioni.AutoSize = True
        Me.Bt_impostazioni.BackColor = System.Drawing.SystemColors.Info
        Me.Bt_impostazioni.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_impostazioni.Image = CType(resources.GetObject("Bt_impostazioni.Image"), System.Drawing.Image)
        Me.Bt_impostazioni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_impostazioni.Location = New System.Drawing.Point(26, 56)
        Me.Bt_impostazioni.Name = "Bt_impostazioni"
        Me.Bt_impostazioni.Size = New System.Drawing.Size(290, 30)
        Me.Bt_impostazioni.TabIndex = 0
        Me.Bt_impostazioni.Text = "Impostazioni"
        Me.Bt_impostazioni.UseVisualStyleBackColor = False
        '
        'IL_principale
        '
        Me.IL_principale.ImageStream = CType(resources.GetObject("IL_principale.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL_principale.TransparentColor = System.Drawing.Color.Transparent
        Me.IL_principale.Images.SetKeyName(0, "presente")
        Me.IL_principale.Images.SetKeyName(1, "assente")
        Me.IL_principale.Images.SetKeyName(2, "presente1")
        '
        'Bt_introduzioneApriFile
        '
        Me.Bt_introduzioneApriFile.AutoSize = True
        Me.Bt_introduzioneApriFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bt_introduzioneApriFile.Image = CType(resources.GetObject("Bt_introduzioneApriFile.Image"), System.Drawing.Image)
        Me.Bt_introduzioneApriFile.Location = New System.Drawing.Point(715, 100)
        Me.Bt_introduzioneApriFile.Name = "Bt_introduzioneApriFile"
        Me.Bt_introduzioneApriFile.Size = New System.Drawing.Size(30, 30)
        Me.Bt_introduzioneApriFile.TabIndex = 2
        Me.Bt_introduzioneApriFile.UseVisualStyleBackColor = True
        '
        'Bt_tabulatiApriFile
        '
        Me.Bt_tabulatiApriFile.AutoSize = True
        Me.Bt_tabulatiApriFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bt_tabulatiApriFile.Image = CType(resources.GetObject("Bt_tabulatiApriFile.Image"), System.Drawing.Image)
        Me.Bt_tabulatiApriFile.Location = New System.Drawing.Point(715, 268)
        Me.Bt_tabulatiApriFile.Name = "Bt_tabulatiApriFile"
        Me.Bt_tabulatiApriFile.Size = New System.Drawing.Size(30, 30)
        Me.Bt_tabulatiApriFile.TabIndex = 10
        Me.Bt_tabulatiApriFile.UseVisualStyleBackColor = True
        '
        'Bt_materialiApriFile
        '
        Me.Bt_materialiApriFile.AutoSize = True
        Me.Bt_materialiApriFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bt_materialiApriFile.Image = CType(resources.GetObject("Bt_materialiApriFile.Image"), System.Drawing.Image)
        Me.Bt_materialiApriFile.Location = New System.Drawing.Point(715, 142)
        Me.Bt_materialiApriFile.Name = "Bt_materialiApriFile"
        Me.Bt_materialiApriFile.Size = New System.Drawing.Size(30, 30)
        Me.Bt_materialiApriFile.TabIndex = 4
        Me.Bt_materialiApriFile.UseVisualStyleBackColor = True
        '
        'Bt_fondazioniApriFile
        '
        Me.Bt_fondazioniApriFile.AutoSize = True
        Me.Bt_fondazioniApriFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bt_fondazioniApriFile.Image = CType(resources.GetObject("Bt_fondazioniApriFile.Image"), System.Drawing.Image)
        Me.Bt_fondazioniApriFile.Location = New System.Drawing.Point(715, 310)
        Me.Bt_fondazioniApriFile.Name = "Bt_fondazioniApriFile"
        Me.Bt_fondazioniApriFile.Size = New System.Drawing.Size(30, 30)
        Me.Bt_fondazioniApriFile.TabIndex = 12
        Me.Bt_fondazioniApriFile.UseVisualStyleBackColor = True
        '
        'Bt_sismicaApriFile
        '
        Me.Bt_sismicaApriFile.AutoSize = True
        Me.Bt_sismicaApriFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bt_sismicaApriFile.Image = CType(resources.GetObject("Bt_sismicaApriFile.Image"), System.Drawing.Image)
        Me.Bt_sismicaApriFile.Location = New System.Drawing.Point(715, 184)
        Me.Bt_sismicaApriFile.Name = "Bt_sismicaApriFile"
        Me.Bt_sismicaApriFile.Size = New System.Drawing.Size(30, 30)
        Me.Bt_sismicaApriFile.TabIndex = 6
        Me.Bt_sismicaApriFile.UseVisualStyleBackColor = True
        '
        'Bt_riepilogo
        '
        Me.Bt_riepilogo.AutoSize = True
        Me.Bt_riepilogo.Image = CType(resources.GetObject("Bt_riepilogo.Image"), System.Drawing.Image)
        Me.Bt_riepilogo.Location = New System.Drawing.Point(3, 506)
        Me.Bt_riepilogo.Name = "Bt_riepilogo"
        Me.Bt_riepilogo.Size = New System.Drawing.Size(24, 28)
        Me.Bt_riepilogo.TabIndex = 15
        Me.Bt_riepilogo.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Century Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(265, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(284, 28)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "RELAZIONE INTERATTIVA"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(33, 486)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Messaggi:"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(772, 569)
        Me.ShapeContainer1.TabIndex = 127
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 6
        Me.LineShape2.X2 = 650
        Me.LineShape2.Y1 = 394
        Me.LineShape2.Y2 = 394
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 2
        Me.LineShape1.X2 = 739
        Me.LineShape1.Y1 = 482
        Me.LineShape1.Y2 = 482
        '
        'Lb_generazione_princ
        '
        Me.Lb_generazione_princ.AutoSize = True
        Me.Lb_generazione_princ.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_generazione_princ.ForeColor = System.Drawing.Color.ForestGreen
        Me.Lb_generazione_princ.Location = New System.Drawing.Point(549, 56)
        Me.Lb_generazione_princ.Name = "Lb_generazione_princ"
        Me.Lb_generazione_princ.Size = New System.Drawing.Size(181, 14)
        Me.Lb_generazione_princ.TabIndex = 129
        Me.Lb_generazione_princ.Text = "Sto leggendo il database..."
        Me.Lb_generazione_princ.Visible = False
        '
        'Pb_generazione_princ
        '
        Me.Pb_generazione_princ.Image = CType(resources.GetObject("Pb_generazione_princ.Image"), System.Drawing.Image)
        Me.Pb_generazione_princ.Location = New System.Drawing.Point(511, 46)
        Me.Pb_generazione_princ.Name = "Pb_generazione_princ"
        Me.Pb_generazione_princ.Size = New System.Drawing.Size(32, 32)
        Me.Pb_generazione_princ.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_generazione_princ.TabIndex = 128
        Me.Pb_generazione_princ.TabStop = False
        Me.Pb_generazione_princ.Visible = False
        '
        'Tb_info
        '
        Me.Tb_info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tb_info.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_info.ForeColor = System.Drawing.Color.MediumBlue
        Me.Tb_info.Location = New System.Drawing.Point(33, 503)
        Me.Tb_info.Multiline = True
        Me.Tb_info.Name = "Tb_info"
        Me.Tb_info.ReadOnly = True
        Me.Tb_info.Size = New System.Drawing.Size(696, 48)
        Me.Tb_info.TabIndex = 130
        Me.Tb_info.TabStop = False
        Me.Tb_info.Text = "Nessuna incongruenza rilevata."
        '
        'Cb_fondazioni
        '
        Me.Cb_fondazioni.AutoSize = True
        Me.Cb_fondazioni.Location = New System.Drawing.Point(5, 280)
        Me.Cb_fondazioni.Name = "Cb_fondazioni"
        Me.Cb_fondazioni.Size = New System.Drawing.Size(15, 14)
        Me.Cb_fondazioni.TabIndex = 111
        Me.Cb_fondazioni.TabStop = False
        Me.Cb_fondazioni.UseVisualStyleBackColor = True
        '
        'Bt_neveVentoApriFile
        '
        Me.Bt_neveVentoApriFile.AutoSize = True
        Me.Bt_neveVentoApriFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bt_neveVentoApriFile.Image = CType(resources.GetObject("Bt_neveVentoApriFile.Image"), System.Drawing.Image)
        Me.Bt_neveVentoApriFile.Location = New System.Drawing.Point(715, 226)
        Me.Bt_neveVentoApriFile.Name = "Bt_neveVentoApriFile"
        Me.Bt_neveVentoApriFile.Size = New System.Drawing.Size(30, 30)
        Me.Bt_neveVentoApriFile.TabIndex = 8
        Me.Bt_neveVentoApriFile.UseVisualStyleBackColor = True
        '
        'Pb_neveVento
        '
        Me.Pb_neveVento.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Pb_neveVento.BackColor = System.Drawing.Color.White
        Me.Pb_neveVento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_neveVento.Image = CType(resources.GetObject("Pb_neveVento.Image"), System.Drawing.Image)
        Me.Pb_neveVento.Location = New System.Drawing.Point(692, 232)
        Me.Pb_neveVento.Name = "Pb_neveVento"
        Me.Pb_neveVento.Size = New System.Drawing.Size(19, 19)
        Me.Pb_neveVento.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_neveVento.TabIndex = 134
        Me.Pb_neveVento.TabStop = False
        '
        'Lb_neveVento
        '
        Me.Lb_neveVento.AutoEllipsis = True
        Me.Lb_neveVento.AutoSize = True
        Me.Lb_neveVento.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_neveVento.Location = New System.Drawing.Point(341, 237)
        Me.Lb_neveVento.MaximumSize = New System.Drawing.Size(340, 14)
        Me.Lb_neveVento.Name = "Lb_neveVento"
        Me.Lb_neveVento.Size = New System.Drawing.Size(173, 14)
        Me.Lb_neveVento.TabIndex = 133
        Me.Lb_neveVento.Text = "Capitolo non ancora generato!"
        '
        'Bt_neveVento
        '
        Me.Bt_neveVento.AutoSize = True
        Me.Bt_neveVento.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Bt_neveVento.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_neveVento.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Bt_neveVento.Image = CType(resources.GetObject("Bt_neveVento.Image"), System.Drawing.Image)
        Me.Bt_neveVento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_neveVento.Location = New System.Drawing.Point(26, 226)
        Me.Bt_neveVento.Name = "Bt_neveVento"
        Me.Bt_neveVento.Size = New System.Drawing.Size(290, 32)
        Me.Bt_neveVento.TabIndex = 7
        Me.Bt_neveVento.Text = "Neve e vento"
        Me.Bt_neveVento.UseVisualStyleBackColor = False
        '
        'Bt_apriCartella
        '
        Me.Bt_apriCartella.AutoSize = True
        Me.Bt_apriCartella.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bt_apriCartella.Image = CType(resources.GetObject("Bt_apriCartella.Image"), System.Drawing.Image)
        Me.Bt_apriCartella.Location = New System.Drawing.Point(692, 399)
        Me.Bt_apriCartella.Name = "Bt_apriCartella"
        Me.Bt_apriCartella.Size = New System.Drawing.Size(53, 38)
        Me.Bt_apriCartella.TabIndex = 16
        Me.Bt_apriCartella.UseVisualStyleBackColor = True
        '
        'Bt_rischioApriFile
        '
        Me.Bt_rischioApriFile.AutoSize = True
        Me.Bt_rischioApriFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bt_rischioApriFile.Image = CType(resources.GetObject("Bt_rischioApriFile.Image"), System.Drawing.Image)
        Me.Bt_rischioApriFile.Location = New System.Drawing.Point(715, 354)
        Me.Bt_rischioApriFile.Name = "Bt_rischioApriFile"
        Me.Bt_rischioApriFile.Size = New System.Drawing.Size(30, 30)
        Me.Bt_rischioApriFile.TabIndex = 136
        Me.Bt_rischioApriFile.UseVisualStyleBackColor = True
        '
        'Pb_rischio
        '
        Me.Pb_rischio.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Pb_rischio.BackColor = System.Drawing.Color.White
        Me.Pb_rischio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_rischio.Image = CType(resources.GetObject("Pb_rischio.Image"), System.Drawing.Image)
        Me.Pb_rischio.Location = New System.Drawing.Point(692, 360)
        Me.Pb_rischio.Name = "Pb_rischio"
        Me.Pb_rischio.Size = New System.Drawing.Size(19, 19)
        Me.Pb_rischio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_rischio.TabIndex = 138
        Me.Pb_rischio.TabStop = False
        '
        'Lb_rischio
        '
        Me.Lb_rischio.AutoEllipsis = True
        Me.Lb_rischio.AutoSize = True
        Me.Lb_rischio.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_rischio.Location = New System.Drawing.Point(341, 363)
        Me.Lb_rischio.MaximumSize = New System.Drawing.Size(340, 14)
        Me.Lb_rischio.Name = "Lb_rischio"
        Me.Lb_rischio.Size = New System.Drawing.Size(173, 14)
        Me.Lb_rischio.TabIndex = 137
        Me.Lb_rischio.Text = "Capitolo non ancora generato!"
        '
        'Bt_rischio
        '
        Me.Bt_rischio.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Bt_rischio.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_rischio.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Bt_rischio.Image = CType(resources.GetObject("Bt_rischio.Image"), System.Drawing.Image)
        Me.Bt_rischio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_rischio.Location = New System.Drawing.Point(26, 352)
        Me.Bt_rischio.Name = "Bt_rischio"
        Me.Bt_rischio.Size = New System.Drawing.Size(290, 32)
        Me.Bt_rischio.TabIndex = 135
        Me.Bt_rischio.Text = "Classificazione rischio sismico"
        Me.Bt_rischio.UseVisualStyleBackColor = False
        '
        'Bt_tutorial
        '
        Me.Bt_tutorial.AutoSize = True
        Me.Bt_tutorial.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_tutorial.Image = CType(resources.GetObject("Bt_tutorial.Image"), System.Drawing.Image)
        Me.Bt_tutorial.Location = New System.Drawing.Point(3, 5)
        Me.Bt_tutorial.Name = "Bt_tutorial"
        Me.Bt_tutorial.Size = New System.Drawing.Size(30, 30)
        Me.Bt_tutorial.TabIndex = 139
        Me.Bt_tutorial.UseVisualStyleBackColor = True
        '
        'RD1_00_principale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 569)
        Me.Controls.Add(Me.Bt_tutorial)
        Me.Controls.Add(Me.Bt_rischioApriFile)
        Me.Controls.Add(Me.Pb_rischio)
        Me.Controls.Add(Me.Lb_rischio)
        Me.Controls.Add(Me.Bt_rischio)
        Me.Controls.Add(Me.Bt_apriCartella)
        Me.Controls.Add(Me.Bt_neveVentoApriFile)
        Me.Controls.Add(Me.Pb_neveVento)
        Me.Controls.Add(Me.Lb_neveVento)
        Me.Controls.Add(Me.Bt_neveVento)
        Me.Controls.Add(Me.Tb_info)
        Me.Controls.Add(Me.Lb_generazione_princ)
        Me.Controls.Add(Me.Pb_generazione_princ)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Bt_riepilogo)
        Me.Controls.Add(Me.Bt_sismicaApriFile)
        Me.Controls.Add(Me.Bt_fondazioniApriFile)
        Me.Controls.Add(Me.Bt_materialiApriFile)
        Me.Controls.Add(Me.Bt_tabulatiApriFile)
        Me.Controls.Add(Me.Bt_introduzioneApriFile)
        Me.Controls.Add(Me.CheckBox8)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Pb_sismica)
        Me.Controls.Add(Me.Lb_sismica)
        Me.Controls.Add(Me.Pb_fondazioni)
        Me.Controls.Add(Me.Pb_materiali)
        Me.Controls.Add(Me.Lb_fondazioni)
        Me.Controls.Add(Me.Lb_materiali)
        Me.Controls.Add(Me.Bt_validazione)
        Me.Controls.Add(Me.Bt_sismica)
        Me.Controls.Add(Me.Bt_fondazioni)
        Me.Controls.Add(Me.Bt_PDM)
        Me.Controls.Add(Me.Bt_materiali)
        Me.Controls.Add(Me.Pb_tabulati)
        Me.Controls.Add(Me.Pb_introduzione)
        Me.Controls.Add(Me.Lb_tabulati)
        Me.Controls.Add(Me.Bt_tabulati)
        Me.Controls.Add(Me.Lb_introduzione)
        Me.Controls.Add(Me.Bt_introduzione)
        Me.Controls.Add(Me.Bt_impostazioni)
        Me.Controls.Add(Me.betatest_c)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "RD1_00_principale"
        Me.Text = "Form1"
        CType(Me.Pb_sismica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_fondazioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_materiali, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_tabulati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_introduzione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_generazione_princ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_neveVento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_rischio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region


End Class
