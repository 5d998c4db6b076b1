<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArmaturaTrasversale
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
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArmaturaTrasversale))
        Me.c_nbracci = New MideVan.CtrNumero()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Cb_staffe_si = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cb_tratto_S = New System.Windows.Forms.ComboBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.c_alt_tratto_S = New MideVan.CtrNumero()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.c_phi = New MideVan.CtrNumero()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_passo = New MideVan.CtrNumero()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_incl_cls = New MideVan.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_incl_stf = New MideVan.CtrNumero()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Cb_armTrasv_si = New System.Windows.Forms.CheckBox()
        Me.Panel2T = New System.Windows.Forms.Panel()
        Me.Panel1_T = New System.Windows.Forms.Panel()
        Me.bt_conci_elim = New System.Windows.Forms.Button()
        Me.bt_conci_agg = New System.Windows.Forms.Button()
        Me.c_alt_tratto = New MideVan.CtrNumero()
        Me.cb_tratto = New System.Windows.Forms.ComboBox()
        Me.c_coprif = New MideVan.CtrNumero()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5T = New System.Windows.Forms.Label()
        Me.Panel4T = New System.Windows.Forms.Panel()
        Me.Label4T = New System.Windows.Forms.Label()
        Me.Panel3T = New System.Windows.Forms.Panel()
        Me.c_v_diam = New MideVan.CtrNumero()
        Me.Label1T = New System.Windows.Forms.Label()
        Me.c_v_passo = New MideVan.CtrNumero()
        Me.Label3T = New System.Windows.Forms.Label()
        Me.c_m_diam = New MideVan.CtrNumero()
        Me.Label9T = New System.Windows.Forms.Label()
        Me.c_m_passo = New MideVan.CtrNumero()
        Me.Label2T = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.c_intcls_sb = New System.Windows.Forms.CheckBox()
        Me.c_intcls_bi = New MideVan.CtrNumero()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.c_intcls_cc = New MideVan.CtrNumero()
        Me.c_intcls_mc = New MideVan.CtrNumero()
        Me.c_intcls_ct = New MideVan.CtrNumero()
        Me.c_intcls_mt = New MideVan.CtrNumero()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Cb_intcls_si = New System.Windows.Forms.CheckBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.bt_auto = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Cb_atfon_si = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.c_atfon_diam1 = New MideVan.CtrNumero()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.c_atfon_pasS1 = New MideVan.CtrNumero()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.c_atfon_numB1 = New MideVan.CtrNumero()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.c_atfon_diam0 = New MideVan.CtrNumero()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.c_atfon_pasS0 = New MideVan.CtrNumero()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.c_atfon_numB0 = New MideVan.CtrNumero()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel1_T.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_nbracci
        '
        Me.c_nbracci.BackColor = System.Drawing.Color.Transparent
        Me.c_nbracci.Location = New System.Drawing.Point(111, 20)
        Me.c_nbracci.Name = "c_nbracci"
        Me.c_nbracci.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_nbracci.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_nbracci.Size = New System.Drawing.Size(30, 20)
        Me.c_nbracci.TabIndex = 63
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(313, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(198, 144)
        Me.Panel2.TabIndex = 182
        '
        'Cb_staffe_si
        '
        Me.Cb_staffe_si.AutoSize = True
        Me.Cb_staffe_si.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb_staffe_si.Location = New System.Drawing.Point(11, 10)
        Me.Cb_staffe_si.Name = "Cb_staffe_si"
        Me.Cb_staffe_si.Size = New System.Drawing.Size(208, 18)
        Me.Cb_staffe_si.TabIndex = 186
        Me.Cb_staffe_si.Text = "attiva Staffe per Verifica a TAGLIO"
        Me.Cb_staffe_si.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button1.Location = New System.Drawing.Point(534, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 25)
        Me.Button1.TabIndex = 185
        Me.Button1.Text = "      Conferma"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cb_tratto_S)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.c_alt_tratto_S)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.c_phi)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.c_passo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.c_nbracci)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(2, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(308, 97)
        Me.Panel1.TabIndex = 183
        '
        'cb_tratto_S
        '
        Me.cb_tratto_S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_tratto_S.FormattingEnabled = True
        Me.cb_tratto_S.Location = New System.Drawing.Point(191, 44)
        Me.cb_tratto_S.Name = "cb_tratto_S"
        Me.cb_tratto_S.Size = New System.Drawing.Size(49, 22)
        Me.cb_tratto_S.TabIndex = 135
        '
        'Panel7
        '
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.Location = New System.Drawing.Point(164, 10)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(20, 78)
        Me.Panel7.TabIndex = 141
        '
        'c_alt_tratto_S
        '
        Me.c_alt_tratto_S.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_alt_tratto_S.Location = New System.Drawing.Point(242, 45)
        Me.c_alt_tratto_S.Name = "c_alt_tratto_S"
        Me.c_alt_tratto_S.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_alt_tratto_S.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_alt_tratto_S.Size = New System.Drawing.Size(54, 20)
        Me.c_alt_tratto_S.TabIndex = 136
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(242, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 12)
        Me.Label13.TabIndex = 140
        Me.Label13.Text = "altezza"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button3.Location = New System.Drawing.Point(190, 67)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 25)
        Me.Button3.TabIndex = 137
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button2.Location = New System.Drawing.Point(215, 67)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 25)
        Me.Button2.TabIndex = 138
        Me.Button2.UseVisualStyleBackColor = False
        '
        'c_phi
        '
        Me.c_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_phi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_phi.ForeColor = System.Drawing.Color.Black
        Me.c_phi.Location = New System.Drawing.Point(111, 58)
        Me.c_phi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_phi.Name = "c_phi"
        Me.c_phi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_phi.NumIndiceUnita = 2
        Me.c_phi.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_phi.Size = New System.Drawing.Size(52, 20)
        Me.c_phi.TabIndex = 118
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(11, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 14)
        Me.Label9.TabIndex = 117
        Me.Label9.Text = "diametro staffe ="
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(192, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 12)
        Me.Label8.TabIndex = 139
        Me.Label8.Text = "tratto n°"
        '
        'c_passo
        '
        Me.c_passo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_passo.Location = New System.Drawing.Point(111, 39)
        Me.c_passo.Name = "c_passo"
        Me.c_passo.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_passo.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_passo.Size = New System.Drawing.Size(48, 20)
        Me.c_passo.TabIndex = 64
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "numero bracci ="
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "passo staffe ="
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(256, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 12)
        Me.Label7.TabIndex = 115
        Me.Label7.Text = "( 0° = orizzontale )"
        Me.Label7.Visible = False
        '
        'c_incl_cls
        '
        Me.c_incl_cls.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_incl_cls.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_incl_cls.Location = New System.Drawing.Point(201, 28)
        Me.c_incl_cls.Margin = New System.Windows.Forms.Padding(4)
        Me.c_incl_cls.Name = "c_incl_cls"
        Me.c_incl_cls.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.angolo, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_incl_cls.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_incl_cls.Size = New System.Drawing.Size(37, 20)
        Me.c_incl_cls.TabIndex = 113
        Me.c_incl_cls.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(95, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 14)
        Me.Label5.TabIndex = 112
        Me.Label5.Text = "inclinazione staffe ="
        Me.Label5.Visible = False
        '
        'c_incl_stf
        '
        Me.c_incl_stf.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_incl_stf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_incl_stf.Location = New System.Drawing.Point(201, 9)
        Me.c_incl_stf.Margin = New System.Windows.Forms.Padding(4)
        Me.c_incl_stf.Name = "c_incl_stf"
        Me.c_incl_stf.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.angolo, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_incl_stf.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_incl_stf.Size = New System.Drawing.Size(37, 20)
        Me.c_incl_stf.TabIndex = 111
        Me.c_incl_stf.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(255, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "(1<=cotg(incl)°<=2.5)  [45°-/-21.81°]"
        Me.Label4.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(83, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 14)
        Me.Label6.TabIndex = 114
        Me.Label6.Text = "inclinazione bielle cls ="
        Me.Label6.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(268, 24)
        Me.Label3.TabIndex = 187
        Me.Label3.Text = "(la verifica a taglio viene comunque eseguita verificando il cls;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "QUI si attivano le eventuali" & _
    " staffe per i contrafforti.)"
        '
        'Cb_armTrasv_si
        '
        Me.Cb_armTrasv_si.AutoSize = True
        Me.Cb_armTrasv_si.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb_armTrasv_si.Location = New System.Drawing.Point(11, 10)
        Me.Cb_armTrasv_si.Name = "Cb_armTrasv_si"
        Me.Cb_armTrasv_si.Size = New System.Drawing.Size(333, 18)
        Me.Cb_armTrasv_si.TabIndex = 193
        Me.Cb_armTrasv_si.Text = "attiva arm. longitudinale per verifica flessionale estremi"
        Me.Cb_armTrasv_si.UseVisualStyleBackColor = True
        '
        'Panel2T
        '
        Me.Panel2T.BackColor = System.Drawing.Color.White
        Me.Panel2T.BackgroundImage = CType(resources.GetObject("Panel2T.BackgroundImage"), System.Drawing.Image)
        Me.Panel2T.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2T.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2T.Location = New System.Drawing.Point(513, 4)
        Me.Panel2T.Name = "Panel2T"
        Me.Panel2T.Size = New System.Drawing.Size(103, 182)
        Me.Panel2T.TabIndex = 190
        '
        'Panel1_T
        '
        Me.Panel1_T.Controls.Add(Me.bt_conci_elim)
        Me.Panel1_T.Controls.Add(Me.bt_conci_agg)
        Me.Panel1_T.Controls.Add(Me.c_alt_tratto)
        Me.Panel1_T.Controls.Add(Me.cb_tratto)
        Me.Panel1_T.Controls.Add(Me.c_coprif)
        Me.Panel1_T.Controls.Add(Me.Label10)
        Me.Panel1_T.Controls.Add(Me.Label5T)
        Me.Panel1_T.Controls.Add(Me.Panel4T)
        Me.Panel1_T.Controls.Add(Me.Label4T)
        Me.Panel1_T.Controls.Add(Me.Panel3T)
        Me.Panel1_T.Controls.Add(Me.c_v_diam)
        Me.Panel1_T.Controls.Add(Me.Label1T)
        Me.Panel1_T.Controls.Add(Me.c_v_passo)
        Me.Panel1_T.Controls.Add(Me.Label3T)
        Me.Panel1_T.Controls.Add(Me.c_m_diam)
        Me.Panel1_T.Controls.Add(Me.Label9T)
        Me.Panel1_T.Controls.Add(Me.c_m_passo)
        Me.Panel1_T.Controls.Add(Me.Label2T)
        Me.Panel1_T.Controls.Add(Me.Label11)
        Me.Panel1_T.Controls.Add(Me.Panel6)
        Me.Panel1_T.Controls.Add(Me.Label12)
        Me.Panel1_T.Enabled = False
        Me.Panel1_T.Location = New System.Drawing.Point(11, 34)
        Me.Panel1_T.Name = "Panel1_T"
        Me.Panel1_T.Size = New System.Drawing.Size(296, 156)
        Me.Panel1_T.TabIndex = 191
        '
        'bt_conci_elim
        '
        Me.bt_conci_elim.BackColor = System.Drawing.SystemColors.Control
        Me.bt_conci_elim.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_conci_elim.Image = CType(resources.GetObject("bt_conci_elim.Image"), System.Drawing.Image)
        Me.bt_conci_elim.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_conci_elim.Location = New System.Drawing.Point(206, 78)
        Me.bt_conci_elim.Name = "bt_conci_elim"
        Me.bt_conci_elim.Size = New System.Drawing.Size(25, 25)
        Me.bt_conci_elim.TabIndex = 131
        Me.bt_conci_elim.UseVisualStyleBackColor = False
        '
        'bt_conci_agg
        '
        Me.bt_conci_agg.BackColor = System.Drawing.SystemColors.Control
        Me.bt_conci_agg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_conci_agg.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_conci_agg.Image = CType(resources.GetObject("bt_conci_agg.Image"), System.Drawing.Image)
        Me.bt_conci_agg.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_conci_agg.Location = New System.Drawing.Point(181, 78)
        Me.bt_conci_agg.Name = "bt_conci_agg"
        Me.bt_conci_agg.Size = New System.Drawing.Size(25, 25)
        Me.bt_conci_agg.TabIndex = 130
        Me.bt_conci_agg.UseVisualStyleBackColor = False
        '
        'c_alt_tratto
        '
        Me.c_alt_tratto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_alt_tratto.Location = New System.Drawing.Point(233, 56)
        Me.c_alt_tratto.Name = "c_alt_tratto"
        Me.c_alt_tratto.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_alt_tratto.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_alt_tratto.Size = New System.Drawing.Size(54, 20)
        Me.c_alt_tratto.TabIndex = 129
        '
        'cb_tratto
        '
        Me.cb_tratto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_tratto.FormattingEnabled = True
        Me.cb_tratto.Location = New System.Drawing.Point(182, 55)
        Me.cb_tratto.Name = "cb_tratto"
        Me.cb_tratto.Size = New System.Drawing.Size(49, 22)
        Me.cb_tratto.TabIndex = 128
        '
        'c_coprif
        '
        Me.c_coprif.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_coprif.Location = New System.Drawing.Point(67, 125)
        Me.c_coprif.Name = "c_coprif"
        Me.c_coprif.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_coprif.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_coprif.Size = New System.Drawing.Size(48, 20)
        Me.c_coprif.TabIndex = 127
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 14)
        Me.Label10.TabIndex = 126
        Me.Label10.Text = "copriferro ="
        '
        'Label5T
        '
        Me.Label5T.AutoSize = True
        Me.Label5T.BackColor = System.Drawing.Color.Transparent
        Me.Label5T.Location = New System.Drawing.Point(122, 63)
        Me.Label5T.Name = "Label5T"
        Me.Label5T.Size = New System.Drawing.Size(42, 14)
        Me.Label5T.TabIndex = 125
        Me.Label5T.Text = "[monte]"
        '
        'Panel4T
        '
        Me.Panel4T.BackColor = System.Drawing.Color.Red
        Me.Panel4T.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4T.Location = New System.Drawing.Point(125, 80)
        Me.Panel4T.Name = "Panel4T"
        Me.Panel4T.Size = New System.Drawing.Size(20, 20)
        Me.Panel4T.TabIndex = 124
        '
        'Label4T
        '
        Me.Label4T.AutoSize = True
        Me.Label4T.BackColor = System.Drawing.Color.Transparent
        Me.Label4T.Location = New System.Drawing.Point(122, 18)
        Me.Label4T.Name = "Label4T"
        Me.Label4T.Size = New System.Drawing.Size(35, 14)
        Me.Label4T.TabIndex = 123
        Me.Label4T.Text = "[valle]"
        '
        'Panel3T
        '
        Me.Panel3T.BackColor = System.Drawing.Color.Blue
        Me.Panel3T.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3T.Location = New System.Drawing.Point(125, 35)
        Me.Panel3T.Name = "Panel3T"
        Me.Panel3T.Size = New System.Drawing.Size(20, 20)
        Me.Panel3T.TabIndex = 0
        '
        'c_v_diam
        '
        Me.c_v_diam.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_v_diam.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_v_diam.ForeColor = System.Drawing.Color.Black
        Me.c_v_diam.Location = New System.Drawing.Point(67, 38)
        Me.c_v_diam.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_v_diam.Name = "c_v_diam"
        Me.c_v_diam.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_v_diam.NumIndiceUnita = 2
        Me.c_v_diam.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_v_diam.Size = New System.Drawing.Size(52, 20)
        Me.c_v_diam.TabIndex = 122
        '
        'Label1T
        '
        Me.Label1T.BackColor = System.Drawing.Color.Transparent
        Me.Label1T.Location = New System.Drawing.Point(3, 42)
        Me.Label1T.Name = "Label1T"
        Me.Label1T.Size = New System.Drawing.Size(62, 14)
        Me.Label1T.TabIndex = 121
        Me.Label1T.Text = "diametro ="
        '
        'c_v_passo
        '
        Me.c_v_passo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_v_passo.Location = New System.Drawing.Point(67, 19)
        Me.c_v_passo.Name = "c_v_passo"
        Me.c_v_passo.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_v_passo.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_v_passo.Size = New System.Drawing.Size(48, 20)
        Me.c_v_passo.TabIndex = 120
        '
        'Label3T
        '
        Me.Label3T.Location = New System.Drawing.Point(3, 22)
        Me.Label3T.Name = "Label3T"
        Me.Label3T.Size = New System.Drawing.Size(62, 14)
        Me.Label3T.TabIndex = 119
        Me.Label3T.Text = "passo ="
        '
        'c_m_diam
        '
        Me.c_m_diam.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_m_diam.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_m_diam.ForeColor = System.Drawing.Color.Black
        Me.c_m_diam.Location = New System.Drawing.Point(67, 83)
        Me.c_m_diam.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_m_diam.Name = "c_m_diam"
        Me.c_m_diam.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_m_diam.NumIndiceUnita = 2
        Me.c_m_diam.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_m_diam.Size = New System.Drawing.Size(52, 20)
        Me.c_m_diam.TabIndex = 118
        '
        'Label9T
        '
        Me.Label9T.BackColor = System.Drawing.Color.Transparent
        Me.Label9T.Location = New System.Drawing.Point(3, 86)
        Me.Label9T.Name = "Label9T"
        Me.Label9T.Size = New System.Drawing.Size(62, 14)
        Me.Label9T.TabIndex = 117
        Me.Label9T.Text = "diametro ="
        '
        'c_m_passo
        '
        Me.c_m_passo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_m_passo.Location = New System.Drawing.Point(67, 65)
        Me.c_m_passo.Name = "c_m_passo"
        Me.c_m_passo.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_m_passo.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_m_passo.Size = New System.Drawing.Size(48, 20)
        Me.c_m_passo.TabIndex = 64
        '
        'Label2T
        '
        Me.Label2T.Location = New System.Drawing.Point(3, 67)
        Me.Label2T.Name = "Label2T"
        Me.Label2T.Size = New System.Drawing.Size(62, 14)
        Me.Label2T.TabIndex = 3
        Me.Label2T.Text = "passo ="
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(183, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 12)
        Me.Label11.TabIndex = 132
        Me.Label11.Text = "tratto n°"
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.Location = New System.Drawing.Point(157, 11)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(20, 107)
        Me.Panel6.TabIndex = 134
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(234, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 12)
        Me.Label12.TabIndex = 133
        Me.Label12.Text = "altezza"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel13)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Cb_intcls_si)
        Me.Panel3.Controls.Add(Me.Panel11)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.Cb_staffe_si)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(622, 330)
        Me.Panel3.TabIndex = 194
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.c_intcls_sb)
        Me.Panel13.Controls.Add(Me.c_intcls_bi)
        Me.Panel13.Controls.Add(Me.Label25)
        Me.Panel13.Controls.Add(Me.Label24)
        Me.Panel13.Controls.Add(Me.c_intcls_cc)
        Me.Panel13.Controls.Add(Me.c_intcls_mc)
        Me.Panel13.Controls.Add(Me.c_intcls_ct)
        Me.Panel13.Controls.Add(Me.c_intcls_mt)
        Me.Panel13.Controls.Add(Me.Label29)
        Me.Panel13.Controls.Add(Me.Label28)
        Me.Panel13.Controls.Add(Me.Label27)
        Me.Panel13.Controls.Add(Me.Label26)
        Me.Panel13.Enabled = False
        Me.Panel13.Location = New System.Drawing.Point(2, 203)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(308, 89)
        Me.Panel13.TabIndex = 195
        '
        'c_intcls_sb
        '
        Me.c_intcls_sb.AutoSize = True
        Me.c_intcls_sb.Location = New System.Drawing.Point(20, 65)
        Me.c_intcls_sb.Name = "c_intcls_sb"
        Me.c_intcls_sb.Size = New System.Drawing.Size(182, 18)
        Me.c_intcls_sb.TabIndex = 131
        Me.c_intcls_sb.Text = "Larghezza totale dell'interfaccia:"
        Me.c_intcls_sb.UseVisualStyleBackColor = True
        '
        'c_intcls_bi
        '
        Me.c_intcls_bi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_intcls_bi.Location = New System.Drawing.Point(222, 63)
        Me.c_intcls_bi.Name = "c_intcls_bi"
        Me.c_intcls_bi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_intcls_bi.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_intcls_bi.Size = New System.Drawing.Size(54, 20)
        Me.c_intcls_bi.TabIndex = 130
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(166, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(134, 26)
        Me.Label25.TabIndex = 69
        Me.Label25.Text = "coefficienti di scabrezza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sigma_n di trazione"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(7, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(134, 26)
        Me.Label24.TabIndex = 68
        Me.Label24.Text = "coefficienti di scabrezza" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sigma_n di compressione"
        '
        'c_intcls_cc
        '
        Me.c_intcls_cc.BackColor = System.Drawing.Color.Transparent
        Me.c_intcls_cc.Location = New System.Drawing.Point(28, 38)
        Me.c_intcls_cc.Name = "c_intcls_cc"
        Me.c_intcls_cc.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_intcls_cc.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrSmart, 2, 6, (-2), 0)
        Me.c_intcls_cc.Size = New System.Drawing.Size(40, 20)
        Me.c_intcls_cc.TabIndex = 67
        '
        'c_intcls_mc
        '
        Me.c_intcls_mc.BackColor = System.Drawing.Color.Transparent
        Me.c_intcls_mc.Location = New System.Drawing.Point(96, 38)
        Me.c_intcls_mc.Name = "c_intcls_mc"
        Me.c_intcls_mc.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_intcls_mc.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrSmart, 2, 6, (-2), 0)
        Me.c_intcls_mc.Size = New System.Drawing.Size(40, 20)
        Me.c_intcls_mc.TabIndex = 66
        '
        'c_intcls_ct
        '
        Me.c_intcls_ct.BackColor = System.Drawing.Color.Transparent
        Me.c_intcls_ct.Location = New System.Drawing.Point(182, 38)
        Me.c_intcls_ct.Name = "c_intcls_ct"
        Me.c_intcls_ct.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_intcls_ct.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrSmart, 2, 6, (-2), 0)
        Me.c_intcls_ct.Size = New System.Drawing.Size(40, 20)
        Me.c_intcls_ct.TabIndex = 65
        '
        'c_intcls_mt
        '
        Me.c_intcls_mt.BackColor = System.Drawing.Color.Transparent
        Me.c_intcls_mt.Location = New System.Drawing.Point(251, 38)
        Me.c_intcls_mt.Name = "c_intcls_mt"
        Me.c_intcls_mt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_intcls_mt.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ArrSmart, 2, 6, (-2), 0)
        Me.c_intcls_mt.Size = New System.Drawing.Size(40, 20)
        Me.c_intcls_mt.TabIndex = 64
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(228, 40)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 14)
        Me.Label29.TabIndex = 73
        Me.Label29.Text = "mu"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(73, 40)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 14)
        Me.Label28.TabIndex = 72
        Me.Label28.Text = "mu"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(167, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(18, 14)
        Me.Label27.TabIndex = 71
        Me.Label27.Text = "c"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(13, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 14)
        Me.Label26.TabIndex = 70
        Me.Label26.Text = "c"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(13, 297)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(285, 24)
        Me.Label23.TabIndex = 194
        Me.Label23.Text = "(si verifica l'azione tagliante tra calcestruzzi gettati in tempi diversi;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "con riferimento all" & _
    "a superficie tra il pannello ed i contrafforti.)"
        '
        'Cb_intcls_si
        '
        Me.Cb_intcls_si.AutoSize = True
        Me.Cb_intcls_si.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb_intcls_si.Location = New System.Drawing.Point(11, 181)
        Me.Cb_intcls_si.Name = "Cb_intcls_si"
        Me.Cb_intcls_si.Size = New System.Drawing.Size(169, 18)
        Me.Cb_intcls_si.TabIndex = 193
        Me.Cb_intcls_si.Text = "verifica interfaccia tra CLS"
        Me.Cb_intcls_si.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.White
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Location = New System.Drawing.Point(313, 182)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(198, 144)
        Me.Panel11.TabIndex = 192
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Location = New System.Drawing.Point(514, 16)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(103, 182)
        Me.Panel8.TabIndex = 191
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Cb_armTrasv_si)
        Me.Panel4.Controls.Add(Me.Panel1_T)
        Me.Panel4.Controls.Add(Me.Panel2T)
        Me.Panel4.Location = New System.Drawing.Point(3, 339)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(622, 192)
        Me.Panel4.TabIndex = 195
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Location = New System.Drawing.Point(311, 42)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(198, 144)
        Me.Panel5.TabIndex = 194
        '
        'bt_auto
        '
        Me.bt_auto.BackColor = System.Drawing.SystemColors.Control
        Me.bt_auto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_auto.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_auto.Image = CType(resources.GetObject("bt_auto.Image"), System.Drawing.Image)
        Me.bt_auto.Location = New System.Drawing.Point(5, 17)
        Me.bt_auto.Name = "bt_auto"
        Me.bt_auto.Size = New System.Drawing.Size(25, 25)
        Me.bt_auto.TabIndex = 196
        Me.bt_auto.UseVisualStyleBackColor = False
        Me.bt_auto.Visible = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Lavender
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Controls.Add(Me.Cb_atfon_si)
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.Panel12)
        Me.Panel9.Location = New System.Drawing.Point(3, 537)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(622, 192)
        Me.Panel9.TabIndex = 197
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.BackgroundImage = CType(resources.GetObject("Panel10.BackgroundImage"), System.Drawing.Image)
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Location = New System.Drawing.Point(313, 30)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(304, 156)
        Me.Panel10.TabIndex = 182
        '
        'Cb_atfon_si
        '
        Me.Cb_atfon_si.AutoSize = True
        Me.Cb_atfon_si.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb_atfon_si.Location = New System.Drawing.Point(11, 10)
        Me.Cb_atfon_si.Name = "Cb_atfon_si"
        Me.Cb_atfon_si.Size = New System.Drawing.Size(308, 18)
        Me.Cb_atfon_si.TabIndex = 186
        Me.Cb_atfon_si.Text = "attiva armatura a TAGLIO per verifica in FONDAZIONE"
        Me.Cb_atfon_si.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 150)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(283, 24)
        Me.Label14.TabIndex = 187
        Me.Label14.Text = "(la verifica prescinde dal tipo di armatura effettivamente disposta;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "QUI si definisce la quantità di arm" & _
    "atura PER MODULO.)"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label22)
        Me.Panel12.Controls.Add(Me.Label21)
        Me.Panel12.Controls.Add(Me.c_atfon_diam1)
        Me.Panel12.Controls.Add(Me.Label15)
        Me.Panel12.Controls.Add(Me.c_atfon_pasS1)
        Me.Panel12.Controls.Add(Me.Label17)
        Me.Panel12.Controls.Add(Me.c_atfon_numB1)
        Me.Panel12.Controls.Add(Me.Label20)
        Me.Panel12.Controls.Add(Me.c_atfon_diam0)
        Me.Panel12.Controls.Add(Me.Label16)
        Me.Panel12.Controls.Add(Me.c_atfon_pasS0)
        Me.Panel12.Controls.Add(Me.Label18)
        Me.Panel12.Controls.Add(Me.c_atfon_numB0)
        Me.Panel12.Controls.Add(Me.Label19)
        Me.Panel12.Enabled = False
        Me.Panel12.Location = New System.Drawing.Point(0, 42)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(308, 97)
        Me.Panel12.TabIndex = 183
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(161, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 14)
        Me.Label22.TabIndex = 126
        Me.Label22.Text = "Mensola di MONTE"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(12, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 14)
        Me.Label21.TabIndex = 125
        Me.Label21.Text = "Mensola di VALLE"
        '
        'c_atfon_diam1
        '
        Me.c_atfon_diam1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_atfon_diam1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_atfon_diam1.ForeColor = System.Drawing.Color.Black
        Me.c_atfon_diam1.Location = New System.Drawing.Point(252, 66)
        Me.c_atfon_diam1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_atfon_diam1.Name = "c_atfon_diam1"
        Me.c_atfon_diam1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_atfon_diam1.NumIndiceUnita = 2
        Me.c_atfon_diam1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_atfon_diam1.Size = New System.Drawing.Size(52, 20)
        Me.c_atfon_diam1.TabIndex = 124
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(156, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, 14)
        Me.Label15.TabIndex = 123
        Me.Label15.Text = "diametro arm. ="
        '
        'c_atfon_pasS1
        '
        Me.c_atfon_pasS1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_atfon_pasS1.Location = New System.Drawing.Point(252, 48)
        Me.c_atfon_pasS1.Name = "c_atfon_pasS1"
        Me.c_atfon_pasS1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_atfon_pasS1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_atfon_pasS1.Size = New System.Drawing.Size(48, 20)
        Me.c_atfon_pasS1.TabIndex = 122
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(156, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 14)
        Me.Label17.TabIndex = 119
        Me.Label17.Text = "numero bracci ="
        '
        'c_atfon_numB1
        '
        Me.c_atfon_numB1.BackColor = System.Drawing.Color.Transparent
        Me.c_atfon_numB1.Location = New System.Drawing.Point(252, 28)
        Me.c_atfon_numB1.Name = "c_atfon_numB1"
        Me.c_atfon_numB1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_atfon_numB1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_atfon_numB1.Size = New System.Drawing.Size(30, 20)
        Me.c_atfon_numB1.TabIndex = 121
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(156, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(98, 14)
        Me.Label20.TabIndex = 120
        Me.Label20.Text = "passo arm. ="
        '
        'c_atfon_diam0
        '
        Me.c_atfon_diam0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_atfon_diam0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_atfon_diam0.ForeColor = System.Drawing.Color.Black
        Me.c_atfon_diam0.Location = New System.Drawing.Point(98, 66)
        Me.c_atfon_diam0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_atfon_diam0.Name = "c_atfon_diam0"
        Me.c_atfon_diam0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_atfon_diam0.NumIndiceUnita = 2
        Me.c_atfon_diam0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_atfon_diam0.Size = New System.Drawing.Size(52, 20)
        Me.c_atfon_diam0.TabIndex = 118
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(8, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 14)
        Me.Label16.TabIndex = 117
        Me.Label16.Text = "diametro arm. ="
        '
        'c_atfon_pasS0
        '
        Me.c_atfon_pasS0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.c_atfon_pasS0.Location = New System.Drawing.Point(98, 46)
        Me.c_atfon_pasS0.Name = "c_atfon_pasS0"
        Me.c_atfon_pasS0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_atfon_pasS0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_atfon_pasS0.Size = New System.Drawing.Size(48, 20)
        Me.c_atfon_pasS0.TabIndex = 64
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 14)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "numero bracci ="
        '
        'c_atfon_numB0
        '
        Me.c_atfon_numB0.BackColor = System.Drawing.Color.Transparent
        Me.c_atfon_numB0.Location = New System.Drawing.Point(98, 26)
        Me.c_atfon_numB0.Name = "c_atfon_numB0"
        Me.c_atfon_numB0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.generica, 1.0R)
        Me.c_atfon_numB0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.solo_interi, 2, 6, (-2), 0)
        Me.c_atfon_numB0.Size = New System.Drawing.Size(30, 20)
        Me.c_atfon_numB0.TabIndex = 63
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 14)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "passo arm. ="
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel9)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel14)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(628, 811)
        Me.FlowLayoutPanel1.TabIndex = 198
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.bt_auto)
        Me.Panel14.Controls.Add(Me.c_incl_stf)
        Me.Panel14.Controls.Add(Me.Button1)
        Me.Panel14.Controls.Add(Me.Label4)
        Me.Panel14.Controls.Add(Me.Label7)
        Me.Panel14.Controls.Add(Me.Label6)
        Me.Panel14.Controls.Add(Me.Label5)
        Me.Panel14.Controls.Add(Me.c_incl_cls)
        Me.Panel14.Location = New System.Drawing.Point(3, 735)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(620, 68)
        Me.Panel14.TabIndex = 198
        '
        'ArmaturaTrasversale
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(628, 811)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ArmaturaTrasversale"
        Me.ShowInTaskbar = False
        Me.Text = "Armatura Longitudinale e Staffe"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel1_T.ResumeLayout(False)
        Me.Panel1_T.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_nbracci As MideVan.CtrNumero
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Cb_staffe_si As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_passo As MideVan.CtrNumero
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_incl_cls As MideVan.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_incl_stf As MideVan.CtrNumero
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_phi As MideVan.CtrNumero
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Cb_armTrasv_si As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2T As System.Windows.Forms.Panel
    Friend WithEvents Panel1_T As System.Windows.Forms.Panel
    Friend WithEvents Label5T As System.Windows.Forms.Label
    Friend WithEvents Panel4T As System.Windows.Forms.Panel
    Friend WithEvents Label4T As System.Windows.Forms.Label
    Friend WithEvents Panel3T As System.Windows.Forms.Panel
    Friend WithEvents c_v_diam As MideVan.CtrNumero
    Friend WithEvents Label1T As System.Windows.Forms.Label
    Friend WithEvents c_v_passo As MideVan.CtrNumero
    Friend WithEvents Label3T As System.Windows.Forms.Label
    Friend WithEvents c_m_diam As MideVan.CtrNumero
    Friend WithEvents Label9T As System.Windows.Forms.Label
    Friend WithEvents c_m_passo As MideVan.CtrNumero
    Friend WithEvents Label2T As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents c_coprif As MideVan.CtrNumero
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_alt_tratto As MideVan.CtrNumero
    Friend WithEvents cb_tratto As System.Windows.Forms.ComboBox
    Friend WithEvents bt_conci_elim As System.Windows.Forms.Button
    Friend WithEvents bt_conci_agg As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents c_alt_tratto_S As MideVan.CtrNumero
    Friend WithEvents cb_tratto_S As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents bt_auto As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Cb_atfon_si As System.Windows.Forms.CheckBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents c_atfon_diam0 As MideVan.CtrNumero
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents c_atfon_pasS0 As MideVan.CtrNumero
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents c_atfon_numB0 As MideVan.CtrNumero
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents c_atfon_diam1 As MideVan.CtrNumero
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents c_atfon_pasS1 As MideVan.CtrNumero
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents c_atfon_numB1 As MideVan.CtrNumero
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Cb_intcls_si As System.Windows.Forms.CheckBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents c_intcls_cc As MideVan.CtrNumero
    Friend WithEvents c_intcls_mc As MideVan.CtrNumero
    Friend WithEvents c_intcls_ct As MideVan.CtrNumero
    Friend WithEvents c_intcls_mt As MideVan.CtrNumero
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents c_intcls_sb As System.Windows.Forms.CheckBox
    Friend WithEvents c_intcls_bi As MideVan.CtrNumero
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
End Class
