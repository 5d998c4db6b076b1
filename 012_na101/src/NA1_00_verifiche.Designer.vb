<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NA1_00_verifiche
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NA1_00_verifiche))
        Me.PB_ver_bul = New System.Windows.Forms.PictureBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.PB_ver_sald_faz_inf = New System.Windows.Forms.PictureBox
        Me.PB_ver_sald_faz_sup = New System.Windows.Forms.PictureBox
        Me.Bt_apri_chiudi = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PB_ver_faz = New System.Windows.Forms.PictureBox
        Me.PB_ver_flangia = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Bulloni = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LB_ver_bul_dadove = New System.Windows.Forms.Label
        Me.LB_ver_bul_valore = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LB_ver_sald_faz_sup = New System.Windows.Forms.Label
        Me.LB_ver_sald_faz_inf = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LB_ver_flangia = New System.Windows.Forms.Label
        Me.BT_ver_info = New System.Windows.Forms.Button
        Me.LB_ver_anima = New System.Windows.Forms.Label
        Me.LB_ver_faz = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Lb_esito_ver_anima = New System.Windows.Forms.Label
        Me.PB_ver_anima = New System.Windows.Forms.PictureBox
        Me.bt_ricalcola_c = New System.Windows.Forms.Button
        Me.RT_verifiche = New System.Windows.Forms.RichTextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PB_ver_bul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_ver_sald_faz_inf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_ver_sald_faz_sup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_ver_faz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_ver_flangia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Bulloni.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PB_ver_anima, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PB_ver_bul
        '
        Me.PB_ver_bul.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_ver_bul.BackColor = System.Drawing.Color.Transparent
        Me.PB_ver_bul.Image = CType(resources.GetObject("PB_ver_bul.Image"), System.Drawing.Image)
        Me.PB_ver_bul.Location = New System.Drawing.Point(39, 57)
        Me.PB_ver_bul.Name = "PB_ver_bul"
        Me.PB_ver_bul.Size = New System.Drawing.Size(24, 24)
        Me.PB_ver_bul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_ver_bul.TabIndex = 5
        Me.PB_ver_bul.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(0, 83)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 14)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Superiori"
        '
        'Label37
        '
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(6, 30)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(56, 14)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "Inferiori"
        '
        'PB_ver_sald_faz_inf
        '
        Me.PB_ver_sald_faz_inf.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_ver_sald_faz_inf.BackColor = System.Drawing.Color.Transparent
        Me.PB_ver_sald_faz_inf.Image = CType(resources.GetObject("PB_ver_sald_faz_inf.Image"), System.Drawing.Image)
        Me.PB_ver_sald_faz_inf.Location = New System.Drawing.Point(69, 30)
        Me.PB_ver_sald_faz_inf.Name = "PB_ver_sald_faz_inf"
        Me.PB_ver_sald_faz_inf.Size = New System.Drawing.Size(24, 24)
        Me.PB_ver_sald_faz_inf.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_ver_sald_faz_inf.TabIndex = 5
        Me.PB_ver_sald_faz_inf.TabStop = False
        '
        'PB_ver_sald_faz_sup
        '
        Me.PB_ver_sald_faz_sup.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_ver_sald_faz_sup.BackColor = System.Drawing.Color.Transparent
        Me.PB_ver_sald_faz_sup.Image = CType(resources.GetObject("PB_ver_sald_faz_sup.Image"), System.Drawing.Image)
        Me.PB_ver_sald_faz_sup.Location = New System.Drawing.Point(69, 80)
        Me.PB_ver_sald_faz_sup.Name = "PB_ver_sald_faz_sup"
        Me.PB_ver_sald_faz_sup.Size = New System.Drawing.Size(24, 24)
        Me.PB_ver_sald_faz_sup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_ver_sald_faz_sup.TabIndex = 6
        Me.PB_ver_sald_faz_sup.TabStop = False
        '
        'Bt_apri_chiudi
        '
        Me.Bt_apri_chiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_apri_chiudi.AutoSize = True
        Me.Bt_apri_chiudi.BackColor = System.Drawing.Color.LightBlue
        Me.Bt_apri_chiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bt_apri_chiudi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_apri_chiudi.Image = CType(resources.GetObject("Bt_apri_chiudi.Image"), System.Drawing.Image)
        Me.Bt_apri_chiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_apri_chiudi.Location = New System.Drawing.Point(497, 158)
        Me.Bt_apri_chiudi.Name = "Bt_apri_chiudi"
        Me.Bt_apri_chiudi.Size = New System.Drawing.Size(145, 30)
        Me.Bt_apri_chiudi.TabIndex = 226
        Me.Bt_apri_chiudi.Text = "Mostra dettagli"
        Me.Bt_apri_chiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_apri_chiudi.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "verificato")
        Me.ImageList1.Images.SetKeyName(1, "non_verificato")
        '
        'PB_ver_faz
        '
        Me.PB_ver_faz.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_ver_faz.BackColor = System.Drawing.Color.Transparent
        Me.PB_ver_faz.Image = CType(resources.GetObject("PB_ver_faz.Image"), System.Drawing.Image)
        Me.PB_ver_faz.Location = New System.Drawing.Point(121, 32)
        Me.PB_ver_faz.Name = "PB_ver_faz"
        Me.PB_ver_faz.Size = New System.Drawing.Size(24, 24)
        Me.PB_ver_faz.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_ver_faz.TabIndex = 8
        Me.PB_ver_faz.TabStop = False
        '
        'PB_ver_flangia
        '
        Me.PB_ver_flangia.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_ver_flangia.BackColor = System.Drawing.Color.Transparent
        Me.PB_ver_flangia.Image = CType(resources.GetObject("PB_ver_flangia.Image"), System.Drawing.Image)
        Me.PB_ver_flangia.Location = New System.Drawing.Point(121, 132)
        Me.PB_ver_flangia.Name = "PB_ver_flangia"
        Me.PB_ver_flangia.Size = New System.Drawing.Size(24, 24)
        Me.PB_ver_flangia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_ver_flangia.TabIndex = 5
        Me.PB_ver_flangia.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 14)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Fazzoletti"
        '
        'Bulloni
        '
        Me.Bulloni.BackgroundImage = CType(resources.GetObject("Bulloni.BackgroundImage"), System.Drawing.Image)
        Me.Bulloni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bulloni.Controls.Add(Me.Label5)
        Me.Bulloni.Controls.Add(Me.Label3)
        Me.Bulloni.Controls.Add(Me.LB_ver_bul_dadove)
        Me.Bulloni.Controls.Add(Me.LB_ver_bul_valore)
        Me.Bulloni.Controls.Add(Me.PictureBox2)
        Me.Bulloni.Controls.Add(Me.PB_ver_bul)
        Me.Bulloni.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bulloni.ForeColor = System.Drawing.Color.Maroon
        Me.Bulloni.Location = New System.Drawing.Point(5, 5)
        Me.Bulloni.Name = "Bulloni"
        Me.Bulloni.Size = New System.Drawing.Size(102, 185)
        Me.Bulloni.TabIndex = 228
        Me.Bulloni.TabStop = False
        Me.Bulloni.Text = "Bulloni"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(5, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Tipo verifica:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(20, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Fs:"
        '
        'LB_ver_bul_dadove
        '
        Me.LB_ver_bul_dadove.AutoSize = True
        Me.LB_ver_bul_dadove.BackColor = System.Drawing.Color.Transparent
        Me.LB_ver_bul_dadove.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ver_bul_dadove.ForeColor = System.Drawing.Color.Black
        Me.LB_ver_bul_dadove.Location = New System.Drawing.Point(19, 150)
        Me.LB_ver_bul_dadove.Name = "LB_ver_bul_dadove"
        Me.LB_ver_bul_dadove.Size = New System.Drawing.Size(44, 13)
        Me.LB_ver_bul_dadove.TabIndex = 9
        Me.LB_ver_bul_dadove.Text = "Label3"
        '
        'LB_ver_bul_valore
        '
        Me.LB_ver_bul_valore.AutoSize = True
        Me.LB_ver_bul_valore.BackColor = System.Drawing.Color.Transparent
        Me.LB_ver_bul_valore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ver_bul_valore.ForeColor = System.Drawing.Color.Black
        Me.LB_ver_bul_valore.Location = New System.Drawing.Point(45, 104)
        Me.LB_ver_bul_valore.Name = "LB_ver_bul_valore"
        Me.LB_ver_bul_valore.Size = New System.Drawing.Size(39, 13)
        Me.LB_ver_bul_valore.TabIndex = 8
        Me.LB_ver_bul_valore.Text = "51.23"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(65, 14)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.LB_ver_sald_faz_sup)
        Me.GroupBox1.Controls.Add(Me.LB_ver_sald_faz_inf)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.PB_ver_sald_faz_sup)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.PB_ver_sald_faz_inf)
        Me.GroupBox1.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(113, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(156, 184)
        Me.GroupBox1.TabIndex = 229
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Saldature fazzoletti"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(95, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Fs:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(95, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Fs:"
        '
        'LB_ver_sald_faz_sup
        '
        Me.LB_ver_sald_faz_sup.AutoSize = True
        Me.LB_ver_sald_faz_sup.BackColor = System.Drawing.Color.Transparent
        Me.LB_ver_sald_faz_sup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ver_sald_faz_sup.ForeColor = System.Drawing.Color.Black
        Me.LB_ver_sald_faz_sup.Location = New System.Drawing.Point(117, 83)
        Me.LB_ver_sald_faz_sup.Name = "LB_ver_sald_faz_sup"
        Me.LB_ver_sald_faz_sup.Size = New System.Drawing.Size(39, 13)
        Me.LB_ver_sald_faz_sup.TabIndex = 10
        Me.LB_ver_sald_faz_sup.Text = "51.23"
        '
        'LB_ver_sald_faz_inf
        '
        Me.LB_ver_sald_faz_inf.AutoSize = True
        Me.LB_ver_sald_faz_inf.BackColor = System.Drawing.Color.Transparent
        Me.LB_ver_sald_faz_inf.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ver_sald_faz_inf.ForeColor = System.Drawing.Color.Black
        Me.LB_ver_sald_faz_inf.Location = New System.Drawing.Point(117, 31)
        Me.LB_ver_sald_faz_inf.Name = "LB_ver_sald_faz_inf"
        Me.LB_ver_sald_faz_inf.Size = New System.Drawing.Size(39, 13)
        Me.LB_ver_sald_faz_inf.TabIndex = 9
        Me.LB_ver_sald_faz_inf.Text = "51.26"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(6, 138)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(61, 40)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackgroundImage = CType(resources.GetObject("GroupBox2.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.LB_ver_flangia)
        Me.GroupBox2.Controls.Add(Me.BT_ver_info)
        Me.GroupBox2.Controls.Add(Me.LB_ver_anima)
        Me.GroupBox2.Controls.Add(Me.LB_ver_faz)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Lb_esito_ver_anima)
        Me.GroupBox2.Controls.Add(Me.PB_ver_anima)
        Me.GroupBox2.Controls.Add(Me.PB_ver_faz)
        Me.GroupBox2.Controls.Add(Me.PB_ver_flangia)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox2.Location = New System.Drawing.Point(275, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 183)
        Me.GroupBox2.TabIndex = 230
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Membrature"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(145, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 238
        Me.Label10.Text = "Fs:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(145, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 13)
        Me.Label9.TabIndex = 237
        Me.Label9.Text = "Fs:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(145, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 236
        Me.Label8.Text = "Fs:"
        '
        'LB_ver_flangia
        '
        Me.LB_ver_flangia.AutoSize = True
        Me.LB_ver_flangia.BackColor = System.Drawing.Color.Transparent
        Me.LB_ver_flangia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ver_flangia.ForeColor = System.Drawing.Color.Black
        Me.LB_ver_flangia.Location = New System.Drawing.Point(170, 134)
        Me.LB_ver_flangia.Name = "LB_ver_flangia"
        Me.LB_ver_flangia.Size = New System.Drawing.Size(39, 13)
        Me.LB_ver_flangia.TabIndex = 14
        Me.LB_ver_flangia.Text = "51.23"
        '
        'BT_ver_info
        '
        Me.BT_ver_info.AutoSize = True
        Me.BT_ver_info.Image = CType(resources.GetObject("BT_ver_info.Image"), System.Drawing.Image)
        Me.BT_ver_info.Location = New System.Drawing.Point(95, 138)
        Me.BT_ver_info.Name = "BT_ver_info"
        Me.BT_ver_info.Size = New System.Drawing.Size(24, 24)
        Me.BT_ver_info.TabIndex = 235
        Me.BT_ver_info.UseVisualStyleBackColor = True
        '
        'LB_ver_anima
        '
        Me.LB_ver_anima.AutoSize = True
        Me.LB_ver_anima.BackColor = System.Drawing.Color.Transparent
        Me.LB_ver_anima.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ver_anima.ForeColor = System.Drawing.Color.Black
        Me.LB_ver_anima.Location = New System.Drawing.Point(171, 84)
        Me.LB_ver_anima.Name = "LB_ver_anima"
        Me.LB_ver_anima.Size = New System.Drawing.Size(39, 13)
        Me.LB_ver_anima.TabIndex = 13
        Me.LB_ver_anima.Text = "51.23"
        '
        'LB_ver_faz
        '
        Me.LB_ver_faz.AutoSize = True
        Me.LB_ver_faz.BackColor = System.Drawing.Color.Transparent
        Me.LB_ver_faz.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ver_faz.ForeColor = System.Drawing.Color.Black
        Me.LB_ver_faz.Location = New System.Drawing.Point(171, 32)
        Me.LB_ver_faz.Name = "LB_ver_faz"
        Me.LB_ver_faz.Size = New System.Drawing.Size(39, 13)
        Me.LB_ver_faz.TabIndex = 12
        Me.LB_ver_faz.Text = "51.23"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 53)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Flangia trave principale inflessa"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lb_esito_ver_anima
        '
        Me.Lb_esito_ver_anima.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lb_esito_ver_anima.BackColor = System.Drawing.Color.Transparent
        Me.Lb_esito_ver_anima.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_esito_ver_anima.ForeColor = System.Drawing.Color.Black
        Me.Lb_esito_ver_anima.Location = New System.Drawing.Point(6, 74)
        Me.Lb_esito_ver_anima.Name = "Lb_esito_ver_anima"
        Me.Lb_esito_ver_anima.Size = New System.Drawing.Size(88, 32)
        Me.Lb_esito_ver_anima.TabIndex = 9
        Me.Lb_esito_ver_anima.Text = "Anima trave principale "
        Me.Lb_esito_ver_anima.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_ver_anima
        '
        Me.PB_ver_anima.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_ver_anima.BackColor = System.Drawing.Color.Transparent
        Me.PB_ver_anima.Image = CType(resources.GetObject("PB_ver_anima.Image"), System.Drawing.Image)
        Me.PB_ver_anima.Location = New System.Drawing.Point(121, 82)
        Me.PB_ver_anima.Name = "PB_ver_anima"
        Me.PB_ver_anima.Size = New System.Drawing.Size(24, 24)
        Me.PB_ver_anima.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_ver_anima.TabIndex = 10
        Me.PB_ver_anima.TabStop = False
        '
        'bt_ricalcola_c
        '
        Me.bt_ricalcola_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_ricalcola_c.AutoSize = True
        Me.bt_ricalcola_c.BackColor = System.Drawing.Color.LightBlue
        Me.bt_ricalcola_c.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.bt_ricalcola_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_ricalcola_c.Image = CType(resources.GetObject("bt_ricalcola_c.Image"), System.Drawing.Image)
        Me.bt_ricalcola_c.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_ricalcola_c.Location = New System.Drawing.Point(497, 123)
        Me.bt_ricalcola_c.Name = "bt_ricalcola_c"
        Me.bt_ricalcola_c.Size = New System.Drawing.Size(145, 30)
        Me.bt_ricalcola_c.TabIndex = 232
        Me.bt_ricalcola_c.Text = "Ricalcola"
        Me.bt_ricalcola_c.UseVisualStyleBackColor = False
        '
        'RT_verifiche
        '
        Me.RT_verifiche.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RT_verifiche.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_verifiche.Location = New System.Drawing.Point(5, 196)
        Me.RT_verifiche.Name = "RT_verifiche"
        Me.RT_verifiche.Size = New System.Drawing.Size(644, 268)
        Me.RT_verifiche.TabIndex = 234
        Me.RT_verifiche.Text = ""
        '
        'NA1_00_verifiche
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(649, 466)
        Me.Controls.Add(Me.RT_verifiche)
        Me.Controls.Add(Me.bt_ricalcola_c)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Bulloni)
        Me.Controls.Add(Me.Bt_apri_chiudi)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "NA1_00_verifiche"
        Me.Text = "RISULTATI VERIFICHE"
        CType(Me.PB_ver_bul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_ver_sald_faz_inf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_ver_sald_faz_sup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_ver_faz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_ver_flangia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Bulloni.ResumeLayout(False)
        Me.Bulloni.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PB_ver_anima, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PB_ver_bul As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents PB_ver_sald_faz_inf As System.Windows.Forms.PictureBox
    Friend WithEvents PB_ver_sald_faz_sup As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_apri_chiudi As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PB_ver_faz As System.Windows.Forms.PictureBox
    Friend WithEvents PB_ver_flangia As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Bulloni As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents bt_ricalcola_c As System.Windows.Forms.Button
    Friend WithEvents Lb_esito_ver_anima As System.Windows.Forms.Label
    Friend WithEvents PB_ver_anima As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RT_verifiche As System.Windows.Forms.RichTextBox
    Friend WithEvents LB_ver_bul_valore As System.Windows.Forms.Label
    Friend WithEvents LB_ver_sald_faz_sup As System.Windows.Forms.Label
    Friend WithEvents LB_ver_sald_faz_inf As System.Windows.Forms.Label
    Friend WithEvents LB_ver_flangia As System.Windows.Forms.Label
    Friend WithEvents LB_ver_anima As System.Windows.Forms.Label
    Friend WithEvents LB_ver_faz As System.Windows.Forms.Label
    Friend WithEvents BT_ver_info As System.Windows.Forms.Button
    Friend WithEvents LB_ver_bul_dadove As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
