<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Armatura_di_Fissaggio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Armatura_di_Fissaggio))
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.c_anccos_arm_a_db0 = New MideVan.CtrNumero()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_a_nb0 = New MideVan.CtrNumero()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.c_anccos_arm_a_beta_ok = New System.Windows.Forms.CheckBox()
        Me.c_anccos_arm_a_alfa_ok = New System.Windows.Forms.CheckBox()
        Me.c_anccos_arm_a_beta = New MideVan.CtrNumero()
        Me.c_anccos_arm_a_alfa = New MideVan.CtrNumero()
        Me.c_anccos_arm_a = New System.Windows.Forms.CheckBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_b_d0 = New MideVan.CtrNumero()
        Me.c_anccos_arm_b_bw0 = New MideVan.CtrNumero()
        Me.c_anccos_arm_b_ds0 = New MideVan.CtrNumero()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_b_ps0 = New MideVan.CtrNumero()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_b_nb0 = New MideVan.CtrNumero()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_b = New System.Windows.Forms.CheckBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.c_anccos = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_a_db1 = New MideVan.CtrNumero()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_a_nb1 = New MideVan.CtrNumero()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_b_d1 = New MideVan.CtrNumero()
        Me.c_anccos_arm_b_bw1 = New MideVan.CtrNumero()
        Me.c_anccos_arm_b_ds1 = New MideVan.CtrNumero()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_b_ps1 = New MideVan.CtrNumero()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.c_anccos_arm_b_nb1 = New MideVan.CtrNumero()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.c_anccos_arm_a)
        Me.Panel3.Controls.Add(Me.Panel13)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.c_anccos_arm_b)
        Me.Panel3.Controls.Add(Me.Panel11)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.c_anccos)
        Me.Panel3.Location = New System.Drawing.Point(1, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(741, 501)
        Me.Panel3.TabIndex = 195
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 249)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(290, 24)
        Me.Label7.TabIndex = 198
        Me.Label7.Text = "(si verifica l'ancoraggio della costola che fuoriesce dalla fondazione;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con riferimento al" & _
            "le armature longitudinali di fissaggio.)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.c_anccos_arm_a_db1)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.c_anccos_arm_a_nb1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.c_anccos_arm_a_db0)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.c_anccos_arm_a_nb0)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.c_anccos_arm_a_beta_ok)
        Me.Panel1.Controls.Add(Me.c_anccos_arm_a_alfa_ok)
        Me.Panel1.Controls.Add(Me.c_anccos_arm_a_beta)
        Me.Panel1.Controls.Add(Me.c_anccos_arm_a_alfa)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(3, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 188)
        Me.Panel1.TabIndex = 197
        '
        'c_anccos_arm_a_db0
        '
        Me.c_anccos_arm_a_db0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_a_db0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_anccos_arm_a_db0.ForeColor = System.Drawing.Color.Black
        Me.c_anccos_arm_a_db0.Location = New System.Drawing.Point(253, 109)
        Me.c_anccos_arm_a_db0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_anccos_arm_a_db0.Name = "c_anccos_arm_a_db0"
        Me.c_anccos_arm_a_db0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_a_db0.NumIndiceUnita = 2
        Me.c_anccos_arm_a_db0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Blocca
        Me.c_anccos_arm_a_db0.Size = New System.Drawing.Size(52, 20)
        Me.c_anccos_arm_a_db0.TabIndex = 202
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(153, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 14)
        Me.Label3.TabIndex = 201
        Me.Label3.Text = "diametro barre ="
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 14)
        Me.Label4.TabIndex = 199
        Me.Label4.Text = "numero barre ="
        '
        'c_anccos_arm_a_nb0
        '
        Me.c_anccos_arm_a_nb0.BackColor = System.Drawing.Color.Transparent
        Me.c_anccos_arm_a_nb0.Location = New System.Drawing.Point(110, 109)
        Me.c_anccos_arm_a_nb0.Name = "c_anccos_arm_a_nb0"
        Me.c_anccos_arm_a_nb0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_a_nb0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_a_nb0.Size = New System.Drawing.Size(30, 20)
        Me.c_anccos_arm_a_nb0.TabIndex = 200
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel5.Location = New System.Drawing.Point(141, 47)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(104, 35)
        Me.Panel5.TabIndex = 198
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel4.Location = New System.Drawing.Point(141, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(140, 40)
        Me.Panel4.TabIndex = 197
        '
        'c_anccos_arm_a_beta_ok
        '
        Me.c_anccos_arm_a_beta_ok.AutoSize = True
        Me.c_anccos_arm_a_beta_ok.Location = New System.Drawing.Point(22, 53)
        Me.c_anccos_arm_a_beta_ok.Name = "c_anccos_arm_a_beta_ok"
        Me.c_anccos_arm_a_beta_ok.Size = New System.Drawing.Size(50, 18)
        Me.c_anccos_arm_a_beta_ok.TabIndex = 132
        Me.c_anccos_arm_a_beta_ok.Text = "beta:"
        Me.c_anccos_arm_a_beta_ok.UseVisualStyleBackColor = True
        '
        'c_anccos_arm_a_alfa_ok
        '
        Me.c_anccos_arm_a_alfa_ok.AutoSize = True
        Me.c_anccos_arm_a_alfa_ok.Location = New System.Drawing.Point(22, 16)
        Me.c_anccos_arm_a_alfa_ok.Name = "c_anccos_arm_a_alfa_ok"
        Me.c_anccos_arm_a_alfa_ok.Size = New System.Drawing.Size(47, 18)
        Me.c_anccos_arm_a_alfa_ok.TabIndex = 131
        Me.c_anccos_arm_a_alfa_ok.Text = "alfa:"
        Me.c_anccos_arm_a_alfa_ok.UseVisualStyleBackColor = True
        '
        'c_anccos_arm_a_beta
        '
        Me.c_anccos_arm_a_beta.BackColor = System.Drawing.Color.Transparent
        Me.c_anccos_arm_a_beta.Location = New System.Drawing.Point(75, 52)
        Me.c_anccos_arm_a_beta.Name = "c_anccos_arm_a_beta"
        Me.c_anccos_arm_a_beta.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_a_beta.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_a_beta.Size = New System.Drawing.Size(40, 20)
        Me.c_anccos_arm_a_beta.TabIndex = 67
        '
        'c_anccos_arm_a_alfa
        '
        Me.c_anccos_arm_a_alfa.BackColor = System.Drawing.Color.Transparent
        Me.c_anccos_arm_a_alfa.Location = New System.Drawing.Point(75, 16)
        Me.c_anccos_arm_a_alfa.Name = "c_anccos_arm_a_alfa"
        Me.c_anccos_arm_a_alfa.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_a_alfa.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_a_alfa.Size = New System.Drawing.Size(40, 20)
        Me.c_anccos_arm_a_alfa.TabIndex = 66
        '
        'c_anccos_arm_a
        '
        Me.c_anccos_arm_a.AutoSize = True
        Me.c_anccos_arm_a.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_anccos_arm_a.Location = New System.Drawing.Point(11, 34)
        Me.c_anccos_arm_a.Name = "c_anccos_arm_a"
        Me.c_anccos_arm_a.Size = New System.Drawing.Size(167, 18)
        Me.c_anccos_arm_a.TabIndex = 196
        Me.c_anccos_arm_a.Text = "armatura longitudinale (a)"
        Me.c_anccos_arm_a.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Label19)
        Me.Panel13.Controls.Add(Me.Label18)
        Me.Panel13.Controls.Add(Me.Label13)
        Me.Panel13.Controls.Add(Me.Label14)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_d1)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_bw1)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_ds1)
        Me.Panel13.Controls.Add(Me.Label15)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_ps1)
        Me.Panel13.Controls.Add(Me.Label16)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_nb1)
        Me.Panel13.Controls.Add(Me.Label17)
        Me.Panel13.Controls.Add(Me.Label6)
        Me.Panel13.Controls.Add(Me.Label5)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_d0)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_bw0)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_ds0)
        Me.Panel13.Controls.Add(Me.Label9)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_ps0)
        Me.Panel13.Controls.Add(Me.Label1)
        Me.Panel13.Controls.Add(Me.c_anccos_arm_b_nb0)
        Me.Panel13.Controls.Add(Me.Label2)
        Me.Panel13.Enabled = False
        Me.Panel13.Location = New System.Drawing.Point(2, 310)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(321, 159)
        Me.Panel13.TabIndex = 195
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(223, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 14)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "d ="
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(128, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 14)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "bw ="
        '
        'c_anccos_arm_b_d0
        '
        Me.c_anccos_arm_b_d0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_b_d0.Location = New System.Drawing.Point(264, 50)
        Me.c_anccos_arm_b_d0.Name = "c_anccos_arm_b_d0"
        Me.c_anccos_arm_b_d0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_d0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_b_d0.Size = New System.Drawing.Size(48, 20)
        Me.c_anccos_arm_b_d0.TabIndex = 126
        '
        'c_anccos_arm_b_bw0
        '
        Me.c_anccos_arm_b_bw0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_b_bw0.Location = New System.Drawing.Point(169, 51)
        Me.c_anccos_arm_b_bw0.Name = "c_anccos_arm_b_bw0"
        Me.c_anccos_arm_b_bw0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_bw0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_b_bw0.Size = New System.Drawing.Size(48, 20)
        Me.c_anccos_arm_b_bw0.TabIndex = 125
        '
        'c_anccos_arm_b_ds0
        '
        Me.c_anccos_arm_b_ds0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_b_ds0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_anccos_arm_b_ds0.ForeColor = System.Drawing.Color.Black
        Me.c_anccos_arm_b_ds0.Location = New System.Drawing.Point(68, 50)
        Me.c_anccos_arm_b_ds0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_anccos_arm_b_ds0.Name = "c_anccos_arm_b_ds0"
        Me.c_anccos_arm_b_ds0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_ds0.NumIndiceUnita = 2
        Me.c_anccos_arm_b_ds0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Blocca
        Me.c_anccos_arm_b_ds0.Size = New System.Drawing.Size(52, 20)
        Me.c_anccos_arm_b_ds0.TabIndex = 124
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(4, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 14)
        Me.Label9.TabIndex = 123
        Me.Label9.Text = "diametro ="
        '
        'c_anccos_arm_b_ps0
        '
        Me.c_anccos_arm_b_ps0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_b_ps0.Location = New System.Drawing.Point(104, 23)
        Me.c_anccos_arm_b_ps0.Name = "c_anccos_arm_b_ps0"
        Me.c_anccos_arm_b_ps0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_ps0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_b_ps0.Size = New System.Drawing.Size(48, 20)
        Me.c_anccos_arm_b_ps0.TabIndex = 122
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(174, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 14)
        Me.Label1.TabIndex = 119
        Me.Label1.Text = "numero bracci ="
        '
        'c_anccos_arm_b_nb0
        '
        Me.c_anccos_arm_b_nb0.BackColor = System.Drawing.Color.Transparent
        Me.c_anccos_arm_b_nb0.Location = New System.Drawing.Point(282, 23)
        Me.c_anccos_arm_b_nb0.Name = "c_anccos_arm_b_nb0"
        Me.c_anccos_arm_b_nb0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_nb0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_b_nb0.Size = New System.Drawing.Size(30, 20)
        Me.c_anccos_arm_b_nb0.TabIndex = 121
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 14)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "passo staffe ="
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(13, 472)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(281, 24)
        Me.Label23.TabIndex = 194
        Me.Label23.Text = "(si verifica l'azione tagliante della costola sulla zona di ancoraggio;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con riferimento al " & _
            "cordolo definito dalle armature di fissaggio.)"
        '
        'c_anccos_arm_b
        '
        Me.c_anccos_arm_b.AutoSize = True
        Me.c_anccos_arm_b.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_anccos_arm_b.Location = New System.Drawing.Point(11, 286)
        Me.c_anccos_arm_b.Name = "c_anccos_arm_b"
        Me.c_anccos_arm_b.Size = New System.Drawing.Size(97, 18)
        Me.c_anccos_arm_b.TabIndex = 193
        Me.c_anccos_arm_b.Text = "staffatura (b)"
        Me.c_anccos_arm_b.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.White
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Location = New System.Drawing.Point(333, 287)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(289, 198)
        Me.Panel11.TabIndex = 192
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(334, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(289, 256)
        Me.Panel2.TabIndex = 182
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Location = New System.Drawing.Point(629, 17)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(107, 468)
        Me.Panel8.TabIndex = 191
        '
        'c_anccos
        '
        Me.c_anccos.AutoSize = True
        Me.c_anccos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_anccos.Location = New System.Drawing.Point(11, 10)
        Me.c_anccos.Name = "c_anccos"
        Me.c_anccos.Size = New System.Drawing.Size(252, 18)
        Me.c_anccos.TabIndex = 186
        Me.c_anccos.Text = "attiva Armatura per ANCORAGGIO costole"
        Me.c_anccos.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button1.Location = New System.Drawing.Point(659, 517)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 25)
        Me.Button1.TabIndex = 196
        Me.Button1.Text = "      Conferma"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(281, 14)
        Me.Label8.TabIndex = 203
        Me.Label8.Text = "MOMENTO ANTIORARIO (ribaltante)"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(281, 14)
        Me.Label10.TabIndex = 208
        Me.Label10.Text = "MOMENTO ORARIO"
        '
        'c_anccos_arm_a_db1
        '
        Me.c_anccos_arm_a_db1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_a_db1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_anccos_arm_a_db1.ForeColor = System.Drawing.Color.Black
        Me.c_anccos_arm_a_db1.Location = New System.Drawing.Point(253, 159)
        Me.c_anccos_arm_a_db1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_anccos_arm_a_db1.Name = "c_anccos_arm_a_db1"
        Me.c_anccos_arm_a_db1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_a_db1.NumIndiceUnita = 2
        Me.c_anccos_arm_a_db1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Blocca
        Me.c_anccos_arm_a_db1.Size = New System.Drawing.Size(52, 20)
        Me.c_anccos_arm_a_db1.TabIndex = 207
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(153, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 14)
        Me.Label11.TabIndex = 206
        Me.Label11.Text = "diametro barre ="
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 161)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(98, 14)
        Me.Label12.TabIndex = 204
        Me.Label12.Text = "numero barre ="
        '
        'c_anccos_arm_a_nb1
        '
        Me.c_anccos_arm_a_nb1.BackColor = System.Drawing.Color.Transparent
        Me.c_anccos_arm_a_nb1.Location = New System.Drawing.Point(110, 159)
        Me.c_anccos_arm_a_nb1.Name = "c_anccos_arm_a_nb1"
        Me.c_anccos_arm_a_nb1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_a_nb1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_a_nb1.Size = New System.Drawing.Size(30, 20)
        Me.c_anccos_arm_a_nb1.TabIndex = 205
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(223, 134)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 14)
        Me.Label13.TabIndex = 138
        Me.Label13.Text = "d ="
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(128, 134)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 14)
        Me.Label14.TabIndex = 137
        Me.Label14.Text = "bw ="
        '
        'c_anccos_arm_b_d1
        '
        Me.c_anccos_arm_b_d1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_b_d1.Location = New System.Drawing.Point(264, 131)
        Me.c_anccos_arm_b_d1.Name = "c_anccos_arm_b_d1"
        Me.c_anccos_arm_b_d1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_d1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_b_d1.Size = New System.Drawing.Size(48, 20)
        Me.c_anccos_arm_b_d1.TabIndex = 136
        '
        'c_anccos_arm_b_bw1
        '
        Me.c_anccos_arm_b_bw1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_b_bw1.Location = New System.Drawing.Point(169, 131)
        Me.c_anccos_arm_b_bw1.Name = "c_anccos_arm_b_bw1"
        Me.c_anccos_arm_b_bw1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_bw1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_b_bw1.Size = New System.Drawing.Size(48, 20)
        Me.c_anccos_arm_b_bw1.TabIndex = 135
        '
        'c_anccos_arm_b_ds1
        '
        Me.c_anccos_arm_b_ds1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_b_ds1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_anccos_arm_b_ds1.ForeColor = System.Drawing.Color.Black
        Me.c_anccos_arm_b_ds1.Location = New System.Drawing.Point(68, 131)
        Me.c_anccos_arm_b_ds1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_anccos_arm_b_ds1.Name = "c_anccos_arm_b_ds1"
        Me.c_anccos_arm_b_ds1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_ds1.NumIndiceUnita = 2
        Me.c_anccos_arm_b_ds1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Blocca
        Me.c_anccos_arm_b_ds1.Size = New System.Drawing.Size(52, 20)
        Me.c_anccos_arm_b_ds1.TabIndex = 134
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(4, 134)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 14)
        Me.Label15.TabIndex = 133
        Me.Label15.Text = "diametro ="
        '
        'c_anccos_arm_b_ps1
        '
        Me.c_anccos_arm_b_ps1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_anccos_arm_b_ps1.Location = New System.Drawing.Point(104, 104)
        Me.c_anccos_arm_b_ps1.Name = "c_anccos_arm_b_ps1"
        Me.c_anccos_arm_b_ps1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_ps1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_b_ps1.Size = New System.Drawing.Size(48, 20)
        Me.c_anccos_arm_b_ps1.TabIndex = 132
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(174, 106)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(98, 14)
        Me.Label16.TabIndex = 129
        Me.Label16.Text = "numero bracci ="
        '
        'c_anccos_arm_b_nb1
        '
        Me.c_anccos_arm_b_nb1.BackColor = System.Drawing.Color.Transparent
        Me.c_anccos_arm_b_nb1.Location = New System.Drawing.Point(282, 104)
        Me.c_anccos_arm_b_nb1.Name = "c_anccos_arm_b_nb1"
        Me.c_anccos_arm_b_nb1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        Me.c_anccos_arm_b_nb1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0)
        Me.c_anccos_arm_b_nb1.Size = New System.Drawing.Size(30, 20)
        Me.c_anccos_arm_b_nb1.TabIndex = 131
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(4, 106)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(98, 14)
        Me.Label17.TabIndex = 130
        Me.Label17.Text = "passo staffe ="
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(11, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(281, 14)
        Me.Label18.TabIndex = 204
        Me.Label18.Text = "MOMENTO ANTIORARIO (ribaltante)"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(11, 83)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(281, 14)
        Me.Label19.TabIndex = 209
        Me.Label19.Text = "MOMENTO ORARIO"
        '
        'Armatura_di_Fissaggio
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(744, 554)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel3)
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Armatura_di_Fissaggio"
        Me.ShowInTaskbar = False
        Me.Text = "Armatura di Fissaggio"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_b As System.Windows.Forms.CheckBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents c_anccos As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents c_anccos_arm_a As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents c_anccos_arm_a_alfa_ok As System.Windows.Forms.CheckBox
    Friend WithEvents c_anccos_arm_a_beta As MideVan.CtrNumero
    Friend WithEvents c_anccos_arm_a_alfa As MideVan.CtrNumero
    Friend WithEvents c_anccos_arm_a_beta_ok As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents c_anccos_arm_b_ds0 As MideVan.CtrNumero
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_b_ps0 As MideVan.CtrNumero
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_b_nb0 As MideVan.CtrNumero
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_a_db0 As MideVan.CtrNumero
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_a_nb0 As MideVan.CtrNumero
    Friend WithEvents c_anccos_arm_b_d0 As MideVan.CtrNumero
    Friend WithEvents c_anccos_arm_b_bw0 As MideVan.CtrNumero
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_a_db1 As MideVan.CtrNumero
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_a_nb1 As MideVan.CtrNumero
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_b_d1 As MideVan.CtrNumero
    Friend WithEvents c_anccos_arm_b_bw1 As MideVan.CtrNumero
    Friend WithEvents c_anccos_arm_b_ds1 As MideVan.CtrNumero
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_b_ps1 As MideVan.CtrNumero
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents c_anccos_arm_b_nb1 As MideVan.CtrNumero
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
