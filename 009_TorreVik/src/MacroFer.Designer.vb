<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroFer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MacroFer))
        Me.tb_2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CtrNumero3 = New MideVan.CtrNumero()
        Me.CtrNumero2 = New MideVan.CtrNumero()
        Me.CtrNumero1 = New MideVan.CtrNumero()
        Me.c_0_ter_phi = New MideVan.CtrNumero()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.CtrNumero4 = New MideVan.CtrNumero()
        Me.CtrNumero5 = New MideVan.CtrNumero()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tb_1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.CtrNumero17 = New MideVan.CtrNumero()
        Me.CtrNumero14 = New MideVan.CtrNumero()
        Me.CtrNumero12 = New MideVan.CtrNumero()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.tb_3 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.CtrNumero22 = New MideVan.CtrNumero()
        Me.CtrNumero23 = New MideVan.CtrNumero()
        Me.CtrNumero24 = New MideVan.CtrNumero()
        Me.CtrNumero25 = New MideVan.CtrNumero()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.CtrNumero21 = New MideVan.CtrNumero()
        Me.CtrNumero20 = New MideVan.CtrNumero()
        Me.CtrNumero19 = New MideVan.CtrNumero()
        Me.CtrNumero18 = New MideVan.CtrNumero()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.tb_4 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.CtrNumero8 = New MideVan.CtrNumero()
        Me.CtrNumero10 = New MideVan.CtrNumero()
        Me.CtrNumero9 = New MideVan.CtrNumero()
        Me.CtrNumero11 = New MideVan.CtrNumero()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.CtrNumero7 = New MideVan.CtrNumero()
        Me.CtrNumero6 = New MideVan.CtrNumero()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.tb_5 = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.CtrNumero16 = New MideVan.CtrNumero()
        Me.CtrNumero15 = New MideVan.CtrNumero()
        Me.CtrNumero13 = New MideVan.CtrNumero()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cb_2 = New System.Windows.Forms.CheckBox()
        Me.cb_1 = New System.Windows.Forms.CheckBox()
        Me.cb_3 = New System.Windows.Forms.CheckBox()
        Me.cb_4 = New System.Windows.Forms.CheckBox()
        Me.cb_5 = New System.Windows.Forms.CheckBox()
        Me.c_numfer = New MideVan.CtrNumero()
        Me.c_phi = New MideVan.CtrNumero()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.rb_rg1_2 = New System.Windows.Forms.RadioButton()
        Me.rb_rg1_1 = New System.Windows.Forms.RadioButton()
        Me.rb_rg1_0 = New System.Windows.Forms.RadioButton()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dati_2 = New System.Windows.Forms.Panel()
        Me.dati_1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CtrNumero26 = New MideVan.CtrNumero()
        Me.CtrNumero27 = New MideVan.CtrNumero()
        Me.dati_3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CtrNumero28 = New MideVan.CtrNumero()
        Me.CtrNumero29 = New MideVan.CtrNumero()
        Me.dati_4 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.RadioButton19 = New System.Windows.Forms.RadioButton()
        Me.RadioButton20 = New System.Windows.Forms.RadioButton()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CtrNumero30 = New MideVan.CtrNumero()
        Me.CtrNumero31 = New MideVan.CtrNumero()
        Me.dati_5 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.RadioButton23 = New System.Windows.Forms.RadioButton()
        Me.RadioButton24 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.RadioButton27 = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CtrNumero32 = New MideVan.CtrNumero()
        Me.CtrNumero33 = New MideVan.CtrNumero()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cb_agg = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tb_2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tb_1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.tb_3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.tb_4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.tb_5.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.dati_2.SuspendLayout()
        Me.dati_1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.dati_3.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.dati_4.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.dati_5.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.SuspendLayout()
        '
        'tb_2
        '
        Me.tb_2.Controls.Add(Me.TabPage1)
        Me.tb_2.Controls.Add(Me.TabPage2)
        Me.tb_2.Location = New System.Drawing.Point(168, 218)
        Me.tb_2.Name = "tb_2"
        Me.tb_2.SelectedIndex = 0
        Me.tb_2.Size = New System.Drawing.Size(162, 363)
        Me.tb_2.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CtrNumero3)
        Me.TabPage1.Controls.Add(Me.CtrNumero2)
        Me.TabPage1.Controls.Add(Me.CtrNumero1)
        Me.TabPage1.Controls.Add(Me.c_0_ter_phi)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(154, 336)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'CtrNumero3
        '
        Me.CtrNumero3.Location = New System.Drawing.Point(52, 307)
        Me.CtrNumero3.Name = "CtrNumero3"
        Me.CtrNumero3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero3.NumValore = 200.0R
        Me.CtrNumero3.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero3.TabIndex = 143
        '
        'CtrNumero2
        '
        Me.CtrNumero2.Location = New System.Drawing.Point(4, 171)
        Me.CtrNumero2.Name = "CtrNumero2"
        Me.CtrNumero2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero2.NumValore = 200.0R
        Me.CtrNumero2.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero2.TabIndex = 142
        '
        'CtrNumero1
        '
        Me.CtrNumero1.Location = New System.Drawing.Point(10, 39)
        Me.CtrNumero1.Name = "CtrNumero1"
        Me.CtrNumero1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero1.NumValore = 200.0R
        Me.CtrNumero1.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero1.TabIndex = 141
        '
        'c_0_ter_phi
        '
        Me.c_0_ter_phi.BackColor = System.Drawing.Color.Transparent
        Me.c_0_ter_phi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_0_ter_phi.Location = New System.Drawing.Point(95, 56)
        Me.c_0_ter_phi.Margin = New System.Windows.Forms.Padding(4)
        Me.c_0_ter_phi.Name = "c_0_ter_phi"
        Me.c_0_ter_phi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.angoli, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_0_ter_phi.NumToolTip = "(angolo di attrito interno)"
        Me.c_0_ter_phi.NumValore = 28.0R
        Me.c_0_ter_phi.Size = New System.Drawing.Size(45, 20)
        Me.c_0_ter_phi.TabIndex = 140
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel2.Location = New System.Drawing.Point(32, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(88, 281)
        Me.Panel2.TabIndex = 6
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.CtrNumero4)
        Me.TabPage2.Controls.Add(Me.CtrNumero5)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(154, 336)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'CtrNumero4
        '
        Me.CtrNumero4.Location = New System.Drawing.Point(52, 307)
        Me.CtrNumero4.Name = "CtrNumero4"
        Me.CtrNumero4.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero4.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero4.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero4.NumValore = 200.0R
        Me.CtrNumero4.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero4.TabIndex = 145
        '
        'CtrNumero5
        '
        Me.CtrNumero5.Location = New System.Drawing.Point(5, 157)
        Me.CtrNumero5.Name = "CtrNumero5"
        Me.CtrNumero5.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero5.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero5.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero5.NumValore = 200.0R
        Me.CtrNumero5.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero5.TabIndex = 144
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel3.Location = New System.Drawing.Point(32, 37)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(88, 281)
        Me.Panel3.TabIndex = 7
        '
        'tb_1
        '
        Me.tb_1.Controls.Add(Me.TabPage3)
        Me.tb_1.Controls.Add(Me.TabPage4)
        Me.tb_1.Location = New System.Drawing.Point(4, 2)
        Me.tb_1.Name = "tb_1"
        Me.tb_1.SelectedIndex = 0
        Me.tb_1.Size = New System.Drawing.Size(162, 579)
        Me.tb_1.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.CtrNumero17)
        Me.TabPage3.Controls.Add(Me.CtrNumero14)
        Me.TabPage3.Controls.Add(Me.CtrNumero12)
        Me.TabPage3.Controls.Add(Me.Panel1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(154, 552)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "1"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'CtrNumero17
        '
        Me.CtrNumero17.Location = New System.Drawing.Point(37, 0)
        Me.CtrNumero17.Name = "CtrNumero17"
        Me.CtrNumero17.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero17.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero17.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero17.NumValore = 200.0R
        Me.CtrNumero17.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero17.TabIndex = 142
        '
        'CtrNumero14
        '
        Me.CtrNumero14.Location = New System.Drawing.Point(4, 252)
        Me.CtrNumero14.Name = "CtrNumero14"
        Me.CtrNumero14.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero14.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero14.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero14.NumValore = 200.0R
        Me.CtrNumero14.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero14.TabIndex = 141
        '
        'CtrNumero12
        '
        Me.CtrNumero12.Location = New System.Drawing.Point(55, 531)
        Me.CtrNumero12.Name = "CtrNumero12"
        Me.CtrNumero12.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero12.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero12.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero12.NumValore = 200.0R
        Me.CtrNumero12.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero12.TabIndex = 140
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel1.Location = New System.Drawing.Point(18, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(105, 530)
        Me.Panel1.TabIndex = 5
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(154, 552)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "2"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'tb_3
        '
        Me.tb_3.Controls.Add(Me.TabPage5)
        Me.tb_3.Controls.Add(Me.TabPage6)
        Me.tb_3.Location = New System.Drawing.Point(360, 2)
        Me.tb_3.Name = "tb_3"
        Me.tb_3.SelectedIndex = 0
        Me.tb_3.Size = New System.Drawing.Size(162, 579)
        Me.tb_3.TabIndex = 2
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.CtrNumero22)
        Me.TabPage5.Controls.Add(Me.CtrNumero23)
        Me.TabPage5.Controls.Add(Me.CtrNumero24)
        Me.TabPage5.Controls.Add(Me.CtrNumero25)
        Me.TabPage5.Controls.Add(Me.Panel4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(154, 552)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "1"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'CtrNumero22
        '
        Me.CtrNumero22.Location = New System.Drawing.Point(93, 405)
        Me.CtrNumero22.Name = "CtrNumero22"
        Me.CtrNumero22.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero22.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero22.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero22.NumValore = 200.0R
        Me.CtrNumero22.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero22.TabIndex = 147
        '
        'CtrNumero23
        '
        Me.CtrNumero23.Location = New System.Drawing.Point(3, 145)
        Me.CtrNumero23.Name = "CtrNumero23"
        Me.CtrNumero23.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero23.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero23.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero23.NumValore = 200.0R
        Me.CtrNumero23.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero23.TabIndex = 146
        '
        'CtrNumero24
        '
        Me.CtrNumero24.Location = New System.Drawing.Point(41, 531)
        Me.CtrNumero24.Name = "CtrNumero24"
        Me.CtrNumero24.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero24.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero24.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero24.NumValore = 200.0R
        Me.CtrNumero24.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero24.TabIndex = 145
        '
        'CtrNumero25
        '
        Me.CtrNumero25.Location = New System.Drawing.Point(45, 0)
        Me.CtrNumero25.Name = "CtrNumero25"
        Me.CtrNumero25.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero25.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero25.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero25.NumValore = 200.0R
        Me.CtrNumero25.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero25.TabIndex = 144
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel4.Location = New System.Drawing.Point(6, 13)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(124, 530)
        Me.Panel4.TabIndex = 5
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.CtrNumero21)
        Me.TabPage6.Controls.Add(Me.CtrNumero20)
        Me.TabPage6.Controls.Add(Me.CtrNumero19)
        Me.TabPage6.Controls.Add(Me.CtrNumero18)
        Me.TabPage6.Controls.Add(Me.Panel8)
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(154, 552)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "2"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'CtrNumero21
        '
        Me.CtrNumero21.Location = New System.Drawing.Point(5, 404)
        Me.CtrNumero21.Name = "CtrNumero21"
        Me.CtrNumero21.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero21.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero21.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero21.NumValore = 200.0R
        Me.CtrNumero21.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero21.TabIndex = 143
        '
        'CtrNumero20
        '
        Me.CtrNumero20.Location = New System.Drawing.Point(89, 144)
        Me.CtrNumero20.Name = "CtrNumero20"
        Me.CtrNumero20.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero20.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero20.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero20.NumValore = 200.0R
        Me.CtrNumero20.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero20.TabIndex = 142
        '
        'CtrNumero19
        '
        Me.CtrNumero19.Location = New System.Drawing.Point(56, 530)
        Me.CtrNumero19.Name = "CtrNumero19"
        Me.CtrNumero19.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero19.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero19.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero19.NumValore = 200.0R
        Me.CtrNumero19.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero19.TabIndex = 141
        '
        'CtrNumero18
        '
        Me.CtrNumero18.Location = New System.Drawing.Point(54, 0)
        Me.CtrNumero18.Name = "CtrNumero18"
        Me.CtrNumero18.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero18.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero18.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero18.NumValore = 200.0R
        Me.CtrNumero18.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero18.TabIndex = 140
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel8.Location = New System.Drawing.Point(11, 13)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(124, 530)
        Me.Panel8.TabIndex = 6
        '
        'tb_4
        '
        Me.tb_4.Controls.Add(Me.TabPage7)
        Me.tb_4.Controls.Add(Me.TabPage8)
        Me.tb_4.Location = New System.Drawing.Point(553, 218)
        Me.tb_4.Name = "tb_4"
        Me.tb_4.SelectedIndex = 0
        Me.tb_4.Size = New System.Drawing.Size(162, 363)
        Me.tb_4.TabIndex = 3
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.CtrNumero8)
        Me.TabPage7.Controls.Add(Me.CtrNumero10)
        Me.TabPage7.Controls.Add(Me.CtrNumero9)
        Me.TabPage7.Controls.Add(Me.CtrNumero11)
        Me.TabPage7.Controls.Add(Me.Panel5)
        Me.TabPage7.Location = New System.Drawing.Point(4, 23)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(154, 336)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "1"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'CtrNumero8
        '
        Me.CtrNumero8.Location = New System.Drawing.Point(51, 307)
        Me.CtrNumero8.Name = "CtrNumero8"
        Me.CtrNumero8.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero8.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero8.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero8.NumValore = 200.0R
        Me.CtrNumero8.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero8.TabIndex = 147
        '
        'CtrNumero10
        '
        Me.CtrNumero10.Location = New System.Drawing.Point(93, 39)
        Me.CtrNumero10.Name = "CtrNumero10"
        Me.CtrNumero10.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero10.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero10.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero10.NumValore = 200.0R
        Me.CtrNumero10.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero10.TabIndex = 145
        '
        'CtrNumero9
        '
        Me.CtrNumero9.Location = New System.Drawing.Point(97, 171)
        Me.CtrNumero9.Name = "CtrNumero9"
        Me.CtrNumero9.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero9.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero9.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero9.NumValore = 200.0R
        Me.CtrNumero9.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero9.TabIndex = 146
        '
        'CtrNumero11
        '
        Me.CtrNumero11.BackColor = System.Drawing.Color.Transparent
        Me.CtrNumero11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero11.Location = New System.Drawing.Point(18, 56)
        Me.CtrNumero11.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero11.Name = "CtrNumero11"
        Me.CtrNumero11.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.angoli, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero11.NumToolTip = "(angolo di attrito interno)"
        Me.CtrNumero11.NumValore = 28.0R
        Me.CtrNumero11.Size = New System.Drawing.Size(45, 20)
        Me.CtrNumero11.TabIndex = 144
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel5.Location = New System.Drawing.Point(28, 36)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(88, 281)
        Me.Panel5.TabIndex = 6
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.CtrNumero7)
        Me.TabPage8.Controls.Add(Me.CtrNumero6)
        Me.TabPage8.Controls.Add(Me.Panel6)
        Me.TabPage8.Location = New System.Drawing.Point(4, 23)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(154, 336)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "2"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'CtrNumero7
        '
        Me.CtrNumero7.Location = New System.Drawing.Point(53, 307)
        Me.CtrNumero7.Name = "CtrNumero7"
        Me.CtrNumero7.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero7.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero7.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero7.NumValore = 200.0R
        Me.CtrNumero7.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero7.TabIndex = 146
        '
        'CtrNumero6
        '
        Me.CtrNumero6.Location = New System.Drawing.Point(98, 157)
        Me.CtrNumero6.Name = "CtrNumero6"
        Me.CtrNumero6.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero6.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero6.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero6.NumValore = 200.0R
        Me.CtrNumero6.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero6.TabIndex = 145
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel6.Location = New System.Drawing.Point(28, 37)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(88, 281)
        Me.Panel6.TabIndex = 7
        '
        'tb_5
        '
        Me.tb_5.Controls.Add(Me.TabPage9)
        Me.tb_5.Controls.Add(Me.TabPage10)
        Me.tb_5.Location = New System.Drawing.Point(717, 2)
        Me.tb_5.Name = "tb_5"
        Me.tb_5.SelectedIndex = 0
        Me.tb_5.Size = New System.Drawing.Size(162, 579)
        Me.tb_5.TabIndex = 4
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.CtrNumero16)
        Me.TabPage9.Controls.Add(Me.CtrNumero15)
        Me.TabPage9.Controls.Add(Me.CtrNumero13)
        Me.TabPage9.Controls.Add(Me.Panel7)
        Me.TabPage9.Location = New System.Drawing.Point(4, 23)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(154, 552)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Text = "1"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'CtrNumero16
        '
        Me.CtrNumero16.Location = New System.Drawing.Point(41, 0)
        Me.CtrNumero16.Name = "CtrNumero16"
        Me.CtrNumero16.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero16.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero16.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero16.NumValore = 200.0R
        Me.CtrNumero16.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero16.TabIndex = 143
        '
        'CtrNumero15
        '
        Me.CtrNumero15.Location = New System.Drawing.Point(92, 252)
        Me.CtrNumero15.Name = "CtrNumero15"
        Me.CtrNumero15.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero15.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero15.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero15.NumValore = 200.0R
        Me.CtrNumero15.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero15.TabIndex = 142
        '
        'CtrNumero13
        '
        Me.CtrNumero13.Location = New System.Drawing.Point(29, 531)
        Me.CtrNumero13.Name = "CtrNumero13"
        Me.CtrNumero13.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero13.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.cTN_Arrot, 2, 6, -1, 0)
        Me.CtrNumero13.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero13.NumValore = 200.0R
        Me.CtrNumero13.Size = New System.Drawing.Size(56, 20)
        Me.CtrNumero13.TabIndex = 140
        '
        'Panel7
        '
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel7.Location = New System.Drawing.Point(18, 13)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(105, 530)
        Me.Panel7.TabIndex = 5
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 23)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(154, 552)
        Me.TabPage10.TabIndex = 1
        Me.TabPage10.Text = "2"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label85.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label85.Location = New System.Drawing.Point(168, 584)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(162, 30)
        Me.Label85.TabIndex = 117
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label76.Location = New System.Drawing.Point(360, 584)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(162, 30)
        Me.Label76.TabIndex = 116
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label75.Location = New System.Drawing.Point(4, 584)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(162, 30)
        Me.Label75.TabIndex = 115
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(553, 584)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 30)
        Me.Label1.TabIndex = 118
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(717, 584)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 30)
        Me.Label2.TabIndex = 119
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cb_2
        '
        Me.cb_2.AutoSize = True
        Me.cb_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cb_2.Checked = True
        Me.cb_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_2.Location = New System.Drawing.Point(176, 591)
        Me.cb_2.Name = "cb_2"
        Me.cb_2.Size = New System.Drawing.Size(141, 18)
        Me.cb_2.TabIndex = 140
        Me.cb_2.Text = "RIPRESA FONDAZIONE"
        Me.cb_2.UseVisualStyleBackColor = False
        '
        'cb_1
        '
        Me.cb_1.AutoSize = True
        Me.cb_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cb_1.Checked = True
        Me.cb_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_1.Location = New System.Drawing.Point(12, 591)
        Me.cb_1.Name = "cb_1"
        Me.cb_1.Size = New System.Drawing.Size(122, 18)
        Me.cb_1.TabIndex = 141
        Me.cb_1.Text = "FUSTO lato VALLE"
        Me.cb_1.UseVisualStyleBackColor = False
        '
        'cb_3
        '
        Me.cb_3.AutoSize = True
        Me.cb_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cb_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_3.Location = New System.Drawing.Point(368, 591)
        Me.cb_3.Name = "cb_3"
        Me.cb_3.Size = New System.Drawing.Size(130, 18)
        Me.cb_3.TabIndex = 142
        Me.cb_3.Text = "FUSTO ""CENTRALE"""
        Me.cb_3.UseVisualStyleBackColor = False
        '
        'cb_4
        '
        Me.cb_4.AutoSize = True
        Me.cb_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cb_4.Checked = True
        Me.cb_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_4.Location = New System.Drawing.Point(561, 591)
        Me.cb_4.Name = "cb_4"
        Me.cb_4.Size = New System.Drawing.Size(141, 18)
        Me.cb_4.TabIndex = 143
        Me.cb_4.Text = "RIPRESA FONDAZIONE"
        Me.cb_4.UseVisualStyleBackColor = False
        '
        'cb_5
        '
        Me.cb_5.AutoSize = True
        Me.cb_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cb_5.Checked = True
        Me.cb_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_5.Location = New System.Drawing.Point(725, 591)
        Me.cb_5.Name = "cb_5"
        Me.cb_5.Size = New System.Drawing.Size(125, 18)
        Me.cb_5.TabIndex = 144
        Me.cb_5.Text = "FUSTO lato MONTE"
        Me.cb_5.UseVisualStyleBackColor = False
        '
        'c_numfer
        '
        Me.c_numfer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_numfer.ForeColor = System.Drawing.Color.Black
        Me.c_numfer.Location = New System.Drawing.Point(65, 7)
        Me.c_numfer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_numfer.Name = "c_numfer"
        Me.c_numfer.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_numfer.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.c_numfer.Size = New System.Drawing.Size(40, 20)
        Me.c_numfer.TabIndex = 153
        '
        'c_phi
        '
        Me.c_phi.BackColor = System.Drawing.Color.White
        Me.c_phi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_phi.ForeColor = System.Drawing.Color.Black
        Me.c_phi.Location = New System.Drawing.Point(65, 26)
        Me.c_phi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_phi.Name = "c_phi"
        Me.c_phi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_phi.NumIndiceUnita = 2
        Me.c_phi.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.c_phi.Size = New System.Drawing.Size(63, 20)
        Me.c_phi.TabIndex = 152
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(12, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 14)
        Me.Label8.TabIndex = 151
        Me.Label8.Text = "diametro:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(20, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 14)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "n° ferri:"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Controls.Add(Me.rb_rg1_2)
        Me.Panel9.Controls.Add(Me.rb_rg1_1)
        Me.Panel9.Controls.Add(Me.rb_rg1_0)
        Me.Panel9.Location = New System.Drawing.Point(43, 51)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(110, 48)
        Me.Panel9.TabIndex = 154
        '
        'rb_rg1_2
        '
        Me.rb_rg1_2.BackColor = System.Drawing.Color.White
        Me.rb_rg1_2.Checked = True
        Me.rb_rg1_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rb_rg1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_rg1_2.Location = New System.Drawing.Point(1, 30)
        Me.rb_rg1_2.Name = "rb_rg1_2"
        Me.rb_rg1_2.Size = New System.Drawing.Size(109, 18)
        Me.rb_rg1_2.TabIndex = 99
        Me.rb_rg1_2.TabStop = True
        Me.rb_rg1_2.Text = "dopo mezzo passo"
        Me.rb_rg1_2.UseVisualStyleBackColor = False
        '
        'rb_rg1_1
        '
        Me.rb_rg1_1.BackColor = System.Drawing.Color.White
        Me.rb_rg1_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rb_rg1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_rg1_1.Location = New System.Drawing.Point(1, 15)
        Me.rb_rg1_1.Name = "rb_rg1_1"
        Me.rb_rg1_1.Size = New System.Drawing.Size(109, 18)
        Me.rb_rg1_1.TabIndex = 98
        Me.rb_rg1_1.Text = "dopo un passo intero"
        Me.rb_rg1_1.UseVisualStyleBackColor = False
        '
        'rb_rg1_0
        '
        Me.rb_rg1_0.BackColor = System.Drawing.Color.White
        Me.rb_rg1_0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rb_rg1_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_rg1_0.Location = New System.Drawing.Point(1, 0)
        Me.rb_rg1_0.Name = "rb_rg1_0"
        Me.rb_rg1_0.Size = New System.Drawing.Size(109, 18)
        Me.rb_rg1_0.TabIndex = 96
        Me.rb_rg1_0.Text = "sul bordo"
        Me.rb_rg1_0.UseVisualStyleBackColor = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.Controls.Add(Me.RadioButton1)
        Me.Panel10.Controls.Add(Me.RadioButton2)
        Me.Panel10.Controls.Add(Me.RadioButton3)
        Me.Panel10.Location = New System.Drawing.Point(43, 104)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(110, 48)
        Me.Panel10.TabIndex = 155
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.White
        Me.RadioButton1.Checked = True
        Me.RadioButton1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(1, 30)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton1.TabIndex = 99
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "dopo mezzo passo"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.White
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(1, 15)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton2.TabIndex = 98
        Me.RadioButton2.Text = "dopo un passo intero"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.White
        Me.RadioButton3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(1, 0)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton3.TabIndex = 96
        Me.RadioButton3.Text = "sul bordo"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(5, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 14)
        Me.Label10.TabIndex = 156
        Me.Label10.Text = "reg.Ini"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(1, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 14)
        Me.Label11.TabIndex = 157
        Me.Label11.Text = "reg.Fin"
        '
        'dati_2
        '
        Me.dati_2.BackColor = System.Drawing.Color.White
        Me.dati_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dati_2.Controls.Add(Me.Label9)
        Me.dati_2.Controls.Add(Me.Panel10)
        Me.dati_2.Controls.Add(Me.Label11)
        Me.dati_2.Controls.Add(Me.Panel9)
        Me.dati_2.Controls.Add(Me.Label8)
        Me.dati_2.Controls.Add(Me.Label10)
        Me.dati_2.Controls.Add(Me.c_phi)
        Me.dati_2.Controls.Add(Me.c_numfer)
        Me.dati_2.Location = New System.Drawing.Point(168, 613)
        Me.dati_2.Name = "dati_2"
        Me.dati_2.Size = New System.Drawing.Size(162, 155)
        Me.dati_2.TabIndex = 158
        '
        'dati_1
        '
        Me.dati_1.BackColor = System.Drawing.Color.White
        Me.dati_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dati_1.Controls.Add(Me.Label3)
        Me.dati_1.Controls.Add(Me.Panel13)
        Me.dati_1.Controls.Add(Me.Label4)
        Me.dati_1.Controls.Add(Me.Panel14)
        Me.dati_1.Controls.Add(Me.Label5)
        Me.dati_1.Controls.Add(Me.Label6)
        Me.dati_1.Controls.Add(Me.CtrNumero26)
        Me.dati_1.Controls.Add(Me.CtrNumero27)
        Me.dati_1.Location = New System.Drawing.Point(4, 613)
        Me.dati_1.Name = "dati_1"
        Me.dati_1.Size = New System.Drawing.Size(162, 155)
        Me.dati_1.TabIndex = 159
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(20, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 14)
        Me.Label3.TabIndex = 150
        Me.Label3.Text = "n° ferri:"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Transparent
        Me.Panel13.Controls.Add(Me.RadioButton4)
        Me.Panel13.Controls.Add(Me.RadioButton5)
        Me.Panel13.Controls.Add(Me.RadioButton6)
        Me.Panel13.Location = New System.Drawing.Point(43, 104)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(110, 48)
        Me.Panel13.TabIndex = 155
        '
        'RadioButton4
        '
        Me.RadioButton4.BackColor = System.Drawing.Color.White
        Me.RadioButton4.Checked = True
        Me.RadioButton4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(1, 30)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton4.TabIndex = 99
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "dopo mezzo passo"
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'RadioButton5
        '
        Me.RadioButton5.BackColor = System.Drawing.Color.White
        Me.RadioButton5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.Location = New System.Drawing.Point(1, 15)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton5.TabIndex = 98
        Me.RadioButton5.Text = "dopo un passo intero"
        Me.RadioButton5.UseVisualStyleBackColor = False
        '
        'RadioButton6
        '
        Me.RadioButton6.BackColor = System.Drawing.Color.White
        Me.RadioButton6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(1, 0)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton6.TabIndex = 96
        Me.RadioButton6.Text = "sul bordo"
        Me.RadioButton6.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(1, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 14)
        Me.Label4.TabIndex = 157
        Me.Label4.Text = "reg.Fin"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Transparent
        Me.Panel14.Controls.Add(Me.RadioButton7)
        Me.Panel14.Controls.Add(Me.RadioButton8)
        Me.Panel14.Controls.Add(Me.RadioButton9)
        Me.Panel14.Location = New System.Drawing.Point(43, 51)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(110, 48)
        Me.Panel14.TabIndex = 154
        '
        'RadioButton7
        '
        Me.RadioButton7.BackColor = System.Drawing.Color.White
        Me.RadioButton7.Checked = True
        Me.RadioButton7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton7.Location = New System.Drawing.Point(1, 30)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton7.TabIndex = 99
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "dopo mezzo passo"
        Me.RadioButton7.UseVisualStyleBackColor = False
        '
        'RadioButton8
        '
        Me.RadioButton8.BackColor = System.Drawing.Color.White
        Me.RadioButton8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton8.Location = New System.Drawing.Point(1, 15)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton8.TabIndex = 98
        Me.RadioButton8.Text = "dopo un passo intero"
        Me.RadioButton8.UseVisualStyleBackColor = False
        '
        'RadioButton9
        '
        Me.RadioButton9.BackColor = System.Drawing.Color.White
        Me.RadioButton9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton9.Location = New System.Drawing.Point(1, 0)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton9.TabIndex = 96
        Me.RadioButton9.Text = "sul bordo"
        Me.RadioButton9.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(12, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 14)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "diametro:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(5, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 14)
        Me.Label6.TabIndex = 156
        Me.Label6.Text = "reg.Ini"
        '
        'CtrNumero26
        '
        Me.CtrNumero26.BackColor = System.Drawing.Color.White
        Me.CtrNumero26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero26.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero26.Location = New System.Drawing.Point(65, 26)
        Me.CtrNumero26.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero26.Name = "CtrNumero26"
        Me.CtrNumero26.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero26.NumIndiceUnita = 2
        Me.CtrNumero26.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero26.Size = New System.Drawing.Size(63, 20)
        Me.CtrNumero26.TabIndex = 152
        '
        'CtrNumero27
        '
        Me.CtrNumero27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero27.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero27.Location = New System.Drawing.Point(65, 7)
        Me.CtrNumero27.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero27.Name = "CtrNumero27"
        Me.CtrNumero27.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero27.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero27.Size = New System.Drawing.Size(40, 20)
        Me.CtrNumero27.TabIndex = 153
        '
        'dati_3
        '
        Me.dati_3.BackColor = System.Drawing.Color.White
        Me.dati_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dati_3.Controls.Add(Me.Label7)
        Me.dati_3.Controls.Add(Me.Panel16)
        Me.dati_3.Controls.Add(Me.Label12)
        Me.dati_3.Controls.Add(Me.Panel17)
        Me.dati_3.Controls.Add(Me.Label13)
        Me.dati_3.Controls.Add(Me.Label14)
        Me.dati_3.Controls.Add(Me.CtrNumero28)
        Me.dati_3.Controls.Add(Me.CtrNumero29)
        Me.dati_3.Location = New System.Drawing.Point(360, 613)
        Me.dati_3.Name = "dati_3"
        Me.dati_3.Size = New System.Drawing.Size(162, 155)
        Me.dati_3.TabIndex = 160
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(20, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 14)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = "n° ferri:"
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.Controls.Add(Me.RadioButton10)
        Me.Panel16.Controls.Add(Me.RadioButton11)
        Me.Panel16.Controls.Add(Me.RadioButton12)
        Me.Panel16.Location = New System.Drawing.Point(43, 104)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(110, 48)
        Me.Panel16.TabIndex = 155
        '
        'RadioButton10
        '
        Me.RadioButton10.BackColor = System.Drawing.Color.White
        Me.RadioButton10.Checked = True
        Me.RadioButton10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton10.Location = New System.Drawing.Point(1, 30)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton10.TabIndex = 99
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "dopo mezzo passo"
        Me.RadioButton10.UseVisualStyleBackColor = False
        '
        'RadioButton11
        '
        Me.RadioButton11.BackColor = System.Drawing.Color.White
        Me.RadioButton11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton11.Location = New System.Drawing.Point(1, 15)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton11.TabIndex = 98
        Me.RadioButton11.Text = "dopo un passo intero"
        Me.RadioButton11.UseVisualStyleBackColor = False
        '
        'RadioButton12
        '
        Me.RadioButton12.BackColor = System.Drawing.Color.White
        Me.RadioButton12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton12.Location = New System.Drawing.Point(1, 0)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton12.TabIndex = 96
        Me.RadioButton12.Text = "sul bordo"
        Me.RadioButton12.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(1, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 14)
        Me.Label12.TabIndex = 157
        Me.Label12.Text = "reg.Fin"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.Transparent
        Me.Panel17.Controls.Add(Me.RadioButton13)
        Me.Panel17.Controls.Add(Me.RadioButton14)
        Me.Panel17.Controls.Add(Me.RadioButton15)
        Me.Panel17.Location = New System.Drawing.Point(43, 51)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(110, 48)
        Me.Panel17.TabIndex = 154
        '
        'RadioButton13
        '
        Me.RadioButton13.BackColor = System.Drawing.Color.White
        Me.RadioButton13.Checked = True
        Me.RadioButton13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton13.Location = New System.Drawing.Point(1, 30)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton13.TabIndex = 99
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "dopo mezzo passo"
        Me.RadioButton13.UseVisualStyleBackColor = False
        '
        'RadioButton14
        '
        Me.RadioButton14.BackColor = System.Drawing.Color.White
        Me.RadioButton14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton14.Location = New System.Drawing.Point(1, 15)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton14.TabIndex = 98
        Me.RadioButton14.Text = "dopo un passo intero"
        Me.RadioButton14.UseVisualStyleBackColor = False
        '
        'RadioButton15
        '
        Me.RadioButton15.BackColor = System.Drawing.Color.White
        Me.RadioButton15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton15.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton15.Location = New System.Drawing.Point(1, 0)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton15.TabIndex = 96
        Me.RadioButton15.Text = "sul bordo"
        Me.RadioButton15.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(12, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 14)
        Me.Label13.TabIndex = 151
        Me.Label13.Text = "diametro:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(5, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 14)
        Me.Label14.TabIndex = 156
        Me.Label14.Text = "reg.Ini"
        '
        'CtrNumero28
        '
        Me.CtrNumero28.BackColor = System.Drawing.Color.White
        Me.CtrNumero28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero28.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero28.Location = New System.Drawing.Point(65, 26)
        Me.CtrNumero28.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero28.Name = "CtrNumero28"
        Me.CtrNumero28.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero28.NumIndiceUnita = 2
        Me.CtrNumero28.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero28.Size = New System.Drawing.Size(63, 20)
        Me.CtrNumero28.TabIndex = 152
        '
        'CtrNumero29
        '
        Me.CtrNumero29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero29.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero29.Location = New System.Drawing.Point(65, 7)
        Me.CtrNumero29.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero29.Name = "CtrNumero29"
        Me.CtrNumero29.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero29.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero29.Size = New System.Drawing.Size(40, 20)
        Me.CtrNumero29.TabIndex = 153
        '
        'dati_4
        '
        Me.dati_4.BackColor = System.Drawing.Color.White
        Me.dati_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dati_4.Controls.Add(Me.Label15)
        Me.dati_4.Controls.Add(Me.Panel19)
        Me.dati_4.Controls.Add(Me.Label16)
        Me.dati_4.Controls.Add(Me.Panel20)
        Me.dati_4.Controls.Add(Me.Label17)
        Me.dati_4.Controls.Add(Me.Label18)
        Me.dati_4.Controls.Add(Me.CtrNumero30)
        Me.dati_4.Controls.Add(Me.CtrNumero31)
        Me.dati_4.Location = New System.Drawing.Point(553, 613)
        Me.dati_4.Name = "dati_4"
        Me.dati_4.Size = New System.Drawing.Size(162, 155)
        Me.dati_4.TabIndex = 161
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(20, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 14)
        Me.Label15.TabIndex = 150
        Me.Label15.Text = "n° ferri:"
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.Transparent
        Me.Panel19.Controls.Add(Me.RadioButton16)
        Me.Panel19.Controls.Add(Me.RadioButton17)
        Me.Panel19.Controls.Add(Me.RadioButton18)
        Me.Panel19.Location = New System.Drawing.Point(43, 104)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(110, 48)
        Me.Panel19.TabIndex = 155
        '
        'RadioButton16
        '
        Me.RadioButton16.BackColor = System.Drawing.Color.White
        Me.RadioButton16.Checked = True
        Me.RadioButton16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton16.Location = New System.Drawing.Point(1, 30)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton16.TabIndex = 99
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "dopo mezzo passo"
        Me.RadioButton16.UseVisualStyleBackColor = False
        '
        'RadioButton17
        '
        Me.RadioButton17.BackColor = System.Drawing.Color.White
        Me.RadioButton17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton17.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton17.Location = New System.Drawing.Point(1, 15)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton17.TabIndex = 98
        Me.RadioButton17.Text = "dopo un passo intero"
        Me.RadioButton17.UseVisualStyleBackColor = False
        '
        'RadioButton18
        '
        Me.RadioButton18.BackColor = System.Drawing.Color.White
        Me.RadioButton18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton18.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton18.Location = New System.Drawing.Point(1, 0)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton18.TabIndex = 96
        Me.RadioButton18.Text = "sul bordo"
        Me.RadioButton18.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(1, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 14)
        Me.Label16.TabIndex = 157
        Me.Label16.Text = "reg.Fin"
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.Transparent
        Me.Panel20.Controls.Add(Me.RadioButton19)
        Me.Panel20.Controls.Add(Me.RadioButton20)
        Me.Panel20.Controls.Add(Me.RadioButton21)
        Me.Panel20.Location = New System.Drawing.Point(43, 51)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(110, 48)
        Me.Panel20.TabIndex = 154
        '
        'RadioButton19
        '
        Me.RadioButton19.BackColor = System.Drawing.Color.White
        Me.RadioButton19.Checked = True
        Me.RadioButton19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton19.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton19.Location = New System.Drawing.Point(1, 30)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton19.TabIndex = 99
        Me.RadioButton19.TabStop = True
        Me.RadioButton19.Text = "dopo mezzo passo"
        Me.RadioButton19.UseVisualStyleBackColor = False
        '
        'RadioButton20
        '
        Me.RadioButton20.BackColor = System.Drawing.Color.White
        Me.RadioButton20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton20.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton20.Location = New System.Drawing.Point(1, 15)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton20.TabIndex = 98
        Me.RadioButton20.Text = "dopo un passo intero"
        Me.RadioButton20.UseVisualStyleBackColor = False
        '
        'RadioButton21
        '
        Me.RadioButton21.BackColor = System.Drawing.Color.White
        Me.RadioButton21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton21.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton21.Location = New System.Drawing.Point(1, 0)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton21.TabIndex = 96
        Me.RadioButton21.Text = "sul bordo"
        Me.RadioButton21.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(12, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 14)
        Me.Label17.TabIndex = 151
        Me.Label17.Text = "diametro:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(5, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 14)
        Me.Label18.TabIndex = 156
        Me.Label18.Text = "reg.Ini"
        '
        'CtrNumero30
        '
        Me.CtrNumero30.BackColor = System.Drawing.Color.White
        Me.CtrNumero30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero30.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero30.Location = New System.Drawing.Point(65, 26)
        Me.CtrNumero30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero30.Name = "CtrNumero30"
        Me.CtrNumero30.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero30.NumIndiceUnita = 2
        Me.CtrNumero30.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero30.Size = New System.Drawing.Size(63, 20)
        Me.CtrNumero30.TabIndex = 152
        '
        'CtrNumero31
        '
        Me.CtrNumero31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero31.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero31.Location = New System.Drawing.Point(65, 7)
        Me.CtrNumero31.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero31.Name = "CtrNumero31"
        Me.CtrNumero31.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero31.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero31.Size = New System.Drawing.Size(40, 20)
        Me.CtrNumero31.TabIndex = 153
        '
        'dati_5
        '
        Me.dati_5.BackColor = System.Drawing.Color.White
        Me.dati_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dati_5.Controls.Add(Me.Label19)
        Me.dati_5.Controls.Add(Me.Panel22)
        Me.dati_5.Controls.Add(Me.Label20)
        Me.dati_5.Controls.Add(Me.Panel23)
        Me.dati_5.Controls.Add(Me.Label21)
        Me.dati_5.Controls.Add(Me.Label22)
        Me.dati_5.Controls.Add(Me.CtrNumero32)
        Me.dati_5.Controls.Add(Me.CtrNumero33)
        Me.dati_5.Location = New System.Drawing.Point(717, 613)
        Me.dati_5.Name = "dati_5"
        Me.dati_5.Size = New System.Drawing.Size(162, 155)
        Me.dati_5.TabIndex = 162
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(20, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 14)
        Me.Label19.TabIndex = 150
        Me.Label19.Text = "n° ferri:"
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.Transparent
        Me.Panel22.Controls.Add(Me.RadioButton22)
        Me.Panel22.Controls.Add(Me.RadioButton23)
        Me.Panel22.Controls.Add(Me.RadioButton24)
        Me.Panel22.Location = New System.Drawing.Point(43, 104)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(110, 48)
        Me.Panel22.TabIndex = 155
        '
        'RadioButton22
        '
        Me.RadioButton22.BackColor = System.Drawing.Color.White
        Me.RadioButton22.Checked = True
        Me.RadioButton22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton22.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton22.Location = New System.Drawing.Point(1, 30)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton22.TabIndex = 99
        Me.RadioButton22.TabStop = True
        Me.RadioButton22.Text = "dopo mezzo passo"
        Me.RadioButton22.UseVisualStyleBackColor = False
        '
        'RadioButton23
        '
        Me.RadioButton23.BackColor = System.Drawing.Color.White
        Me.RadioButton23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton23.Location = New System.Drawing.Point(1, 15)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton23.TabIndex = 98
        Me.RadioButton23.Text = "dopo un passo intero"
        Me.RadioButton23.UseVisualStyleBackColor = False
        '
        'RadioButton24
        '
        Me.RadioButton24.BackColor = System.Drawing.Color.White
        Me.RadioButton24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton24.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton24.Location = New System.Drawing.Point(1, 0)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton24.TabIndex = 96
        Me.RadioButton24.Text = "sul bordo"
        Me.RadioButton24.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(1, 120)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 14)
        Me.Label20.TabIndex = 157
        Me.Label20.Text = "reg.Fin"
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.Transparent
        Me.Panel23.Controls.Add(Me.RadioButton25)
        Me.Panel23.Controls.Add(Me.RadioButton26)
        Me.Panel23.Controls.Add(Me.RadioButton27)
        Me.Panel23.Location = New System.Drawing.Point(43, 51)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(110, 48)
        Me.Panel23.TabIndex = 154
        '
        'RadioButton25
        '
        Me.RadioButton25.BackColor = System.Drawing.Color.White
        Me.RadioButton25.Checked = True
        Me.RadioButton25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton25.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton25.Location = New System.Drawing.Point(1, 30)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton25.TabIndex = 99
        Me.RadioButton25.TabStop = True
        Me.RadioButton25.Text = "dopo mezzo passo"
        Me.RadioButton25.UseVisualStyleBackColor = False
        '
        'RadioButton26
        '
        Me.RadioButton26.BackColor = System.Drawing.Color.White
        Me.RadioButton26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton26.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton26.Location = New System.Drawing.Point(1, 15)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton26.TabIndex = 98
        Me.RadioButton26.Text = "dopo un passo intero"
        Me.RadioButton26.UseVisualStyleBackColor = False
        '
        'RadioButton27
        '
        Me.RadioButton27.BackColor = System.Drawing.Color.White
        Me.RadioButton27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton27.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton27.Location = New System.Drawing.Point(1, 0)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(109, 18)
        Me.RadioButton27.TabIndex = 96
        Me.RadioButton27.Text = "sul bordo"
        Me.RadioButton27.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(12, 29)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 14)
        Me.Label21.TabIndex = 151
        Me.Label21.Text = "diametro:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(5, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 14)
        Me.Label22.TabIndex = 156
        Me.Label22.Text = "reg.Ini"
        '
        'CtrNumero32
        '
        Me.CtrNumero32.BackColor = System.Drawing.Color.White
        Me.CtrNumero32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero32.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero32.Location = New System.Drawing.Point(65, 26)
        Me.CtrNumero32.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero32.Name = "CtrNumero32"
        Me.CtrNumero32.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezze, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero32.NumIndiceUnita = 2
        Me.CtrNumero32.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero32.Size = New System.Drawing.Size(63, 20)
        Me.CtrNumero32.TabIndex = 152
        '
        'CtrNumero33
        '
        Me.CtrNumero33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero33.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero33.Location = New System.Drawing.Point(65, 7)
        Me.CtrNumero33.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero33.Name = "CtrNumero33"
        Me.CtrNumero33.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.adimensionale, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero33.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ERRprg
        Me.CtrNumero33.Size = New System.Drawing.Size(40, 20)
        Me.CtrNumero33.TabIndex = 153
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button2.Location = New System.Drawing.Point(553, 100)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 25)
        Me.Button2.TabIndex = 165
        Me.Button2.Text = "annulla"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cb_agg
        '
        Me.cb_agg.BackColor = System.Drawing.Color.Transparent
        Me.cb_agg.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_agg.Location = New System.Drawing.Point(555, 130)
        Me.cb_agg.Name = "cb_agg"
        Me.cb_agg.Size = New System.Drawing.Size(149, 42)
        Me.cb_agg.TabIndex = 163
        Me.cb_agg.Text = "creare lo ""schema ferro"" ed aggiungerlo in coda agli schemi presenti"
        Me.cb_agg.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button1.Location = New System.Drawing.Point(626, 100)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 25)
        Me.Button1.TabIndex = 164
        Me.Button1.Text = "Crea..."
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MacroFer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(884, 777)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cb_agg)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dati_5)
        Me.Controls.Add(Me.dati_4)
        Me.Controls.Add(Me.dati_3)
        Me.Controls.Add(Me.dati_1)
        Me.Controls.Add(Me.dati_2)
        Me.Controls.Add(Me.cb_5)
        Me.Controls.Add(Me.cb_4)
        Me.Controls.Add(Me.cb_3)
        Me.Controls.Add(Me.cb_1)
        Me.Controls.Add(Me.cb_2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label85)
        Me.Controls.Add(Me.Label76)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.tb_5)
        Me.Controls.Add(Me.tb_4)
        Me.Controls.Add(Me.tb_3)
        Me.Controls.Add(Me.tb_1)
        Me.Controls.Add(Me.tb_2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MacroFer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MacroFer"
        Me.tb_2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.tb_1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.tb_3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.tb_4.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.tb_5.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.dati_2.ResumeLayout(False)
        Me.dati_2.PerformLayout()
        Me.dati_1.ResumeLayout(False)
        Me.dati_1.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.dati_3.ResumeLayout(False)
        Me.dati_3.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.dati_4.ResumeLayout(False)
        Me.dati_4.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.dati_5.ResumeLayout(False)
        Me.dati_5.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tb_2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tb_1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tb_3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents tb_4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents tb_5 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CtrNumero3 As MideVan.CtrNumero
    Friend WithEvents CtrNumero2 As MideVan.CtrNumero
    Friend WithEvents CtrNumero1 As MideVan.CtrNumero
    Friend WithEvents c_0_ter_phi As MideVan.CtrNumero
    Friend WithEvents CtrNumero4 As MideVan.CtrNumero
    Friend WithEvents CtrNumero5 As MideVan.CtrNumero
    Friend WithEvents CtrNumero8 As MideVan.CtrNumero
    Friend WithEvents CtrNumero10 As MideVan.CtrNumero
    Friend WithEvents CtrNumero9 As MideVan.CtrNumero
    Friend WithEvents CtrNumero11 As MideVan.CtrNumero
    Friend WithEvents CtrNumero7 As MideVan.CtrNumero
    Friend WithEvents CtrNumero6 As MideVan.CtrNumero
    Friend WithEvents cb_2 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_1 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_3 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_4 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_5 As System.Windows.Forms.CheckBox
    Friend WithEvents CtrNumero17 As MideVan.CtrNumero
    Friend WithEvents CtrNumero14 As MideVan.CtrNumero
    Friend WithEvents CtrNumero12 As MideVan.CtrNumero
    Friend WithEvents CtrNumero19 As MideVan.CtrNumero
    Friend WithEvents CtrNumero18 As MideVan.CtrNumero
    Friend WithEvents CtrNumero16 As MideVan.CtrNumero
    Friend WithEvents CtrNumero15 As MideVan.CtrNumero
    Friend WithEvents CtrNumero13 As MideVan.CtrNumero
    Friend WithEvents CtrNumero22 As MideVan.CtrNumero
    Friend WithEvents CtrNumero23 As MideVan.CtrNumero
    Friend WithEvents CtrNumero24 As MideVan.CtrNumero
    Friend WithEvents CtrNumero25 As MideVan.CtrNumero
    Friend WithEvents CtrNumero21 As MideVan.CtrNumero
    Friend WithEvents CtrNumero20 As MideVan.CtrNumero
    Friend WithEvents c_numfer As MideVan.CtrNumero
    Friend WithEvents c_phi As MideVan.CtrNumero
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents rb_rg1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_rg1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_rg1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dati_2 As System.Windows.Forms.Panel
    Friend WithEvents dati_1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CtrNumero26 As MideVan.CtrNumero
    Friend WithEvents CtrNumero27 As MideVan.CtrNumero
    Friend WithEvents dati_3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CtrNumero28 As MideVan.CtrNumero
    Friend WithEvents CtrNumero29 As MideVan.CtrNumero
    Friend WithEvents dati_4 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CtrNumero30 As MideVan.CtrNumero
    Friend WithEvents CtrNumero31 As MideVan.CtrNumero
    Friend WithEvents dati_5 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CtrNumero32 As MideVan.CtrNumero
    Friend WithEvents CtrNumero33 As MideVan.CtrNumero
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cb_agg As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
