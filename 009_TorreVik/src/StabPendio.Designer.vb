<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StabPendio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StabPendio))
        Me.CtrGri_centri = New MideVan.CtrGriStringhe()
        Me.bt_agg = New System.Windows.Forms.Button()
        Me.bt_elim = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.bt_crea = New System.Windows.Forms.Button()
        Me.rb_num = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_gen_pasZ = New MideVan.CtrNumero()
        Me.rb_dim = New System.Windows.Forms.RadioButton()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.p_dim = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.c_gen_lngX = New MideVan.CtrNumero()
        Me.c_gen_lngZ = New MideVan.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.p_num = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_gen_numZ = New MideVan.CtrNumero()
        Me.c_gen_numX = New MideVan.CtrNumero()
        Me.c_gen_x0 = New MideVan.CtrNumero()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.c_gen_pasX = New MideVan.CtrNumero()
        Me.c_gen_z0 = New MideVan.CtrNumero()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_centro = New MideVan.CtrNumero()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.c_opz_rot = New MideVan.CtrNumero()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.c_opz_trsl_Z = New MideVan.CtrNumero()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.c_opz_trsl_X = New MideVan.CtrNumero()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.bt_proponi = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.c_rag_ragini = New MideVan.CtrNumero()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_rag_num = New MideVan.CtrNumero()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.c_rag_passo = New MideVan.CtrNumero()
        Me.bt_cnf = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label18 = New System.Windows.Forms.Label()
        Me.c_sudd_passoM = New MideVan.CtrNumero()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.c_mcalc = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel5.SuspendLayout()
        Me.p_dim.SuspendLayout()
        Me.p_num.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CtrGri_centri
        '
        Me.CtrGri_centri.AutoScroll = True
        Me.CtrGri_centri.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.CtrGri_centri.BackColor = System.Drawing.SystemColors.Window
        Me.CtrGri_centri.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrGri_centri.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrGri_centri.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtrGri_centri.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.Valori
        Me.CtrGri_centri.GriTitoloColLar = 20
        Me.CtrGri_centri.Location = New System.Drawing.Point(310, 26)
        Me.CtrGri_centri.Name = "CtrGri_centri"
        Me.CtrGri_centri.Size = New System.Drawing.Size(150, 450)
        Me.CtrGri_centri.TabIndex = 85
        '
        'bt_agg
        '
        Me.bt_agg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_agg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_agg.Image = CType(resources.GetObject("bt_agg.Image"), System.Drawing.Image)
        Me.bt_agg.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_agg.Location = New System.Drawing.Point(381, 482)
        Me.bt_agg.Name = "bt_agg"
        Me.bt_agg.Size = New System.Drawing.Size(25, 25)
        Me.bt_agg.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me.bt_agg, "Aggiungi centro")
        Me.bt_agg.UseVisualStyleBackColor = False
        '
        'bt_elim
        '
        Me.bt_elim.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_elim.Image = CType(resources.GetObject("bt_elim.Image"), System.Drawing.Image)
        Me.bt_elim.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_elim.Location = New System.Drawing.Point(408, 482)
        Me.bt_elim.Name = "bt_elim"
        Me.bt_elim.Size = New System.Drawing.Size(25, 25)
        Me.bt_elim.TabIndex = 88
        Me.ToolTip1.SetToolTip(Me.bt_elim, "Cancella centro selezionato")
        Me.bt_elim.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.bt_crea)
        Me.Panel5.Controls.Add(Me.rb_num)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.c_gen_pasZ)
        Me.Panel5.Controls.Add(Me.rb_dim)
        Me.Panel5.Controls.Add(Me.Label53)
        Me.Panel5.Controls.Add(Me.Label88)
        Me.Panel5.Controls.Add(Me.p_dim)
        Me.Panel5.Controls.Add(Me.p_num)
        Me.Panel5.Controls.Add(Me.c_gen_x0)
        Me.Panel5.Controls.Add(Me.Label90)
        Me.Panel5.Controls.Add(Me.Label86)
        Me.Panel5.Controls.Add(Me.c_gen_pasX)
        Me.Panel5.Controls.Add(Me.c_gen_z0)
        Me.Panel5.Controls.Add(Me.Label87)
        Me.Panel5.Location = New System.Drawing.Point(3, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(302, 215)
        Me.Panel5.TabIndex = 114
        '
        'bt_crea
        '
        Me.bt_crea.BackgroundImage = CType(resources.GetObject("bt_crea.BackgroundImage"), System.Drawing.Image)
        Me.bt_crea.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_crea.Location = New System.Drawing.Point(214, 182)
        Me.bt_crea.Name = "bt_crea"
        Me.bt_crea.Size = New System.Drawing.Size(70, 25)
        Me.bt_crea.TabIndex = 136
        Me.bt_crea.Text = "    Crea"
        Me.ToolTip1.SetToolTip(Me.bt_crea, "Crea la maglia dei centri con i dati impostati")
        Me.bt_crea.UseVisualStyleBackColor = True
        '
        'rb_num
        '
        Me.rb_num.AutoSize = True
        Me.rb_num.BackColor = System.Drawing.Color.White
        Me.rb_num.Checked = True
        Me.rb_num.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_num.Location = New System.Drawing.Point(156, 114)
        Me.rb_num.Name = "rb_num"
        Me.rb_num.Size = New System.Drawing.Size(110, 16)
        Me.rb_num.TabIndex = 135
        Me.rb_num.TabStop = True
        Me.rb_num.Text = "imponi numero centri"
        Me.rb_num.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 14)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "passo Z ="
        '
        'c_gen_pasZ
        '
        Me.c_gen_pasZ.BackColor = System.Drawing.Color.Transparent
        Me.c_gen_pasZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gen_pasZ.ForeColor = System.Drawing.Color.Black
        Me.c_gen_pasZ.Location = New System.Drawing.Point(74, 147)
        Me.c_gen_pasZ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_gen_pasZ.Name = "c_gen_pasZ"
        Me.c_gen_pasZ.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_gen_pasZ.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_gen_pasZ.NumValore = 50.0R
        Me.c_gen_pasZ.Size = New System.Drawing.Size(48, 20)
        Me.c_gen_pasZ.TabIndex = 122
        '
        'rb_dim
        '
        Me.rb_dim.AutoSize = True
        Me.rb_dim.BackColor = System.Drawing.Color.White
        Me.rb_dim.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_dim.Location = New System.Drawing.Point(156, 46)
        Me.rb_dim.Name = "rb_dim"
        Me.rb_dim.Size = New System.Drawing.Size(127, 16)
        Me.rb_dim.TabIndex = 133
        Me.rb_dim.Text = "imponi dimensioni maglia"
        Me.rb_dim.UseVisualStyleBackColor = False
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label53.Location = New System.Drawing.Point(16, 9)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(269, 18)
        Me.Label53.TabIndex = 1
        Me.Label53.Text = "- genera maglia centri -"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(48, 43)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(86, 24)
        Me.Label88.TabIndex = 105
        Me.Label88.Text = "punto iniziale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(in basso a destra):"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'p_dim
        '
        Me.p_dim.BackColor = System.Drawing.Color.White
        Me.p_dim.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.p_dim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_dim.Controls.Add(Me.Label6)
        Me.p_dim.Controls.Add(Me.c_gen_lngX)
        Me.p_dim.Controls.Add(Me.c_gen_lngZ)
        Me.p_dim.Controls.Add(Me.Label5)
        Me.p_dim.Location = New System.Drawing.Point(153, 44)
        Me.p_dim.Name = "p_dim"
        Me.p_dim.Size = New System.Drawing.Size(131, 63)
        Me.p_dim.TabIndex = 132
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 14)
        Me.Label6.TabIndex = 129
        Me.Label6.Text = "lung. X ="
        '
        'c_gen_lngX
        '
        Me.c_gen_lngX.BackColor = System.Drawing.Color.Transparent
        Me.c_gen_lngX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gen_lngX.ForeColor = System.Drawing.Color.Black
        Me.c_gen_lngX.Location = New System.Drawing.Point(63, 17)
        Me.c_gen_lngX.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_gen_lngX.Name = "c_gen_lngX"
        Me.c_gen_lngX.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_gen_lngX.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_gen_lngX.NumValore = 500.0R
        Me.c_gen_lngX.Size = New System.Drawing.Size(48, 20)
        Me.c_gen_lngX.TabIndex = 128
        '
        'c_gen_lngZ
        '
        Me.c_gen_lngZ.BackColor = System.Drawing.Color.Transparent
        Me.c_gen_lngZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gen_lngZ.ForeColor = System.Drawing.Color.Black
        Me.c_gen_lngZ.Location = New System.Drawing.Point(63, 36)
        Me.c_gen_lngZ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_gen_lngZ.Name = "c_gen_lngZ"
        Me.c_gen_lngZ.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_gen_lngZ.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_gen_lngZ.NumValore = 400.0R
        Me.c_gen_lngZ.Size = New System.Drawing.Size(48, 20)
        Me.c_gen_lngZ.TabIndex = 130
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 14)
        Me.Label5.TabIndex = 131
        Me.Label5.Text = "lung. Z ="
        '
        'p_num
        '
        Me.p_num.BackColor = System.Drawing.Color.White
        Me.p_num.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.p_num.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_num.Controls.Add(Me.Label4)
        Me.p_num.Controls.Add(Me.Label3)
        Me.p_num.Controls.Add(Me.c_gen_numZ)
        Me.p_num.Controls.Add(Me.c_gen_numX)
        Me.p_num.Location = New System.Drawing.Point(153, 112)
        Me.p_num.Name = "p_num"
        Me.p_num.Size = New System.Drawing.Size(131, 63)
        Me.p_num.TabIndex = 134
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 14)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "num. X ="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 14)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "num. Z ="
        '
        'c_gen_numZ
        '
        Me.c_gen_numZ.BackColor = System.Drawing.Color.Transparent
        Me.c_gen_numZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gen_numZ.ForeColor = System.Drawing.Color.Black
        Me.c_gen_numZ.Location = New System.Drawing.Point(63, 36)
        Me.c_gen_numZ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_gen_numZ.Name = "c_gen_numZ"
        Me.c_gen_numZ.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_gen_numZ.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_gen_numZ.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_gen_numZ.NumValore = 5.0R
        Me.c_gen_numZ.Size = New System.Drawing.Size(48, 20)
        Me.c_gen_numZ.TabIndex = 126
        '
        'c_gen_numX
        '
        Me.c_gen_numX.BackColor = System.Drawing.Color.Transparent
        Me.c_gen_numX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gen_numX.ForeColor = System.Drawing.Color.Black
        Me.c_gen_numX.Location = New System.Drawing.Point(63, 17)
        Me.c_gen_numX.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_gen_numX.Name = "c_gen_numX"
        Me.c_gen_numX.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_gen_numX.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_gen_numX.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_gen_numX.NumValore = 5.0R
        Me.c_gen_numX.Size = New System.Drawing.Size(48, 20)
        Me.c_gen_numX.TabIndex = 124
        '
        'c_gen_x0
        '
        Me.c_gen_x0.BackColor = System.Drawing.Color.Transparent
        Me.c_gen_x0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gen_x0.ForeColor = System.Drawing.Color.Black
        Me.c_gen_x0.Location = New System.Drawing.Point(74, 69)
        Me.c_gen_x0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_gen_x0.Name = "c_gen_x0"
        Me.c_gen_x0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_gen_x0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_gen_x0.NumValore = -50.0R
        Me.c_gen_x0.Size = New System.Drawing.Size(48, 20)
        Me.c_gen_x0.TabIndex = 101
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(12, 131)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(60, 14)
        Me.Label90.TabIndex = 108
        Me.Label90.Text = "passo X ="
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(50, 72)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(22, 14)
        Me.Label86.TabIndex = 102
        Me.Label86.Text = "x ="
        '
        'c_gen_pasX
        '
        Me.c_gen_pasX.BackColor = System.Drawing.Color.Transparent
        Me.c_gen_pasX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gen_pasX.ForeColor = System.Drawing.Color.Black
        Me.c_gen_pasX.Location = New System.Drawing.Point(74, 128)
        Me.c_gen_pasX.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_gen_pasX.Name = "c_gen_pasX"
        Me.c_gen_pasX.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_gen_pasX.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_gen_pasX.NumValore = 50.0R
        Me.c_gen_pasX.Size = New System.Drawing.Size(48, 20)
        Me.c_gen_pasX.TabIndex = 107
        '
        'c_gen_z0
        '
        Me.c_gen_z0.BackColor = System.Drawing.Color.Transparent
        Me.c_gen_z0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gen_z0.ForeColor = System.Drawing.Color.Black
        Me.c_gen_z0.Location = New System.Drawing.Point(74, 88)
        Me.c_gen_z0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_gen_z0.Name = "c_gen_z0"
        Me.c_gen_z0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_gen_z0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_gen_z0.NumValore = 50.0R
        Me.c_gen_z0.Size = New System.Drawing.Size(48, 20)
        Me.c_gen_z0.TabIndex = 103
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(50, 91)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(22, 14)
        Me.Label87.TabIndex = 104
        Me.Label87.Text = "z ="
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.c_centro)
        Me.Panel3.Controls.Add(Me.Panel18)
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Controls.Add(Me.c_opz_rot)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Panel9)
        Me.Panel3.Controls.Add(Me.c_opz_trsl_Z)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.c_opz_trsl_X)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(3, 222)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(302, 100)
        Me.Panel3.TabIndex = 115
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(221, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 24)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "(centro attorno" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a cui ruotare )"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'c_centro
        '
        Me.c_centro.BackColor = System.Drawing.Color.Transparent
        Me.c_centro.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_centro.ForeColor = System.Drawing.Color.Black
        Me.c_centro.Location = New System.Drawing.Point(191, 34)
        Me.c_centro.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_centro.Name = "c_centro"
        Me.c_centro.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_centro.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_centro.NumValore = 1.0R
        Me.c_centro.Size = New System.Drawing.Size(29, 20)
        Me.c_centro.TabIndex = 130
        '
        'Panel18
        '
        Me.Panel18.BackgroundImage = CType(resources.GetObject("Panel18.BackgroundImage"), System.Drawing.Image)
        Me.Panel18.Location = New System.Drawing.Point(240, 75)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(16, 16)
        Me.Panel18.TabIndex = 120
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.Location = New System.Drawing.Point(100, 82)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(16, 16)
        Me.Panel6.TabIndex = 129
        '
        'c_opz_rot
        '
        Me.c_opz_rot.BackColor = System.Drawing.Color.Transparent
        Me.c_opz_rot.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_opz_rot.ForeColor = System.Drawing.Color.Black
        Me.c_opz_rot.Location = New System.Drawing.Point(190, 73)
        Me.c_opz_rot.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_opz_rot.Name = "c_opz_rot"
        Me.c_opz_rot.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_opz_rot.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_opz_rot.Size = New System.Drawing.Size(48, 20)
        Me.c_opz_rot.TabIndex = 118
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label7.Location = New System.Drawing.Point(16, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(269, 18)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "- opzioni maglia -"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(189, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 12)
        Me.Label12.TabIndex = 119
        Me.Label12.Text = "rotazione maglia:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.Location = New System.Drawing.Point(100, 67)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(16, 16)
        Me.Panel7.TabIndex = 128
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(30, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 12)
        Me.Label14.TabIndex = 125
        Me.Label14.Text = "traslazione maglia"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.Location = New System.Drawing.Point(101, 48)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(16, 16)
        Me.Panel8.TabIndex = 127
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(27, 74)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(22, 14)
        Me.Label16.TabIndex = 124
        Me.Label16.Text = "z ="
        '
        'Panel9
        '
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.Location = New System.Drawing.Point(116, 48)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(16, 16)
        Me.Panel9.TabIndex = 126
        '
        'c_opz_trsl_Z
        '
        Me.c_opz_trsl_Z.BackColor = System.Drawing.Color.Transparent
        Me.c_opz_trsl_Z.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_opz_trsl_Z.ForeColor = System.Drawing.Color.Black
        Me.c_opz_trsl_Z.Location = New System.Drawing.Point(51, 71)
        Me.c_opz_trsl_Z.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_opz_trsl_Z.Name = "c_opz_trsl_Z"
        Me.c_opz_trsl_Z.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_opz_trsl_Z.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_opz_trsl_Z.Size = New System.Drawing.Size(48, 20)
        Me.c_opz_trsl_Z.TabIndex = 123
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(27, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 14)
        Me.Label15.TabIndex = 122
        Me.Label15.Text = "x ="
        '
        'c_opz_trsl_X
        '
        Me.c_opz_trsl_X.BackColor = System.Drawing.Color.Transparent
        Me.c_opz_trsl_X.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_opz_trsl_X.ForeColor = System.Drawing.Color.Black
        Me.c_opz_trsl_X.Location = New System.Drawing.Point(51, 45)
        Me.c_opz_trsl_X.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_opz_trsl_X.Name = "c_opz_trsl_X"
        Me.c_opz_trsl_X.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_opz_trsl_X.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_opz_trsl_X.Size = New System.Drawing.Size(48, 20)
        Me.c_opz_trsl_X.TabIndex = 121
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label8.Location = New System.Drawing.Point(310, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 18)
        Me.Label8.TabIndex = 116
        Me.Label8.Text = "- coordinate centri -"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.bt_proponi)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.c_rag_ragini)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.c_rag_num)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.c_rag_passo)
        Me.Panel4.Location = New System.Drawing.Point(3, 325)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(302, 127)
        Me.Panel4.TabIndex = 117
        '
        'bt_proponi
        '
        Me.bt_proponi.BackgroundImage = CType(resources.GetObject("bt_proponi.BackgroundImage"), System.Drawing.Image)
        Me.bt_proponi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_proponi.Location = New System.Drawing.Point(213, 92)
        Me.bt_proponi.Name = "bt_proponi"
        Me.bt_proponi.Size = New System.Drawing.Size(70, 25)
        Me.bt_proponi.TabIndex = 137
        Me.bt_proponi.Text = "Proponi"
        Me.bt_proponi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.bt_proponi, "Propone le opzioni sui raggi secondo le dimensioni del muro" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e la maglia dei centri già crea" & _
        "ta")
        Me.bt_proponi.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(61, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 14)
        Me.Label13.TabIndex = 125
        Me.Label13.Text = "raggio iniziale ="
        '
        'c_rag_ragini
        '
        Me.c_rag_ragini.BackColor = System.Drawing.Color.Transparent
        Me.c_rag_ragini.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rag_ragini.ForeColor = System.Drawing.Color.Black
        Me.c_rag_ragini.Location = New System.Drawing.Point(159, 35)
        Me.c_rag_ragini.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rag_ragini.Name = "c_rag_ragini"
        Me.c_rag_ragini.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_rag_ragini.Size = New System.Drawing.Size(69, 20)
        Me.c_rag_ragini.TabIndex = 124
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(157, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 14)
        Me.Label9.TabIndex = 123
        Me.Label9.Text = "numero ="
        '
        'c_rag_num
        '
        Me.c_rag_num.BackColor = System.Drawing.Color.Transparent
        Me.c_rag_num.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rag_num.ForeColor = System.Drawing.Color.Black
        Me.c_rag_num.Location = New System.Drawing.Point(219, 65)
        Me.c_rag_num.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rag_num.Name = "c_rag_num"
        Me.c_rag_num.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_rag_num.Size = New System.Drawing.Size(29, 20)
        Me.c_rag_num.TabIndex = 122
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label10.Location = New System.Drawing.Point(15, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(270, 18)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "- opzioni raggi -"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(44, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 14)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "passo ="
        '
        'c_rag_passo
        '
        Me.c_rag_passo.BackColor = System.Drawing.Color.Transparent
        Me.c_rag_passo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rag_passo.ForeColor = System.Drawing.Color.Black
        Me.c_rag_passo.Location = New System.Drawing.Point(96, 65)
        Me.c_rag_passo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_rag_passo.Name = "c_rag_passo"
        Me.c_rag_passo.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_rag_passo.Size = New System.Drawing.Size(48, 20)
        Me.c_rag_passo.TabIndex = 107
        '
        'bt_cnf
        '
        Me.bt_cnf.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_cnf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_cnf.Image = CType(resources.GetObject("bt_cnf.Image"), System.Drawing.Image)
        Me.bt_cnf.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.bt_cnf.Location = New System.Drawing.Point(377, 516)
        Me.bt_cnf.Name = "bt_cnf"
        Me.bt_cnf.Size = New System.Drawing.Size(83, 25)
        Me.bt_cnf.TabIndex = 162
        Me.bt_cnf.Text = "      Conferma"
        Me.bt_cnf.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button1.Location = New System.Drawing.Point(435, 482)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 25)
        Me.Button1.TabIndex = 163
        Me.ToolTip1.SetToolTip(Me.Button1, "Svuota")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 14)
        Me.Label18.TabIndex = 108
        Me.Label18.Text = "passo massimo ="
        '
        'c_sudd_passoM
        '
        Me.c_sudd_passoM.BackColor = System.Drawing.Color.Transparent
        Me.c_sudd_passoM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sudd_passoM.ForeColor = System.Drawing.Color.Black
        Me.c_sudd_passoM.Location = New System.Drawing.Point(131, 59)
        Me.c_sudd_passoM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_sudd_passoM.Name = "c_sudd_passoM"
        Me.c_sudd_passoM.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_sudd_passoM.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Valori
        Me.c_sudd_passoM.Size = New System.Drawing.Size(48, 20)
        Me.c_sudd_passoM.TabIndex = 107
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.c_mcalc)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.c_sudd_passoM)
        Me.Panel1.Location = New System.Drawing.Point(3, 456)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(302, 85)
        Me.Panel1.TabIndex = 164
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(12, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 14)
        Me.Label19.TabIndex = 110
        Me.Label19.Text = "metodo calcolo ="
        '
        'c_mcalc
        '
        Me.c_mcalc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_mcalc.FormattingEnabled = True
        Me.c_mcalc.Location = New System.Drawing.Point(131, 30)
        Me.c_mcalc.Name = "c_mcalc"
        Me.c_mcalc.Size = New System.Drawing.Size(156, 22)
        Me.c_mcalc.TabIndex = 109
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label17.Location = New System.Drawing.Point(15, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(270, 18)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "- opzioni calcolo -"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StabPendio
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(463, 553)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.bt_cnf)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.CtrGri_centri)
        Me.Controls.Add(Me.bt_agg)
        Me.Controls.Add(Me.bt_elim)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StabPendio"
        Me.ShowInTaskbar = False
        Me.Text = "opzioni Stabilità Globale"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.p_dim.ResumeLayout(False)
        Me.p_dim.PerformLayout()
        Me.p_num.ResumeLayout(False)
        Me.p_num.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CtrGri_centri As MideVan.CtrGriStringhe
    Friend WithEvents bt_agg As System.Windows.Forms.Button
    Friend WithEvents bt_elim As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents c_gen_x0 As MideVan.CtrNumero
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents c_gen_pasX As MideVan.CtrNumero
    Friend WithEvents c_gen_z0 As MideVan.CtrNumero
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_gen_lngZ As MideVan.CtrNumero
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_gen_lngX As MideVan.CtrNumero
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_gen_numZ As MideVan.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_gen_numX As MideVan.CtrNumero
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_gen_pasZ As MideVan.CtrNumero
    Friend WithEvents rb_dim As System.Windows.Forms.RadioButton
    Friend WithEvents p_dim As System.Windows.Forms.Panel
    Friend WithEvents rb_num As System.Windows.Forms.RadioButton
    Friend WithEvents p_num As System.Windows.Forms.Panel
    Friend WithEvents bt_crea As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_rag_num As MideVan.CtrNumero
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents c_rag_passo As MideVan.CtrNumero
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents c_opz_rot As MideVan.CtrNumero
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents c_opz_trsl_Z As MideVan.CtrNumero
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents c_opz_trsl_X As MideVan.CtrNumero
    Friend WithEvents bt_cnf As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_centro As MideVan.CtrNumero
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents c_sudd_passoM As MideVan.CtrNumero
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents c_rag_ragini As MideVan.CtrNumero
    Friend WithEvents bt_proponi As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents c_mcalc As System.Windows.Forms.ComboBox
End Class
