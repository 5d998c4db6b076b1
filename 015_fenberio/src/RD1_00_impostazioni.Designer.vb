<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_impostazioni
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_impostazioni))
        Me.Bt_salvaEchiudi = New System.Windows.Forms.Button()
        Me.Cmb_piede_file = New System.Windows.Forms.ComboBox()
        Me.Cmb_int_file = New System.Windows.Forms.ComboBox()
        Me.Cmb_font_rel = New System.Windows.Forms.ComboBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Tb_piede_file = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Tb_int_file = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Bt_logo = New System.Windows.Forms.Button()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Tb_tit_lav = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Tb_comune = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Tb_prog_arch = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Tb_prog_str = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Tb_committente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Tb_int_studio = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Ck_salvaCustom = New System.Windows.Forms.CheckBox()
        Me.Pb_logo = New System.Windows.Forms.PictureBox()
        Me.Ck_logo = New System.Windows.Forms.CheckBox()
        Me.Lb_titolo_cap = New System.Windows.Forms.Label()
        Me.Rb_logoSx = New System.Windows.Forms.RadioButton()
        Me.Rb_logoCen = New System.Windows.Forms.RadioButton()
        Me.Rb_logoDx = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Bt_anteprima = New System.Windows.Forms.Button()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Rb_titoliNo = New System.Windows.Forms.RadioButton()
        Me.Rb_titoliSi = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Tb_indirizzo = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Tb_catastoF = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Tb_catastoP = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Tb_catastoS = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Tb_CF = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Tb_nascita = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Tb_residCom = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Tb_residVia = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Tb_ordineCat = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Tb_ordineProv = New System.Windows.Forms.TextBox()
        Me.Tb_ordineNum = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Bt_salvaEchiudi
        '
        Me.Bt_salvaEchiudi.AutoSize = True
        Me.Bt_salvaEchiudi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_salvaEchiudi.ForeColor = System.Drawing.Color.Black
        Me.Bt_salvaEchiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_salvaEchiudi.Location = New System.Drawing.Point(674, 664)
        Me.Bt_salvaEchiudi.Name = "Bt_salvaEchiudi"
        Me.Bt_salvaEchiudi.Size = New System.Drawing.Size(111, 27)
        Me.Bt_salvaEchiudi.TabIndex = 17
        Me.Bt_salvaEchiudi.Text = "Salva e Chiudi"
        Me.Bt_salvaEchiudi.UseVisualStyleBackColor = True
        '
        'Cmb_piede_file
        '
        Me.Cmb_piede_file.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_piede_file.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_piede_file.FormattingEnabled = True
        Me.Cmb_piede_file.Location = New System.Drawing.Point(304, 349)
        Me.Cmb_piede_file.Name = "Cmb_piede_file"
        Me.Cmb_piede_file.Size = New System.Drawing.Size(200, 22)
        Me.Cmb_piede_file.TabIndex = 12
        '
        'Cmb_int_file
        '
        Me.Cmb_int_file.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_int_file.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_int_file.FormattingEnabled = True
        Me.Cmb_int_file.Location = New System.Drawing.Point(304, 285)
        Me.Cmb_int_file.Name = "Cmb_int_file"
        Me.Cmb_int_file.Size = New System.Drawing.Size(200, 22)
        Me.Cmb_int_file.TabIndex = 6
        '
        'Cmb_font_rel
        '
        Me.Cmb_font_rel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_font_rel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_font_rel.FormattingEnabled = True
        Me.Cmb_font_rel.Location = New System.Drawing.Point(304, 379)
        Me.Cmb_font_rel.Name = "Cmb_font_rel"
        Me.Cmb_font_rel.Size = New System.Drawing.Size(200, 22)
        Me.Cmb_font_rel.TabIndex = 14
        '
        'PictureBox9
        '
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.InitialImage = CType(resources.GetObject("PictureBox9.InitialImage"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(21, 376)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 42
        Me.PictureBox9.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(53, 381)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(122, 14)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "Font per relazione"
        '
        'PictureBox8
        '
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.InitialImage = CType(resources.GetObject("PictureBox8.InitialImage"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(21, 344)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 40
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.InitialImage = CType(resources.GetObject("PictureBox7.InitialImage"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(21, 280)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 39
        Me.PictureBox7.TabStop = False
        '
        'Tb_piede_file
        '
        Me.Tb_piede_file.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_piede_file.Location = New System.Drawing.Point(510, 349)
        Me.Tb_piede_file.Name = "Tb_piede_file"
        Me.Tb_piede_file.Size = New System.Drawing.Size(200, 22)
        Me.Tb_piede_file.TabIndex = 13
        Me.Tb_piede_file.Text = "Studio Tecnico Esempio"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(53, 351)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 14)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Piè di pagina"
        '
        'Tb_int_file
        '
        Me.Tb_int_file.Enabled = False
        Me.Tb_int_file.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_int_file.Location = New System.Drawing.Point(510, 285)
        Me.Tb_int_file.Name = "Tb_int_file"
        Me.Tb_int_file.Size = New System.Drawing.Size(200, 22)
        Me.Tb_int_file.TabIndex = 7
        Me.Tb_int_file.Text = "Studio Tecnico Esempio"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(53, 287)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 14)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Intestazione pagine"
        '
        'Bt_logo
        '
        Me.Bt_logo.AutoSize = True
        Me.Bt_logo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_logo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_logo.Location = New System.Drawing.Point(665, 50)
        Me.Bt_logo.Name = "Bt_logo"
        Me.Bt_logo.Size = New System.Drawing.Size(87, 24)
        Me.Bt_logo.TabIndex = 67
        Me.Bt_logo.Text = "Carica logo"
        Me.Bt_logo.UseVisualStyleBackColor = True
        '
        'PictureBox6
        '
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.InitialImage = CType(resources.GetObject("PictureBox6.InitialImage"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(21, 198)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 65
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.InitialImage = CType(resources.GetObject("PictureBox5.InitialImage"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(21, 138)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 64
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.InitialImage = CType(resources.GetObject("PictureBox4.InitialImage"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(21, 108)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 63
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.InitialImage = CType(resources.GetObject("PictureBox3.InitialImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(21, 168)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 62
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(21, 78)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 61
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(21, 48)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 60
        Me.PictureBox1.TabStop = False
        '
        'Tb_tit_lav
        '
        Me.Tb_tit_lav.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_tit_lav.Location = New System.Drawing.Point(56, 231)
        Me.Tb_tit_lav.Name = "Tb_tit_lav"
        Me.Tb_tit_lav.Size = New System.Drawing.Size(726, 22)
        Me.Tb_tit_lav.TabIndex = 5
        Me.Tb_tit_lav.Text = "Progetto di un fabbricato per civile abitazione"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(53, 205)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 14)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Titolo del lavoro"
        '
        'Tb_comune
        '
        Me.Tb_comune.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_comune.Location = New System.Drawing.Point(304, 172)
        Me.Tb_comune.Name = "Tb_comune"
        Me.Tb_comune.Size = New System.Drawing.Size(300, 22)
        Me.Tb_comune.TabIndex = 4
        Me.Tb_comune.Text = "Torino"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(53, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(227, 14)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Comune di realizzazione dell'opera"
        '
        'Tb_prog_arch
        '
        Me.Tb_prog_arch.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_prog_arch.Location = New System.Drawing.Point(304, 142)
        Me.Tb_prog_arch.Name = "Tb_prog_arch"
        Me.Tb_prog_arch.Size = New System.Drawing.Size(300, 22)
        Me.Tb_prog_arch.TabIndex = 3
        Me.Tb_prog_arch.Text = "arch. Rossi"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(53, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(167, 14)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Progettista architettonico"
        '
        'Tb_prog_str
        '
        Me.Tb_prog_str.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_prog_str.Location = New System.Drawing.Point(304, 112)
        Me.Tb_prog_str.Name = "Tb_prog_str"
        Me.Tb_prog_str.Size = New System.Drawing.Size(300, 22)
        Me.Tb_prog_str.TabIndex = 2
        Me.Tb_prog_str.Text = "ing. Bianchi"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(53, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 14)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Progettista strutturale"
        '
        'Tb_committente
        '
        Me.Tb_committente.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_committente.Location = New System.Drawing.Point(304, 82)
        Me.Tb_committente.Name = "Tb_committente"
        Me.Tb_committente.Size = New System.Drawing.Size(300, 22)
        Me.Tb_committente.TabIndex = 1
        Me.Tb_committente.Text = "sig. XXX"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(53, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 14)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Committente"
        '
        'Tb_int_studio
        '
        Me.Tb_int_studio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_int_studio.Location = New System.Drawing.Point(304, 52)
        Me.Tb_int_studio.Name = "Tb_int_studio"
        Me.Tb_int_studio.Size = New System.Drawing.Size(300, 22)
        Me.Tb_int_studio.TabIndex = 0
        Me.Tb_int_studio.Text = "Studio Tecnico Esempio"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(53, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 14)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Intestazione dello studio"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(814, 703)
        Me.ShapeContainer1.TabIndex = 68
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 254
        Me.LineShape2.X2 = 502
        Me.LineShape2.Y1 = 447
        Me.LineShape2.Y2 = 447
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 254
        Me.LineShape1.X2 = 502
        Me.LineShape1.Y1 = 268
        Me.LineShape1.Y2 = 268
        '
        'Ck_salvaCustom
        '
        Me.Ck_salvaCustom.AutoSize = True
        Me.Ck_salvaCustom.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_salvaCustom.Location = New System.Drawing.Point(536, 669)
        Me.Ck_salvaCustom.Name = "Ck_salvaCustom"
        Me.Ck_salvaCustom.Size = New System.Drawing.Size(132, 18)
        Me.Ck_salvaCustom.TabIndex = 15
        Me.Ck_salvaCustom.Text = "Salva in CUSTOM"
        Me.Ck_salvaCustom.UseVisualStyleBackColor = True
        '
        'Pb_logo
        '
        Me.Pb_logo.BackColor = System.Drawing.Color.White
        Me.Pb_logo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_logo.Image = CType(resources.GetObject("Pb_logo.Image"), System.Drawing.Image)
        Me.Pb_logo.Location = New System.Drawing.Point(631, 82)
        Me.Pb_logo.Name = "Pb_logo"
        Me.Pb_logo.Size = New System.Drawing.Size(151, 112)
        Me.Pb_logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pb_logo.TabIndex = 70
        Me.Pb_logo.TabStop = False
        '
        'Ck_logo
        '
        Me.Ck_logo.AutoSize = True
        Me.Ck_logo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_logo.Location = New System.Drawing.Point(728, 287)
        Me.Ck_logo.Name = "Ck_logo"
        Me.Ck_logo.Size = New System.Drawing.Size(57, 18)
        Me.Ck_logo.TabIndex = 8
        Me.Ck_logo.Text = "Logo"
        Me.Ck_logo.UseVisualStyleBackColor = True
        '
        'Lb_titolo_cap
        '
        Me.Lb_titolo_cap.AutoSize = True
        Me.Lb_titolo_cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_titolo_cap.Location = New System.Drawing.Point(17, 9)
        Me.Lb_titolo_cap.Name = "Lb_titolo_cap"
        Me.Lb_titolo_cap.Size = New System.Drawing.Size(196, 20)
        Me.Lb_titolo_cap.TabIndex = 72
        Me.Lb_titolo_cap.Text = "Impostazioni Relazione"
        '
        'Rb_logoSx
        '
        Me.Rb_logoSx.AutoSize = True
        Me.Rb_logoSx.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_logoSx.Location = New System.Drawing.Point(304, 318)
        Me.Rb_logoSx.Name = "Rb_logoSx"
        Me.Rb_logoSx.Size = New System.Drawing.Size(83, 18)
        Me.Rb_logoSx.TabIndex = 9
        Me.Rb_logoSx.TabStop = True
        Me.Rb_logoSx.Text = "A sinistra"
        Me.Rb_logoSx.UseVisualStyleBackColor = True
        '
        'Rb_logoCen
        '
        Me.Rb_logoCen.AutoSize = True
        Me.Rb_logoCen.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_logoCen.Location = New System.Drawing.Point(400, 318)
        Me.Rb_logoCen.Name = "Rb_logoCen"
        Me.Rb_logoCen.Size = New System.Drawing.Size(80, 18)
        Me.Rb_logoCen.TabIndex = 10
        Me.Rb_logoCen.TabStop = True
        Me.Rb_logoCen.Text = "Al centro"
        Me.Rb_logoCen.UseVisualStyleBackColor = True
        '
        'Rb_logoDx
        '
        Me.Rb_logoDx.AutoSize = True
        Me.Rb_logoDx.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_logoDx.Location = New System.Drawing.Point(496, 318)
        Me.Rb_logoDx.Name = "Rb_logoDx"
        Me.Rb_logoDx.Size = New System.Drawing.Size(78, 18)
        Me.Rb_logoDx.TabIndex = 11
        Me.Rb_logoDx.TabStop = True
        Me.Rb_logoDx.Text = "A destra"
        Me.Rb_logoDx.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(53, 318)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(154, 14)
        Me.Label10.TabIndex = 77
        Me.Label10.Text = "Posizione intestazione:"
        '
        'Bt_anteprima
        '
        Me.Bt_anteprima.AutoSize = True
        Me.Bt_anteprima.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_anteprima.ForeColor = System.Drawing.Color.Black
        Me.Bt_anteprima.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_anteprima.Location = New System.Drawing.Point(674, 401)
        Me.Bt_anteprima.Name = "Bt_anteprima"
        Me.Bt_anteprima.Size = New System.Drawing.Size(111, 27)
        Me.Bt_anteprima.TabIndex = 16
        Me.Bt_anteprima.Text = "Anteprima"
        Me.Bt_anteprima.UseVisualStyleBackColor = True
        '
        'PictureBox10
        '
        Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.InitialImage = CType(resources.GetObject("PictureBox10.InitialImage"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(21, 409)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 80
        Me.PictureBox10.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(53, 414)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 14)
        Me.Label11.TabIndex = 79
        Me.Label11.Text = "Titoli numerati"
        '
        'Rb_titoliNo
        '
        Me.Rb_titoliNo.AutoSize = True
        Me.Rb_titoliNo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_titoliNo.Location = New System.Drawing.Point(101, 3)
        Me.Rb_titoliNo.Name = "Rb_titoliNo"
        Me.Rb_titoliNo.Size = New System.Drawing.Size(42, 18)
        Me.Rb_titoliNo.TabIndex = 1
        Me.Rb_titoliNo.TabStop = True
        Me.Rb_titoliNo.Text = "No"
        Me.Rb_titoliNo.UseVisualStyleBackColor = True
        '
        'Rb_titoliSi
        '
        Me.Rb_titoliSi.AutoSize = True
        Me.Rb_titoliSi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_titoliSi.Location = New System.Drawing.Point(5, 3)
        Me.Rb_titoliSi.Name = "Rb_titoliSi"
        Me.Rb_titoliSi.Size = New System.Drawing.Size(36, 18)
        Me.Rb_titoliSi.TabIndex = 0
        Me.Rb_titoliSi.TabStop = True
        Me.Rb_titoliSi.Text = "Si"
        Me.Rb_titoliSi.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Rb_titoliSi)
        Me.Panel1.Controls.Add(Me.Rb_titoliNo)
        Me.Panel1.Location = New System.Drawing.Point(299, 409)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(152, 26)
        Me.Panel1.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(18, 463)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(416, 14)
        Me.Label12.TabIndex = 81
        Me.Label12.Text = "DATI AGGIUNTIVI PER CLASSIFICAZIONE RISCHIO SISMICO"
        '
        'Tb_indirizzo
        '
        Me.Tb_indirizzo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_indirizzo.Location = New System.Drawing.Point(237, 490)
        Me.Tb_indirizzo.Name = "Tb_indirizzo"
        Me.Tb_indirizzo.Size = New System.Drawing.Size(548, 22)
        Me.Tb_indirizzo.TabIndex = 82
        Me.Tb_indirizzo.Text = "via Roma 5"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(18, 493)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(213, 14)
        Me.Label13.TabIndex = 83
        Me.Label13.Text = "Indirizzo di ubicazione dell'opera"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(18, 523)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 14)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "Dati catastali:"
        '
        'Tb_catastoF
        '
        Me.Tb_catastoF.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_catastoF.Location = New System.Drawing.Point(312, 520)
        Me.Tb_catastoF.Name = "Tb_catastoF"
        Me.Tb_catastoF.Size = New System.Drawing.Size(83, 22)
        Me.Tb_catastoF.TabIndex = 85
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(470, 523)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 14)
        Me.Label15.TabIndex = 86
        Me.Label15.Text = "Particella:"
        '
        'Tb_catastoP
        '
        Me.Tb_catastoP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_catastoP.Location = New System.Drawing.Point(545, 520)
        Me.Tb_catastoP.Name = "Tb_catastoP"
        Me.Tb_catastoP.Size = New System.Drawing.Size(83, 22)
        Me.Tb_catastoP.TabIndex = 87
        Me.Tb_catastoP.Text = "6"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(660, 523)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 14)
        Me.Label16.TabIndex = 88
        Me.Label16.Text = "Sub:"
        '
        'Tb_catastoS
        '
        Me.Tb_catastoS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_catastoS.Location = New System.Drawing.Point(702, 520)
        Me.Tb_catastoS.Name = "Tb_catastoS"
        Me.Tb_catastoS.Size = New System.Drawing.Size(83, 22)
        Me.Tb_catastoS.TabIndex = 89
        Me.Tb_catastoS.Text = "4"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(18, 556)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(111, 14)
        Me.Label17.TabIndex = 90
        Me.Label17.Text = "Dati progettista:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(257, 523)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 14)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "Foglio:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(182, 556)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(28, 14)
        Me.Label19.TabIndex = 93
        Me.Label19.Text = "CF:"
        '
        'Tb_CF
        '
        Me.Tb_CF.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_CF.Location = New System.Drawing.Point(237, 553)
        Me.Tb_CF.Name = "Tb_CF"
        Me.Tb_CF.Size = New System.Drawing.Size(158, 22)
        Me.Tb_CF.TabIndex = 92
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(415, 556)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 14)
        Me.Label20.TabIndex = 95
        Me.Label20.Text = "nato a:"
        '
        'Tb_nascita
        '
        Me.Tb_nascita.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_nascita.Location = New System.Drawing.Point(470, 553)
        Me.Tb_nascita.Name = "Tb_nascita"
        Me.Tb_nascita.Size = New System.Drawing.Size(158, 22)
        Me.Tb_nascita.TabIndex = 94
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(147, 584)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 14)
        Me.Label21.TabIndex = 97
        Me.Label21.Text = "residente a:"
        '
        'Tb_residCom
        '
        Me.Tb_residCom.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_residCom.Location = New System.Drawing.Point(237, 581)
        Me.Tb_residCom.Name = "Tb_residCom"
        Me.Tb_residCom.Size = New System.Drawing.Size(158, 22)
        Me.Tb_residCom.TabIndex = 96
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(415, 584)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 14)
        Me.Label22.TabIndex = 99
        Me.Label22.Text = "in via:"
        '
        'Tb_residVia
        '
        Me.Tb_residVia.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_residVia.Location = New System.Drawing.Point(470, 581)
        Me.Tb_residVia.Name = "Tb_residVia"
        Me.Tb_residVia.Size = New System.Drawing.Size(158, 22)
        Me.Tb_residVia.TabIndex = 98
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(147, 615)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 14)
        Me.Label23.TabIndex = 101
        Me.Label23.Text = "Ordine degli:"
        '
        'Tb_ordineCat
        '
        Me.Tb_ordineCat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_ordineCat.Location = New System.Drawing.Point(237, 612)
        Me.Tb_ordineCat.Name = "Tb_ordineCat"
        Me.Tb_ordineCat.Size = New System.Drawing.Size(158, 22)
        Me.Tb_ordineCat.TabIndex = 100
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(415, 615)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 14)
        Me.Label24.TabIndex = 103
        Me.Label24.Text = "Prov.:"
        '
        'Tb_ordineProv
        '
        Me.Tb_ordineProv.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_ordineProv.Location = New System.Drawing.Point(470, 612)
        Me.Tb_ordineProv.Name = "Tb_ordineProv"
        Me.Tb_ordineProv.Size = New System.Drawing.Size(158, 22)
        Me.Tb_ordineProv.TabIndex = 102
        '
        'Tb_ordineNum
        '
        Me.Tb_ordineNum.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_ordineNum.Location = New System.Drawing.Point(702, 612)
        Me.Tb_ordineNum.Name = "Tb_ordineNum"
        Me.Tb_ordineNum.Size = New System.Drawing.Size(83, 22)
        Me.Tb_ordineNum.TabIndex = 105
        Me.Tb_ordineNum.Text = "4"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(660, 615)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 14)
        Me.Label25.TabIndex = 104
        Me.Label25.Text = "num:"
        '
        'RD1_00_impostazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(814, 703)
        Me.Controls.Add(Me.Tb_ordineNum)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Tb_ordineProv)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Tb_ordineCat)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Tb_residVia)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Tb_residCom)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Tb_nascita)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Tb_CF)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Tb_catastoS)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Tb_catastoP)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Tb_catastoF)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Tb_indirizzo)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Bt_anteprima)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Rb_logoDx)
        Me.Controls.Add(Me.Rb_logoCen)
        Me.Controls.Add(Me.Rb_logoSx)
        Me.Controls.Add(Me.Lb_titolo_cap)
        Me.Controls.Add(Me.Ck_logo)
        Me.Controls.Add(Me.Pb_logo)
        Me.Controls.Add(Me.Ck_salvaCustom)
        Me.Controls.Add(Me.Bt_logo)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Tb_tit_lav)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Tb_comune)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Tb_prog_arch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Tb_prog_str)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Tb_committente)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Tb_int_studio)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Bt_salvaEchiudi)
        Me.Controls.Add(Me.Cmb_piede_file)
        Me.Controls.Add(Me.Cmb_int_file)
        Me.Controls.Add(Me.Cmb_font_rel)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.Tb_piede_file)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Tb_int_file)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "RD1_00_impostazioni"
        Me.Text = "IMPOSTAZIONI RELAZIONE"
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Bt_salvaEchiudi As System.Windows.Forms.Button
    Friend WithEvents Cmb_piede_file As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_int_file As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_font_rel As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Tb_piede_file As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Tb_int_file As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Bt_logo As System.Windows.Forms.Button
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Tb_tit_lav As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Tb_comune As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Tb_prog_arch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Tb_prog_str As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Tb_committente As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tb_int_studio As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Ck_salvaCustom As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_logo As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_logo As System.Windows.Forms.CheckBox
    Friend WithEvents Lb_titolo_cap As System.Windows.Forms.Label
    Friend WithEvents Rb_logoSx As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_logoCen As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_logoDx As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Bt_anteprima As System.Windows.Forms.Button
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Rb_titoliNo As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_titoliSi As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Tb_indirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Tb_catastoF As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Tb_catastoP As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Tb_catastoS As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Tb_CF As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Tb_nascita As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Tb_residCom As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Tb_residVia As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Tb_ordineCat As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Tb_ordineProv As System.Windows.Forms.TextBox
    Friend WithEvents Tb_ordineNum As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
End Class
