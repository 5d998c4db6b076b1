Partial Class MacroStr
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MacroStr))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lb_demo_9 = New System.Windows.Forms.Label()
        Me.c_1_1_h = New MideVan.CtrNumero()
        Me.c_1_1_A1 = New MideVan.CtrNumero()
        Me.c_1_1_B1 = New MideVan.CtrNumero()
        Me.c_1_1_B0 = New MideVan.CtrNumero()
        Me.c_1_1_A0 = New MideVan.CtrNumero()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lb_demo_2 = New System.Windows.Forms.Label()
        Me.lb_demo_1 = New System.Windows.Forms.Label()
        Me.c_1_h1 = New MideVan.CtrNumero()
        Me.c_1_h0 = New MideVan.CtrNumero()
        Me.c_1_A2 = New MideVan.CtrNumero()
        Me.c_1_A1 = New MideVan.CtrNumero()
        Me.c_1_B2 = New MideVan.CtrNumero()
        Me.c_1_B1 = New MideVan.CtrNumero()
        Me.c_1_B0 = New MideVan.CtrNumero()
        Me.c_1_A0 = New MideVan.CtrNumero()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lb_demo_3 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.c_2_C0 = New MideVan.CtrNumero()
        Me.c_2_E0 = New MideVan.CtrNumero()
        Me.c_2_A0 = New MideVan.CtrNumero()
        Me.c_2_E1 = New MideVan.CtrNumero()
        Me.c_2_h = New MideVan.CtrNumero()
        Me.c_2_C1 = New MideVan.CtrNumero()
        Me.c_2_A1 = New MideVan.CtrNumero()
        Me.c_2_D1 = New MideVan.CtrNumero()
        Me.c_2_B1 = New MideVan.CtrNumero()
        Me.c_2_D0 = New MideVan.CtrNumero()
        Me.c_2_B0 = New MideVan.CtrNumero()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lb_demo_4 = New System.Windows.Forms.Label()
        Me.c_3_C0 = New MideVan.CtrNumero()
        Me.c_3_A0 = New MideVan.CtrNumero()
        Me.c_3_E0 = New MideVan.CtrNumero()
        Me.c_3_A1 = New MideVan.CtrNumero()
        Me.c_3_h = New MideVan.CtrNumero()
        Me.c_3_C1 = New MideVan.CtrNumero()
        Me.c_3_E1 = New MideVan.CtrNumero()
        Me.c_3_B1 = New MideVan.CtrNumero()
        Me.c_3_D1 = New MideVan.CtrNumero()
        Me.c_3_B0 = New MideVan.CtrNumero()
        Me.c_3_D0 = New MideVan.CtrNumero()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.c_4_A0 = New MideVan.CtrNumero()
        Me.c_4_B1 = New MideVan.CtrNumero()
        Me.c_4_C2 = New MideVan.CtrNumero()
        Me.c_4_D3 = New MideVan.CtrNumero()
        Me.lb_demo_5 = New System.Windows.Forms.Label()
        Me.c_4_h0 = New MideVan.CtrNumero()
        Me.lb_demo_6 = New System.Windows.Forms.Label()
        Me.c_4_A1 = New MideVan.CtrNumero()
        Me.c_4_E2 = New MideVan.CtrNumero()
        Me.c_4_A2 = New MideVan.CtrNumero()
        Me.c_4_E3 = New MideVan.CtrNumero()
        Me.c_4_h1 = New MideVan.CtrNumero()
        Me.c_4_C3 = New MideVan.CtrNumero()
        Me.c_4_A3 = New MideVan.CtrNumero()
        Me.c_4_B3 = New MideVan.CtrNumero()
        Me.c_4_D2 = New MideVan.CtrNumero()
        Me.c_4_B2 = New MideVan.CtrNumero()
        Me.c_4_B0 = New MideVan.CtrNumero()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.c_6_A0 = New MideVan.CtrNumero()
        Me.c_6_B1 = New MideVan.CtrNumero()
        Me.c_6_C2 = New MideVan.CtrNumero()
        Me.c_6_B3 = New MideVan.CtrNumero()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c_6_h0 = New MideVan.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_6_A1 = New MideVan.CtrNumero()
        Me.c_6_A2 = New MideVan.CtrNumero()
        Me.c_6_E2 = New MideVan.CtrNumero()
        Me.c_6_A3 = New MideVan.CtrNumero()
        Me.c_6_h1 = New MideVan.CtrNumero()
        Me.c_6_C3 = New MideVan.CtrNumero()
        Me.c_6_E3 = New MideVan.CtrNumero()
        Me.c_6_D3 = New MideVan.CtrNumero()
        Me.c_6_B2 = New MideVan.CtrNumero()
        Me.c_6_D2 = New MideVan.CtrNumero()
        Me.c_6_B0 = New MideVan.CtrNumero()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.c_Cperc = New MideVan.CtrNumero()
        Me.c_Cicl = New MideVan.CtrNumero()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_perc = New MideVan.CtrNumero()
        Me.c_icl = New MideVan.CtrNumero()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.c_5_D2 = New MideVan.CtrNumero()
        Me.c_5_C2 = New MideVan.CtrNumero()
        Me.c_5_G2 = New MideVan.CtrNumero()
        Me.c_5_F2 = New MideVan.CtrNumero()
        Me.c_5_C3 = New MideVan.CtrNumero()
        Me.c_5_D3 = New MideVan.CtrNumero()
        Me.c_5_G3 = New MideVan.CtrNumero()
        Me.c_5_F3 = New MideVan.CtrNumero()
        Me.c_5_H3 = New MideVan.CtrNumero()
        Me.c_5_B3 = New MideVan.CtrNumero()
        Me.c_5_H2 = New MideVan.CtrNumero()
        Me.c_5_B2 = New MideVan.CtrNumero()
        Me.c_5_A3 = New MideVan.CtrNumero()
        Me.c_5_A2 = New MideVan.CtrNumero()
        Me.c_5_A1 = New MideVan.CtrNumero()
        Me.c_5_A0 = New MideVan.CtrNumero()
        Me.lb_demo_7 = New System.Windows.Forms.Label()
        Me.c_5_h0 = New MideVan.CtrNumero()
        Me.lb_demo_8 = New System.Windows.Forms.Label()
        Me.c_5_h1 = New MideVan.CtrNumero()
        Me.c_5_B = New MideVan.CtrNumero()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.rb_0 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rb_1 = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rb_2 = New System.Windows.Forms.RadioButton()
        Me.cb_agg = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.rb_3 = New System.Windows.Forms.RadioButton()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.rb_4 = New System.Windows.Forms.RadioButton()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.rb_0_1 = New System.Windows.Forms.RadioButton()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.rb_5 = New System.Windows.Forms.RadioButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.ItemSize = New System.Drawing.Size(19, 20)
        Me.TabControl1.Location = New System.Drawing.Point(148, 2)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(408, 448)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage6.Controls.Add(Me.Panel13)
        Me.TabPage6.Location = New System.Drawing.Point(24, 4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(380, 440)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "|               |"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = CType(resources.GetObject("Panel13.BackgroundImage"), System.Drawing.Image)
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel13.Controls.Add(Me.lb_demo_9)
        Me.Panel13.Controls.Add(Me.c_1_1_h)
        Me.Panel13.Controls.Add(Me.c_1_1_A1)
        Me.Panel13.Controls.Add(Me.c_1_1_B1)
        Me.Panel13.Controls.Add(Me.c_1_1_B0)
        Me.Panel13.Controls.Add(Me.c_1_1_A0)
        Me.Panel13.Location = New System.Drawing.Point(6, 6)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(370, 429)
        Me.Panel13.TabIndex = 11
        '
        'lb_demo_9
        '
        Me.lb_demo_9.AutoSize = True
        Me.lb_demo_9.BackColor = System.Drawing.Color.Yellow
        Me.lb_demo_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_demo_9.ForeColor = System.Drawing.Color.Red
        Me.lb_demo_9.Location = New System.Drawing.Point(0, 171)
        Me.lb_demo_9.Name = "lb_demo_9"
        Me.lb_demo_9.Size = New System.Drawing.Size(66, 16)
        Me.lb_demo_9.TabIndex = 14
        Me.lb_demo_9.Text = "vers. DEMO"
        Me.lb_demo_9.Visible = False
        '
        'c_1_1_h
        '
        Me.c_1_1_h.Location = New System.Drawing.Point(5, 188)
        Me.c_1_1_h.Name = "c_1_1_h"
        Me.c_1_1_h.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_1_h.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_1_h.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_1_h.NumValore = 300.0R
        Me.c_1_1_h.Size = New System.Drawing.Size(56, 20)
        Me.c_1_1_h.TabIndex = 12
        '
        'c_1_1_A1
        '
        Me.c_1_1_A1.Location = New System.Drawing.Point(299, 341)
        Me.c_1_1_A1.Name = "c_1_1_A1"
        Me.c_1_1_A1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_1_A1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_1_A1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_1_A1.NumValore = 60.0R
        Me.c_1_1_A1.Size = New System.Drawing.Size(56, 20)
        Me.c_1_1_A1.TabIndex = 11
        '
        'c_1_1_B1
        '
        Me.c_1_1_B1.Location = New System.Drawing.Point(225, 378)
        Me.c_1_1_B1.Name = "c_1_1_B1"
        Me.c_1_1_B1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_1_B1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_1_B1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_1_B1.NumValore = 100.0R
        Me.c_1_1_B1.Size = New System.Drawing.Size(56, 20)
        Me.c_1_1_B1.TabIndex = 9
        '
        'c_1_1_B0
        '
        Me.c_1_1_B0.Location = New System.Drawing.Point(225, 48)
        Me.c_1_1_B0.Name = "c_1_1_B0"
        Me.c_1_1_B0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_1_B0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_1_B0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_1_B0.NumValore = 100.0R
        Me.c_1_1_B0.Size = New System.Drawing.Size(56, 20)
        Me.c_1_1_B0.TabIndex = 6
        '
        'c_1_1_A0
        '
        Me.c_1_1_A0.Location = New System.Drawing.Point(299, 19)
        Me.c_1_1_A0.Name = "c_1_1_A0"
        Me.c_1_1_A0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_1_A0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_1_A0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_1_A0.NumValore = 30.0R
        Me.c_1_1_A0.Size = New System.Drawing.Size(56, 20)
        Me.c_1_1_A0.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Location = New System.Drawing.Point(24, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabPage1.Size = New System.Drawing.Size(380, 440)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "|               |"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel4.Controls.Add(Me.lb_demo_2)
        Me.Panel4.Controls.Add(Me.lb_demo_1)
        Me.Panel4.Controls.Add(Me.c_1_h1)
        Me.Panel4.Controls.Add(Me.c_1_h0)
        Me.Panel4.Controls.Add(Me.c_1_A2)
        Me.Panel4.Controls.Add(Me.c_1_A1)
        Me.Panel4.Controls.Add(Me.c_1_B2)
        Me.Panel4.Controls.Add(Me.c_1_B1)
        Me.Panel4.Controls.Add(Me.c_1_B0)
        Me.Panel4.Controls.Add(Me.c_1_A0)
        Me.Panel4.Location = New System.Drawing.Point(6, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(370, 430)
        Me.Panel4.TabIndex = 10
        '
        'lb_demo_2
        '
        Me.lb_demo_2.AutoSize = True
        Me.lb_demo_2.BackColor = System.Drawing.Color.Yellow
        Me.lb_demo_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_demo_2.ForeColor = System.Drawing.Color.Red
        Me.lb_demo_2.Location = New System.Drawing.Point(0, 241)
        Me.lb_demo_2.Name = "lb_demo_2"
        Me.lb_demo_2.Size = New System.Drawing.Size(66, 16)
        Me.lb_demo_2.TabIndex = 15
        Me.lb_demo_2.Text = "vers. DEMO"
        Me.lb_demo_2.Visible = False
        '
        'lb_demo_1
        '
        Me.lb_demo_1.AutoSize = True
        Me.lb_demo_1.BackColor = System.Drawing.Color.Yellow
        Me.lb_demo_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_demo_1.ForeColor = System.Drawing.Color.Red
        Me.lb_demo_1.Location = New System.Drawing.Point(0, 79)
        Me.lb_demo_1.Name = "lb_demo_1"
        Me.lb_demo_1.Size = New System.Drawing.Size(66, 16)
        Me.lb_demo_1.TabIndex = 14
        Me.lb_demo_1.Text = "vers. DEMO"
        Me.lb_demo_1.Visible = False
        '
        'c_1_h1
        '
        Me.c_1_h1.Location = New System.Drawing.Point(5, 258)
        Me.c_1_h1.Name = "c_1_h1"
        Me.c_1_h1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_h1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_h1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_h1.NumValore = 150.0R
        Me.c_1_h1.Size = New System.Drawing.Size(56, 20)
        Me.c_1_h1.TabIndex = 13
        '
        'c_1_h0
        '
        Me.c_1_h0.Location = New System.Drawing.Point(5, 96)
        Me.c_1_h0.Name = "c_1_h0"
        Me.c_1_h0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_h0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_h0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_h0.NumValore = 150.0R
        Me.c_1_h0.Size = New System.Drawing.Size(56, 20)
        Me.c_1_h0.TabIndex = 12
        '
        'c_1_A2
        '
        Me.c_1_A2.Location = New System.Drawing.Point(299, 341)
        Me.c_1_A2.Name = "c_1_A2"
        Me.c_1_A2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_A2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_A2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_A2.NumValore = 60.0R
        Me.c_1_A2.Size = New System.Drawing.Size(56, 20)
        Me.c_1_A2.TabIndex = 11
        '
        'c_1_A1
        '
        Me.c_1_A1.Location = New System.Drawing.Point(299, 178)
        Me.c_1_A1.Name = "c_1_A1"
        Me.c_1_A1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_A1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_A1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_A1.NumValore = 30.0R
        Me.c_1_A1.Size = New System.Drawing.Size(56, 20)
        Me.c_1_A1.TabIndex = 10
        '
        'c_1_B2
        '
        Me.c_1_B2.Location = New System.Drawing.Point(225, 378)
        Me.c_1_B2.Name = "c_1_B2"
        Me.c_1_B2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_B2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_B2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_B2.NumValore = 100.0R
        Me.c_1_B2.Size = New System.Drawing.Size(56, 20)
        Me.c_1_B2.TabIndex = 9
        '
        'c_1_B1
        '
        Me.c_1_B1.Location = New System.Drawing.Point(225, 206)
        Me.c_1_B1.Name = "c_1_B1"
        Me.c_1_B1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_B1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_B1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_B1.NumValore = 100.0R
        Me.c_1_B1.Size = New System.Drawing.Size(56, 20)
        Me.c_1_B1.TabIndex = 8
        '
        'c_1_B0
        '
        Me.c_1_B0.Location = New System.Drawing.Point(225, 48)
        Me.c_1_B0.Name = "c_1_B0"
        Me.c_1_B0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_B0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_B0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_B0.NumValore = 100.0R
        Me.c_1_B0.Size = New System.Drawing.Size(56, 20)
        Me.c_1_B0.TabIndex = 6
        '
        'c_1_A0
        '
        Me.c_1_A0.Location = New System.Drawing.Point(299, 19)
        Me.c_1_A0.Name = "c_1_A0"
        Me.c_1_A0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_1_A0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_1_A0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_1_A0.NumValore = 30.0R
        Me.c_1_A0.Size = New System.Drawing.Size(56, 20)
        Me.c_1_A0.TabIndex = 7
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.lb_demo_3)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Location = New System.Drawing.Point(24, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(380, 440)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "|               |"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lb_demo_3
        '
        Me.lb_demo_3.AutoSize = True
        Me.lb_demo_3.BackColor = System.Drawing.Color.Yellow
        Me.lb_demo_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_demo_3.ForeColor = System.Drawing.Color.Red
        Me.lb_demo_3.Location = New System.Drawing.Point(1, 187)
        Me.lb_demo_3.Name = "lb_demo_3"
        Me.lb_demo_3.Size = New System.Drawing.Size(66, 16)
        Me.lb_demo_3.TabIndex = 17
        Me.lb_demo_3.Text = "vers. DEMO"
        Me.lb_demo_3.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.c_2_C0)
        Me.Panel5.Controls.Add(Me.c_2_E0)
        Me.Panel5.Controls.Add(Me.c_2_A0)
        Me.Panel5.Controls.Add(Me.c_2_E1)
        Me.Panel5.Controls.Add(Me.c_2_h)
        Me.Panel5.Controls.Add(Me.c_2_C1)
        Me.Panel5.Controls.Add(Me.c_2_A1)
        Me.Panel5.Controls.Add(Me.c_2_D1)
        Me.Panel5.Controls.Add(Me.c_2_B1)
        Me.Panel5.Controls.Add(Me.c_2_D0)
        Me.Panel5.Controls.Add(Me.c_2_B0)
        Me.Panel5.Location = New System.Drawing.Point(6, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(370, 430)
        Me.Panel5.TabIndex = 11
        '
        'c_2_C0
        '
        Me.c_2_C0.Location = New System.Drawing.Point(314, 47)
        Me.c_2_C0.Name = "c_2_C0"
        Me.c_2_C0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_C0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_C0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_C0.NumValore = 45.0R
        Me.c_2_C0.Size = New System.Drawing.Size(56, 20)
        Me.c_2_C0.TabIndex = 16
        '
        'c_2_E0
        '
        Me.c_2_E0.Location = New System.Drawing.Point(141, 54)
        Me.c_2_E0.Name = "c_2_E0"
        Me.c_2_E0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_E0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_E0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_E0.NumValore = 15.0R
        Me.c_2_E0.Size = New System.Drawing.Size(56, 20)
        Me.c_2_E0.TabIndex = 15
        '
        'c_2_A0
        '
        Me.c_2_A0.Location = New System.Drawing.Point(141, 35)
        Me.c_2_A0.Name = "c_2_A0"
        Me.c_2_A0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_A0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_A0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_A0.NumValore = 25.0R
        Me.c_2_A0.Size = New System.Drawing.Size(56, 20)
        Me.c_2_A0.TabIndex = 14
        '
        'c_2_E1
        '
        Me.c_2_E1.Location = New System.Drawing.Point(141, 324)
        Me.c_2_E1.Name = "c_2_E1"
        Me.c_2_E1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_E1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_E1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_E1.NumValore = 15.0R
        Me.c_2_E1.Size = New System.Drawing.Size(56, 20)
        Me.c_2_E1.TabIndex = 13
        '
        'c_2_h
        '
        Me.c_2_h.Location = New System.Drawing.Point(0, 198)
        Me.c_2_h.Name = "c_2_h"
        Me.c_2_h.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_h.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_h.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_h.NumValore = 300.0R
        Me.c_2_h.Size = New System.Drawing.Size(56, 20)
        Me.c_2_h.TabIndex = 12
        '
        'c_2_C1
        '
        Me.c_2_C1.Location = New System.Drawing.Point(313, 330)
        Me.c_2_C1.Name = "c_2_C1"
        Me.c_2_C1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_C1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_C1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_C1.NumValore = 100.0R
        Me.c_2_C1.Size = New System.Drawing.Size(56, 20)
        Me.c_2_C1.TabIndex = 11
        '
        'c_2_A1
        '
        Me.c_2_A1.Location = New System.Drawing.Point(141, 305)
        Me.c_2_A1.Name = "c_2_A1"
        Me.c_2_A1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_A1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_A1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_A1.NumValore = 30.0R
        Me.c_2_A1.Size = New System.Drawing.Size(56, 20)
        Me.c_2_A1.TabIndex = 10
        '
        'c_2_D1
        '
        Me.c_2_D1.Location = New System.Drawing.Point(235, 374)
        Me.c_2_D1.Name = "c_2_D1"
        Me.c_2_D1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_D1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_D1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_D1.NumValore = 20.0R
        Me.c_2_D1.Size = New System.Drawing.Size(56, 20)
        Me.c_2_D1.TabIndex = 9
        '
        'c_2_B1
        '
        Me.c_2_B1.Location = New System.Drawing.Point(234, 282)
        Me.c_2_B1.Name = "c_2_B1"
        Me.c_2_B1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_B1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_B1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_B1.NumValore = 100.0R
        Me.c_2_B1.Size = New System.Drawing.Size(56, 20)
        Me.c_2_B1.TabIndex = 8
        '
        'c_2_D0
        '
        Me.c_2_D0.Location = New System.Drawing.Point(236, 80)
        Me.c_2_D0.Name = "c_2_D0"
        Me.c_2_D0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_D0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_D0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_D0.NumValore = 20.0R
        Me.c_2_D0.Size = New System.Drawing.Size(56, 20)
        Me.c_2_D0.TabIndex = 6
        '
        'c_2_B0
        '
        Me.c_2_B0.Location = New System.Drawing.Point(236, 11)
        Me.c_2_B0.Name = "c_2_B0"
        Me.c_2_B0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_2_B0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_2_B0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_2_B0.NumValore = 100.0R
        Me.c_2_B0.Size = New System.Drawing.Size(56, 20)
        Me.c_2_B0.TabIndex = 7
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage3.Controls.Add(Me.Panel6)
        Me.TabPage3.Location = New System.Drawing.Point(24, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(380, 440)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "|               |"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.Controls.Add(Me.lb_demo_4)
        Me.Panel6.Controls.Add(Me.c_3_C0)
        Me.Panel6.Controls.Add(Me.c_3_A0)
        Me.Panel6.Controls.Add(Me.c_3_E0)
        Me.Panel6.Controls.Add(Me.c_3_A1)
        Me.Panel6.Controls.Add(Me.c_3_h)
        Me.Panel6.Controls.Add(Me.c_3_C1)
        Me.Panel6.Controls.Add(Me.c_3_E1)
        Me.Panel6.Controls.Add(Me.c_3_B1)
        Me.Panel6.Controls.Add(Me.c_3_D1)
        Me.Panel6.Controls.Add(Me.c_3_B0)
        Me.Panel6.Controls.Add(Me.c_3_D0)
        Me.Panel6.Location = New System.Drawing.Point(6, 6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(370, 429)
        Me.Panel6.TabIndex = 12
        '
        'lb_demo_4
        '
        Me.lb_demo_4.AutoSize = True
        Me.lb_demo_4.BackColor = System.Drawing.Color.Yellow
        Me.lb_demo_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_demo_4.ForeColor = System.Drawing.Color.Red
        Me.lb_demo_4.Location = New System.Drawing.Point(137, 178)
        Me.lb_demo_4.Name = "lb_demo_4"
        Me.lb_demo_4.Size = New System.Drawing.Size(66, 16)
        Me.lb_demo_4.TabIndex = 17
        Me.lb_demo_4.Text = "vers. DEMO"
        Me.lb_demo_4.Visible = False
        '
        'c_3_C0
        '
        Me.c_3_C0.Location = New System.Drawing.Point(314, 37)
        Me.c_3_C0.Name = "c_3_C0"
        Me.c_3_C0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_C0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_C0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_C0.NumValore = 45.0R
        Me.c_3_C0.Size = New System.Drawing.Size(56, 20)
        Me.c_3_C0.TabIndex = 16
        '
        'c_3_A0
        '
        Me.c_3_A0.Location = New System.Drawing.Point(141, 49)
        Me.c_3_A0.Name = "c_3_A0"
        Me.c_3_A0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_A0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_A0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_A0.NumValore = 25.0R
        Me.c_3_A0.Size = New System.Drawing.Size(56, 20)
        Me.c_3_A0.TabIndex = 15
        '
        'c_3_E0
        '
        Me.c_3_E0.Location = New System.Drawing.Point(141, 30)
        Me.c_3_E0.Name = "c_3_E0"
        Me.c_3_E0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_E0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_E0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_E0.NumValore = 15.0R
        Me.c_3_E0.Size = New System.Drawing.Size(56, 20)
        Me.c_3_E0.TabIndex = 14
        '
        'c_3_A1
        '
        Me.c_3_A1.Location = New System.Drawing.Point(141, 367)
        Me.c_3_A1.Name = "c_3_A1"
        Me.c_3_A1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_A1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_A1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_A1.NumValore = 30.0R
        Me.c_3_A1.Size = New System.Drawing.Size(56, 20)
        Me.c_3_A1.TabIndex = 13
        '
        'c_3_h
        '
        Me.c_3_h.Location = New System.Drawing.Point(142, 195)
        Me.c_3_h.Name = "c_3_h"
        Me.c_3_h.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_h.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_h.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_h.NumValore = 300.0R
        Me.c_3_h.Size = New System.Drawing.Size(56, 20)
        Me.c_3_h.TabIndex = 12
        '
        'c_3_C1
        '
        Me.c_3_C1.Location = New System.Drawing.Point(314, 341)
        Me.c_3_C1.Name = "c_3_C1"
        Me.c_3_C1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_C1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_C1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_C1.NumValore = 100.0R
        Me.c_3_C1.Size = New System.Drawing.Size(56, 20)
        Me.c_3_C1.TabIndex = 11
        '
        'c_3_E1
        '
        Me.c_3_E1.Location = New System.Drawing.Point(141, 348)
        Me.c_3_E1.Name = "c_3_E1"
        Me.c_3_E1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_E1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_E1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_E1.NumValore = 15.0R
        Me.c_3_E1.Size = New System.Drawing.Size(56, 20)
        Me.c_3_E1.TabIndex = 10
        '
        'c_3_B1
        '
        Me.c_3_B1.Location = New System.Drawing.Point(235, 387)
        Me.c_3_B1.Name = "c_3_B1"
        Me.c_3_B1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_B1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_B1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_B1.NumValore = 100.0R
        Me.c_3_B1.Size = New System.Drawing.Size(56, 20)
        Me.c_3_B1.TabIndex = 9
        '
        'c_3_D1
        '
        Me.c_3_D1.Location = New System.Drawing.Point(236, 295)
        Me.c_3_D1.Name = "c_3_D1"
        Me.c_3_D1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_D1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_D1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_D1.NumValore = 20.0R
        Me.c_3_D1.Size = New System.Drawing.Size(56, 20)
        Me.c_3_D1.TabIndex = 8
        '
        'c_3_B0
        '
        Me.c_3_B0.Location = New System.Drawing.Point(236, 70)
        Me.c_3_B0.Name = "c_3_B0"
        Me.c_3_B0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_B0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_B0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_B0.NumValore = 100.0R
        Me.c_3_B0.Size = New System.Drawing.Size(56, 20)
        Me.c_3_B0.TabIndex = 6
        '
        'c_3_D0
        '
        Me.c_3_D0.Location = New System.Drawing.Point(236, 2)
        Me.c_3_D0.Name = "c_3_D0"
        Me.c_3_D0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_3_D0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_3_D0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_3_D0.NumValore = 20.0R
        Me.c_3_D0.Size = New System.Drawing.Size(56, 20)
        Me.c_3_D0.TabIndex = 7
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage4.Controls.Add(Me.Panel7)
        Me.TabPage4.Location = New System.Drawing.Point(24, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(380, 440)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "|               |"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel7.Controls.Add(Me.c_4_A0)
        Me.Panel7.Controls.Add(Me.c_4_B1)
        Me.Panel7.Controls.Add(Me.c_4_C2)
        Me.Panel7.Controls.Add(Me.c_4_D3)
        Me.Panel7.Controls.Add(Me.lb_demo_5)
        Me.Panel7.Controls.Add(Me.c_4_h0)
        Me.Panel7.Controls.Add(Me.lb_demo_6)
        Me.Panel7.Controls.Add(Me.c_4_A1)
        Me.Panel7.Controls.Add(Me.c_4_E2)
        Me.Panel7.Controls.Add(Me.c_4_A2)
        Me.Panel7.Controls.Add(Me.c_4_E3)
        Me.Panel7.Controls.Add(Me.c_4_h1)
        Me.Panel7.Controls.Add(Me.c_4_C3)
        Me.Panel7.Controls.Add(Me.c_4_A3)
        Me.Panel7.Controls.Add(Me.c_4_B3)
        Me.Panel7.Controls.Add(Me.c_4_D2)
        Me.Panel7.Controls.Add(Me.c_4_B2)
        Me.Panel7.Controls.Add(Me.c_4_B0)
        Me.Panel7.Location = New System.Drawing.Point(4, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(370, 432)
        Me.Panel7.TabIndex = 13
        '
        'c_4_A0
        '
        Me.c_4_A0.Location = New System.Drawing.Point(314, 27)
        Me.c_4_A0.Name = "c_4_A0"
        Me.c_4_A0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_A0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_A0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_A0.NumValore = 30.0R
        Me.c_4_A0.Size = New System.Drawing.Size(56, 20)
        Me.c_4_A0.TabIndex = 23
        '
        'c_4_B1
        '
        Me.c_4_B1.Location = New System.Drawing.Point(235, 115)
        Me.c_4_B1.Name = "c_4_B1"
        Me.c_4_B1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_B1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_B1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_B1.NumValore = 100.0R
        Me.c_4_B1.Size = New System.Drawing.Size(56, 20)
        Me.c_4_B1.TabIndex = 22
        '
        'c_4_C2
        '
        Me.c_4_C2.Location = New System.Drawing.Point(314, 221)
        Me.c_4_C2.Name = "c_4_C2"
        Me.c_4_C2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_C2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_C2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_C2.NumValore = 50.0R
        Me.c_4_C2.Size = New System.Drawing.Size(56, 20)
        Me.c_4_C2.TabIndex = 21
        '
        'c_4_D3
        '
        Me.c_4_D3.Location = New System.Drawing.Point(236, 374)
        Me.c_4_D3.Name = "c_4_D3"
        Me.c_4_D3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_D3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_D3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_D3.NumValore = 20.0R
        Me.c_4_D3.Size = New System.Drawing.Size(56, 20)
        Me.c_4_D3.TabIndex = 20
        '
        'lb_demo_5
        '
        Me.lb_demo_5.AutoSize = True
        Me.lb_demo_5.BackColor = System.Drawing.Color.Yellow
        Me.lb_demo_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_demo_5.ForeColor = System.Drawing.Color.Red
        Me.lb_demo_5.Location = New System.Drawing.Point(0, 84)
        Me.lb_demo_5.Name = "lb_demo_5"
        Me.lb_demo_5.Size = New System.Drawing.Size(66, 16)
        Me.lb_demo_5.TabIndex = 19
        Me.lb_demo_5.Text = "vers. DEMO"
        Me.lb_demo_5.Visible = False
        '
        'c_4_h0
        '
        Me.c_4_h0.Location = New System.Drawing.Point(5, 101)
        Me.c_4_h0.Name = "c_4_h0"
        Me.c_4_h0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_h0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_h0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_h0.NumValore = 100.0R
        Me.c_4_h0.Size = New System.Drawing.Size(56, 20)
        Me.c_4_h0.TabIndex = 18
        '
        'lb_demo_6
        '
        Me.lb_demo_6.AutoSize = True
        Me.lb_demo_6.BackColor = System.Drawing.Color.Yellow
        Me.lb_demo_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_demo_6.ForeColor = System.Drawing.Color.Red
        Me.lb_demo_6.Location = New System.Drawing.Point(0, 244)
        Me.lb_demo_6.Name = "lb_demo_6"
        Me.lb_demo_6.Size = New System.Drawing.Size(66, 16)
        Me.lb_demo_6.TabIndex = 17
        Me.lb_demo_6.Text = "vers. DEMO"
        Me.lb_demo_6.Visible = False
        '
        'c_4_A1
        '
        Me.c_4_A1.Location = New System.Drawing.Point(314, 142)
        Me.c_4_A1.Name = "c_4_A1"
        Me.c_4_A1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_A1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_A1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_A1.NumValore = 30.0R
        Me.c_4_A1.Size = New System.Drawing.Size(56, 20)
        Me.c_4_A1.TabIndex = 16
        '
        'c_4_E2
        '
        Me.c_4_E2.Location = New System.Drawing.Point(141, 225)
        Me.c_4_E2.Name = "c_4_E2"
        Me.c_4_E2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_E2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_E2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_E2.Size = New System.Drawing.Size(56, 20)
        Me.c_4_E2.TabIndex = 15
        '
        'c_4_A2
        '
        Me.c_4_A2.Location = New System.Drawing.Point(141, 206)
        Me.c_4_A2.Name = "c_4_A2"
        Me.c_4_A2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_A2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_A2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_A2.NumValore = 30.0R
        Me.c_4_A2.Size = New System.Drawing.Size(56, 20)
        Me.c_4_A2.TabIndex = 14
        '
        'c_4_E3
        '
        Me.c_4_E3.Location = New System.Drawing.Point(141, 322)
        Me.c_4_E3.Name = "c_4_E3"
        Me.c_4_E3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_E3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_E3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_E3.Size = New System.Drawing.Size(56, 20)
        Me.c_4_E3.TabIndex = 13
        '
        'c_4_h1
        '
        Me.c_4_h1.Location = New System.Drawing.Point(5, 261)
        Me.c_4_h1.Name = "c_4_h1"
        Me.c_4_h1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_h1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_h1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_h1.NumValore = 200.0R
        Me.c_4_h1.Size = New System.Drawing.Size(56, 20)
        Me.c_4_h1.TabIndex = 12
        '
        'c_4_C3
        '
        Me.c_4_C3.Location = New System.Drawing.Point(314, 330)
        Me.c_4_C3.Name = "c_4_C3"
        Me.c_4_C3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_C3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_C3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_C3.NumValore = 90.0R
        Me.c_4_C3.Size = New System.Drawing.Size(56, 20)
        Me.c_4_C3.TabIndex = 11
        '
        'c_4_A3
        '
        Me.c_4_A3.Location = New System.Drawing.Point(141, 303)
        Me.c_4_A3.Name = "c_4_A3"
        Me.c_4_A3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_A3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_A3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_A3.NumValore = 30.0R
        Me.c_4_A3.Size = New System.Drawing.Size(56, 20)
        Me.c_4_A3.TabIndex = 10
        '
        'c_4_B3
        '
        Me.c_4_B3.Location = New System.Drawing.Point(235, 282)
        Me.c_4_B3.Name = "c_4_B3"
        Me.c_4_B3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_B3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_B3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_B3.NumValore = 100.0R
        Me.c_4_B3.Size = New System.Drawing.Size(56, 20)
        Me.c_4_B3.TabIndex = 9
        '
        'c_4_D2
        '
        Me.c_4_D2.Location = New System.Drawing.Point(236, 254)
        Me.c_4_D2.Name = "c_4_D2"
        Me.c_4_D2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_D2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_D2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_D2.NumValore = 20.0R
        Me.c_4_D2.Size = New System.Drawing.Size(56, 20)
        Me.c_4_D2.TabIndex = 8
        '
        'c_4_B2
        '
        Me.c_4_B2.Location = New System.Drawing.Point(236, 186)
        Me.c_4_B2.Name = "c_4_B2"
        Me.c_4_B2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_B2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_B2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_B2.NumValore = 100.0R
        Me.c_4_B2.Size = New System.Drawing.Size(56, 20)
        Me.c_4_B2.TabIndex = 6
        '
        'c_4_B0
        '
        Me.c_4_B0.Location = New System.Drawing.Point(235, 56)
        Me.c_4_B0.Name = "c_4_B0"
        Me.c_4_B0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_4_B0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_4_B0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_4_B0.NumValore = 100.0R
        Me.c_4_B0.Size = New System.Drawing.Size(56, 20)
        Me.c_4_B0.TabIndex = 7
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Panel15)
        Me.TabPage7.Location = New System.Drawing.Point(24, 4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(380, 440)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "|               |"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel15.BackgroundImage = CType(resources.GetObject("Panel15.BackgroundImage"), System.Drawing.Image)
        Me.Panel15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel15.Controls.Add(Me.c_6_A0)
        Me.Panel15.Controls.Add(Me.c_6_B1)
        Me.Panel15.Controls.Add(Me.c_6_C2)
        Me.Panel15.Controls.Add(Me.c_6_B3)
        Me.Panel15.Controls.Add(Me.Label4)
        Me.Panel15.Controls.Add(Me.c_6_h0)
        Me.Panel15.Controls.Add(Me.Label5)
        Me.Panel15.Controls.Add(Me.c_6_A1)
        Me.Panel15.Controls.Add(Me.c_6_A2)
        Me.Panel15.Controls.Add(Me.c_6_E2)
        Me.Panel15.Controls.Add(Me.c_6_A3)
        Me.Panel15.Controls.Add(Me.c_6_h1)
        Me.Panel15.Controls.Add(Me.c_6_C3)
        Me.Panel15.Controls.Add(Me.c_6_E3)
        Me.Panel15.Controls.Add(Me.c_6_D3)
        Me.Panel15.Controls.Add(Me.c_6_B2)
        Me.Panel15.Controls.Add(Me.c_6_D2)
        Me.Panel15.Controls.Add(Me.c_6_B0)
        Me.Panel15.Location = New System.Drawing.Point(5, 4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(370, 432)
        Me.Panel15.TabIndex = 14
        '
        'c_6_A0
        '
        Me.c_6_A0.Location = New System.Drawing.Point(314, 27)
        Me.c_6_A0.Name = "c_6_A0"
        Me.c_6_A0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_A0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_A0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_A0.NumValore = 30.0R
        Me.c_6_A0.Size = New System.Drawing.Size(56, 20)
        Me.c_6_A0.TabIndex = 23
        '
        'c_6_B1
        '
        Me.c_6_B1.Location = New System.Drawing.Point(235, 89)
        Me.c_6_B1.Name = "c_6_B1"
        Me.c_6_B1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_B1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_B1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_B1.NumValore = 100.0R
        Me.c_6_B1.Size = New System.Drawing.Size(56, 20)
        Me.c_6_B1.TabIndex = 22
        '
        'c_6_C2
        '
        Me.c_6_C2.Location = New System.Drawing.Point(314, 221)
        Me.c_6_C2.Name = "c_6_C2"
        Me.c_6_C2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_C2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_C2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_C2.NumValore = 50.0R
        Me.c_6_C2.Size = New System.Drawing.Size(56, 20)
        Me.c_6_C2.TabIndex = 21
        '
        'c_6_B3
        '
        Me.c_6_B3.Location = New System.Drawing.Point(236, 377)
        Me.c_6_B3.Name = "c_6_B3"
        Me.c_6_B3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_B3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_B3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_B3.NumValore = 100.0R
        Me.c_6_B3.Size = New System.Drawing.Size(56, 20)
        Me.c_6_B3.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Yellow
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(0, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "vers. DEMO"
        Me.Label4.Visible = False
        '
        'c_6_h0
        '
        Me.c_6_h0.Location = New System.Drawing.Point(5, 101)
        Me.c_6_h0.Name = "c_6_h0"
        Me.c_6_h0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_h0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_h0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_h0.NumValore = 100.0R
        Me.c_6_h0.Size = New System.Drawing.Size(56, 20)
        Me.c_6_h0.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Yellow
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(0, 244)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "vers. DEMO"
        Me.Label5.Visible = False
        '
        'c_6_A1
        '
        Me.c_6_A1.Location = New System.Drawing.Point(314, 118)
        Me.c_6_A1.Name = "c_6_A1"
        Me.c_6_A1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_A1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_A1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_A1.NumValore = 30.0R
        Me.c_6_A1.Size = New System.Drawing.Size(56, 20)
        Me.c_6_A1.TabIndex = 16
        '
        'c_6_A2
        '
        Me.c_6_A2.Location = New System.Drawing.Point(141, 235)
        Me.c_6_A2.Name = "c_6_A2"
        Me.c_6_A2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_A2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_A2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_A2.NumValore = 30.0R
        Me.c_6_A2.Size = New System.Drawing.Size(56, 20)
        Me.c_6_A2.TabIndex = 15
        '
        'c_6_E2
        '
        Me.c_6_E2.Location = New System.Drawing.Point(141, 216)
        Me.c_6_E2.Name = "c_6_E2"
        Me.c_6_E2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_E2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_E2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_E2.Size = New System.Drawing.Size(56, 20)
        Me.c_6_E2.TabIndex = 14
        '
        'c_6_A3
        '
        Me.c_6_A3.Location = New System.Drawing.Point(141, 355)
        Me.c_6_A3.Name = "c_6_A3"
        Me.c_6_A3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_A3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_A3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_A3.NumValore = 30.0R
        Me.c_6_A3.Size = New System.Drawing.Size(56, 20)
        Me.c_6_A3.TabIndex = 13
        '
        'c_6_h1
        '
        Me.c_6_h1.Location = New System.Drawing.Point(5, 261)
        Me.c_6_h1.Name = "c_6_h1"
        Me.c_6_h1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_h1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_h1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_h1.NumValore = 200.0R
        Me.c_6_h1.Size = New System.Drawing.Size(56, 20)
        Me.c_6_h1.TabIndex = 12
        '
        'c_6_C3
        '
        Me.c_6_C3.Location = New System.Drawing.Point(314, 330)
        Me.c_6_C3.Name = "c_6_C3"
        Me.c_6_C3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_C3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_C3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_C3.NumValore = 90.0R
        Me.c_6_C3.Size = New System.Drawing.Size(56, 20)
        Me.c_6_C3.TabIndex = 11
        '
        'c_6_E3
        '
        Me.c_6_E3.Location = New System.Drawing.Point(141, 336)
        Me.c_6_E3.Name = "c_6_E3"
        Me.c_6_E3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_E3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_E3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_E3.Size = New System.Drawing.Size(56, 20)
        Me.c_6_E3.TabIndex = 10
        '
        'c_6_D3
        '
        Me.c_6_D3.Location = New System.Drawing.Point(235, 284)
        Me.c_6_D3.Name = "c_6_D3"
        Me.c_6_D3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_D3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_D3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_D3.NumValore = 20.0R
        Me.c_6_D3.Size = New System.Drawing.Size(56, 20)
        Me.c_6_D3.TabIndex = 9
        '
        'c_6_B2
        '
        Me.c_6_B2.Location = New System.Drawing.Point(236, 257)
        Me.c_6_B2.Name = "c_6_B2"
        Me.c_6_B2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_B2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_B2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_B2.NumValore = 100.0R
        Me.c_6_B2.Size = New System.Drawing.Size(56, 20)
        Me.c_6_B2.TabIndex = 8
        '
        'c_6_D2
        '
        Me.c_6_D2.Location = New System.Drawing.Point(236, 186)
        Me.c_6_D2.Name = "c_6_D2"
        Me.c_6_D2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_D2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_D2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_D2.NumValore = 20.0R
        Me.c_6_D2.Size = New System.Drawing.Size(56, 20)
        Me.c_6_D2.TabIndex = 6
        '
        'c_6_B0
        '
        Me.c_6_B0.Location = New System.Drawing.Point(235, 56)
        Me.c_6_B0.Name = "c_6_B0"
        Me.c_6_B0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_6_B0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_6_B0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_6_B0.NumValore = 100.0R
        Me.c_6_B0.Size = New System.Drawing.Size(56, 20)
        Me.c_6_B0.TabIndex = 7
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage5.Controls.Add(Me.Panel10)
        Me.TabPage5.Location = New System.Drawing.Point(24, 4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(380, 440)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "|               |"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel10.BackgroundImage = CType(resources.GetObject("Panel10.BackgroundImage"), System.Drawing.Image)
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel10.Controls.Add(Me.Button3)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.c_perc)
        Me.Panel10.Controls.Add(Me.c_icl)
        Me.Panel10.Controls.Add(Me.Label93)
        Me.Panel10.Controls.Add(Me.c_5_D2)
        Me.Panel10.Controls.Add(Me.c_5_C2)
        Me.Panel10.Controls.Add(Me.c_5_G2)
        Me.Panel10.Controls.Add(Me.c_5_F2)
        Me.Panel10.Controls.Add(Me.c_5_C3)
        Me.Panel10.Controls.Add(Me.c_5_D3)
        Me.Panel10.Controls.Add(Me.c_5_G3)
        Me.Panel10.Controls.Add(Me.c_5_F3)
        Me.Panel10.Controls.Add(Me.c_5_H3)
        Me.Panel10.Controls.Add(Me.c_5_B3)
        Me.Panel10.Controls.Add(Me.c_5_H2)
        Me.Panel10.Controls.Add(Me.c_5_B2)
        Me.Panel10.Controls.Add(Me.c_5_A3)
        Me.Panel10.Controls.Add(Me.c_5_A2)
        Me.Panel10.Controls.Add(Me.c_5_A1)
        Me.Panel10.Controls.Add(Me.c_5_A0)
        Me.Panel10.Controls.Add(Me.lb_demo_7)
        Me.Panel10.Controls.Add(Me.c_5_h0)
        Me.Panel10.Controls.Add(Me.lb_demo_8)
        Me.Panel10.Controls.Add(Me.c_5_h1)
        Me.Panel10.Controls.Add(Me.c_5_B)
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Location = New System.Drawing.Point(4, 4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(370, 432)
        Me.Panel10.TabIndex = 14
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(0, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 25)
        Me.Button3.TabIndex = 117
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.c_Cperc)
        Me.Panel11.Controls.Add(Me.c_Cicl)
        Me.Panel11.Controls.Add(Me.Label2)
        Me.Panel11.Controls.Add(Me.Label3)
        Me.Panel11.Location = New System.Drawing.Point(315, 353)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(54, 61)
        Me.Panel11.TabIndex = 116
        '
        'c_Cperc
        '
        Me.c_Cperc.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_Cperc.Location = New System.Drawing.Point(7, 18)
        Me.c_Cperc.Margin = New System.Windows.Forms.Padding(4)
        Me.c_Cperc.Name = "c_Cperc"
        Me.c_Cperc.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_Cperc.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_Cperc.Size = New System.Drawing.Size(33, 18)
        Me.c_Cperc.TabIndex = 116
        '
        'c_Cicl
        '
        Me.c_Cicl.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.c_Cicl.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_Cicl.Location = New System.Drawing.Point(7, 1)
        Me.c_Cicl.Margin = New System.Windows.Forms.Padding(4)
        Me.c_Cicl.Name = "c_Cicl"
        Me.c_Cicl.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angoli, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_Cicl.Size = New System.Drawing.Size(43, 18)
        Me.c_Cicl.TabIndex = 115
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 24)
        Me.Label2.TabIndex = 112
        Me.Label2.Text = "inclinazione " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "costole"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(39, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 14)
        Me.Label3.TabIndex = 118
        Me.Label3.Text = "%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_perc
        '
        Me.c_perc.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_perc.Location = New System.Drawing.Point(60, 397)
        Me.c_perc.Margin = New System.Windows.Forms.Padding(4)
        Me.c_perc.Name = "c_perc"
        Me.c_perc.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_perc.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_perc.Size = New System.Drawing.Size(28, 18)
        Me.c_perc.TabIndex = 114
        '
        'c_icl
        '
        Me.c_icl.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_icl.Location = New System.Drawing.Point(60, 380)
        Me.c_icl.Margin = New System.Windows.Forms.Padding(4)
        Me.c_icl.Name = "c_icl"
        Me.c_icl.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angoli, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_icl.Size = New System.Drawing.Size(37, 18)
        Me.c_icl.TabIndex = 110
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(3, 383)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(55, 24)
        Me.Label93.TabIndex = 111
        Me.Label93.Text = "inclinazione " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pannello ="
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_5_D2
        '
        Me.c_5_D2.Location = New System.Drawing.Point(240, 141)
        Me.c_5_D2.Name = "c_5_D2"
        Me.c_5_D2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_D2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_D2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_D2.Size = New System.Drawing.Size(50, 20)
        Me.c_5_D2.TabIndex = 38
        '
        'c_5_C2
        '
        Me.c_5_C2.Location = New System.Drawing.Point(240, 122)
        Me.c_5_C2.Name = "c_5_C2"
        Me.c_5_C2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_C2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_C2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_C2.Size = New System.Drawing.Size(50, 20)
        Me.c_5_C2.TabIndex = 37
        '
        'c_5_G2
        '
        Me.c_5_G2.Location = New System.Drawing.Point(240, 248)
        Me.c_5_G2.Name = "c_5_G2"
        Me.c_5_G2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_G2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_G2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_G2.Size = New System.Drawing.Size(50, 20)
        Me.c_5_G2.TabIndex = 36
        '
        'c_5_F2
        '
        Me.c_5_F2.Location = New System.Drawing.Point(240, 229)
        Me.c_5_F2.Name = "c_5_F2"
        Me.c_5_F2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_F2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_F2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_F2.Size = New System.Drawing.Size(50, 20)
        Me.c_5_F2.TabIndex = 35
        '
        'c_5_C3
        '
        Me.c_5_C3.Location = New System.Drawing.Point(134, 259)
        Me.c_5_C3.Name = "c_5_C3"
        Me.c_5_C3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_C3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_C3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_C3.Size = New System.Drawing.Size(50, 20)
        Me.c_5_C3.TabIndex = 34
        '
        'c_5_D3
        '
        Me.c_5_D3.Location = New System.Drawing.Point(134, 240)
        Me.c_5_D3.Name = "c_5_D3"
        Me.c_5_D3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_D3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_D3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_D3.Size = New System.Drawing.Size(50, 20)
        Me.c_5_D3.TabIndex = 33
        '
        'c_5_G3
        '
        Me.c_5_G3.Location = New System.Drawing.Point(240, 380)
        Me.c_5_G3.Name = "c_5_G3"
        Me.c_5_G3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_G3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_G3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_G3.Size = New System.Drawing.Size(50, 20)
        Me.c_5_G3.TabIndex = 32
        '
        'c_5_F3
        '
        Me.c_5_F3.Location = New System.Drawing.Point(240, 361)
        Me.c_5_F3.Name = "c_5_F3"
        Me.c_5_F3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_F3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_F3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_F3.Size = New System.Drawing.Size(50, 20)
        Me.c_5_F3.TabIndex = 31
        '
        'c_5_H3
        '
        Me.c_5_H3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.c_5_H3.Location = New System.Drawing.Point(134, 307)
        Me.c_5_H3.Name = "c_5_H3"
        Me.c_5_H3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_H3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_H3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_H3.Size = New System.Drawing.Size(43, 20)
        Me.c_5_H3.TabIndex = 30
        Me.c_5_H3.Visible = False
        '
        'c_5_B3
        '
        Me.c_5_B3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.c_5_B3.Location = New System.Drawing.Point(134, 288)
        Me.c_5_B3.Name = "c_5_B3"
        Me.c_5_B3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_B3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_B3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_B3.NumValore = 12.0R
        Me.c_5_B3.Size = New System.Drawing.Size(43, 20)
        Me.c_5_B3.TabIndex = 29
        Me.c_5_B3.Visible = False
        '
        'c_5_H2
        '
        Me.c_5_H2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.c_5_H2.Location = New System.Drawing.Point(134, 190)
        Me.c_5_H2.Name = "c_5_H2"
        Me.c_5_H2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_H2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_H2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_H2.Size = New System.Drawing.Size(43, 20)
        Me.c_5_H2.TabIndex = 28
        Me.c_5_H2.Visible = False
        '
        'c_5_B2
        '
        Me.c_5_B2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.c_5_B2.Location = New System.Drawing.Point(134, 171)
        Me.c_5_B2.Name = "c_5_B2"
        Me.c_5_B2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_B2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_B2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_B2.NumValore = 12.0R
        Me.c_5_B2.Size = New System.Drawing.Size(43, 20)
        Me.c_5_B2.TabIndex = 27
        Me.c_5_B2.Visible = False
        '
        'c_5_A3
        '
        Me.c_5_A3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.c_5_A3.Location = New System.Drawing.Point(316, 325)
        Me.c_5_A3.Name = "c_5_A3"
        Me.c_5_A3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_A3.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_A3.Size = New System.Drawing.Size(51, 20)
        Me.c_5_A3.TabIndex = 26
        '
        'c_5_A2
        '
        Me.c_5_A2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.c_5_A2.Location = New System.Drawing.Point(321, 190)
        Me.c_5_A2.Name = "c_5_A2"
        Me.c_5_A2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_A2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_A2.Size = New System.Drawing.Size(47, 20)
        Me.c_5_A2.TabIndex = 25
        '
        'c_5_A1
        '
        Me.c_5_A1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.c_5_A1.Location = New System.Drawing.Point(324, 82)
        Me.c_5_A1.Name = "c_5_A1"
        Me.c_5_A1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_A1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_A1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_A1.Size = New System.Drawing.Size(43, 20)
        Me.c_5_A1.TabIndex = 24
        Me.c_5_A1.Visible = False
        '
        'c_5_A0
        '
        Me.c_5_A0.Location = New System.Drawing.Point(321, 26)
        Me.c_5_A0.Name = "c_5_A0"
        Me.c_5_A0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_A0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_A0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_A0.Size = New System.Drawing.Size(47, 20)
        Me.c_5_A0.TabIndex = 23
        '
        'lb_demo_7
        '
        Me.lb_demo_7.AutoSize = True
        Me.lb_demo_7.BackColor = System.Drawing.Color.Yellow
        Me.lb_demo_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_demo_7.ForeColor = System.Drawing.Color.Red
        Me.lb_demo_7.Location = New System.Drawing.Point(0, 58)
        Me.lb_demo_7.Name = "lb_demo_7"
        Me.lb_demo_7.Size = New System.Drawing.Size(66, 16)
        Me.lb_demo_7.TabIndex = 19
        Me.lb_demo_7.Text = "vers. DEMO"
        Me.lb_demo_7.Visible = False
        '
        'c_5_h0
        '
        Me.c_5_h0.Location = New System.Drawing.Point(2, 76)
        Me.c_5_h0.Name = "c_5_h0"
        Me.c_5_h0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_h0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_h0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_h0.Size = New System.Drawing.Size(56, 20)
        Me.c_5_h0.TabIndex = 18
        '
        'lb_demo_8
        '
        Me.lb_demo_8.AutoSize = True
        Me.lb_demo_8.BackColor = System.Drawing.Color.Yellow
        Me.lb_demo_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_demo_8.ForeColor = System.Drawing.Color.Red
        Me.lb_demo_8.Location = New System.Drawing.Point(0, 244)
        Me.lb_demo_8.Name = "lb_demo_8"
        Me.lb_demo_8.Size = New System.Drawing.Size(66, 16)
        Me.lb_demo_8.TabIndex = 17
        Me.lb_demo_8.Text = "vers. DEMO"
        Me.lb_demo_8.Visible = False
        '
        'c_5_h1
        '
        Me.c_5_h1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.c_5_h1.Location = New System.Drawing.Point(2, 261)
        Me.c_5_h1.Name = "c_5_h1"
        Me.c_5_h1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_h1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_h1.Size = New System.Drawing.Size(56, 20)
        Me.c_5_h1.TabIndex = 12
        '
        'c_5_B
        '
        Me.c_5_B.Location = New System.Drawing.Point(235, 4)
        Me.c_5_B.Name = "c_5_B"
        Me.c_5_B.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezze, MideVan.UMis.TipoDimensione.PuraNonDefinita, 1.0R)
        Me.c_5_B.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Standard, 2, 6, -1, 0)
        Me.c_5_B.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.EccessoDecimali
        Me.c_5_B.Size = New System.Drawing.Size(56, 20)
        Me.c_5_B.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(88, 400)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 14)
        Me.Label1.TabIndex = 115
        Me.Label1.Text = "%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button1.Location = New System.Drawing.Point(482, 450)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 25)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Crea..."
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'rb_0
        '
        Me.rb_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rb_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rb_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_0.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_0.Location = New System.Drawing.Point(0, 0)
        Me.rb_0.Name = "rb_0"
        Me.rb_0.Size = New System.Drawing.Size(142, 60)
        Me.rb_0.TabIndex = 0
        Me.rb_0.Text = "sezione rettangolare " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a due conci"
        Me.rb_0.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rb_0)
        Me.Panel1.Location = New System.Drawing.Point(3, 69)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(144, 62)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rb_1)
        Me.Panel2.Location = New System.Drawing.Point(3, 130)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(144, 62)
        Me.Panel2.TabIndex = 2
        '
        'rb_1
        '
        Me.rb_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rb_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_1.Location = New System.Drawing.Point(0, 0)
        Me.rb_1.Name = "rb_1"
        Me.rb_1.Size = New System.Drawing.Size(142, 60)
        Me.rb_1.TabIndex = 0
        Me.rb_1.TabStop = True
        Me.rb_1.Text = "contrafforte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(lato monte)"
        Me.rb_1.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.rb_2)
        Me.Panel3.Location = New System.Drawing.Point(3, 191)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(144, 62)
        Me.Panel3.TabIndex = 3
        '
        'rb_2
        '
        Me.rb_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rb_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_2.Location = New System.Drawing.Point(0, 0)
        Me.rb_2.Name = "rb_2"
        Me.rb_2.Size = New System.Drawing.Size(142, 60)
        Me.rb_2.TabIndex = 0
        Me.rb_2.TabStop = True
        Me.rb_2.Text = "contrafforte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(lato valle)"
        Me.rb_2.UseVisualStyleBackColor = False
        '
        'cb_agg
        '
        Me.cb_agg.AutoSize = True
        Me.cb_agg.BackColor = System.Drawing.Color.Transparent
        Me.cb_agg.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_agg.Location = New System.Drawing.Point(176, 456)
        Me.cb_agg.Name = "cb_agg"
        Me.cb_agg.Size = New System.Drawing.Size(203, 16)
        Me.cb_agg.TabIndex = 0
        Me.cb_agg.Text = "aggiungi le sezioni in coda a quelle presenti"
        Me.cb_agg.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button2.Location = New System.Drawing.Point(409, 450)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 25)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "annulla"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.rb_3)
        Me.Panel8.Location = New System.Drawing.Point(3, 252)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(144, 62)
        Me.Panel8.TabIndex = 13
        '
        'rb_3
        '
        Me.rb_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rb_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_3.Location = New System.Drawing.Point(0, 0)
        Me.rb_3.Name = "rb_3"
        Me.rb_3.Size = New System.Drawing.Size(142, 60)
        Me.rb_3.TabIndex = 0
        Me.rb_3.TabStop = True
        Me.rb_3.Text = "rettangolare " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "su contrafforte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(" & _
            "lato monte)"
        Me.rb_3.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.rb_4)
        Me.Panel9.Location = New System.Drawing.Point(3, 374)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(144, 62)
        Me.Panel9.TabIndex = 14
        '
        'rb_4
        '
        Me.rb_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rb_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_4.Location = New System.Drawing.Point(0, 0)
        Me.rb_4.Name = "rb_4"
        Me.rb_4.Size = New System.Drawing.Size(142, 60)
        Me.rb_4.TabIndex = 0
        Me.rb_4.TabStop = True
        Me.rb_4.Text = "rettangolare " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "su contrafforte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(" & _
            "lato monte)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[prefabbricato]"
        Me.rb_4.UseVisualStyleBackColor = False
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.rb_0_1)
        Me.Panel12.Location = New System.Drawing.Point(3, 8)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(144, 62)
        Me.Panel12.TabIndex = 15
        '
        'rb_0_1
        '
        Me.rb_0_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rb_0_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.rb_0_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_0_1.Checked = True
        Me.rb_0_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_0_1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_0_1.Location = New System.Drawing.Point(0, 0)
        Me.rb_0_1.Name = "rb_0_1"
        Me.rb_0_1.Size = New System.Drawing.Size(142, 60)
        Me.rb_0_1.TabIndex = 0
        Me.rb_0_1.TabStop = True
        Me.rb_0_1.Text = "sezione rettangolare"
        Me.rb_0_1.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.rb_5)
        Me.Panel14.Location = New System.Drawing.Point(3, 313)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(144, 62)
        Me.Panel14.TabIndex = 16
        '
        'rb_5
        '
        Me.rb_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rb_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_5.Location = New System.Drawing.Point(0, 0)
        Me.rb_5.Name = "rb_5"
        Me.rb_5.Size = New System.Drawing.Size(142, 60)
        Me.rb_5.TabIndex = 0
        Me.rb_5.TabStop = True
        Me.rb_5.Text = "rettangolare " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "su contrafforte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(l" & _
            "ato valle)"
        Me.rb_5.UseVisualStyleBackColor = False
        '
        'MacroStr
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(557, 477)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cb_agg)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MacroStr"
        Me.ShowInTaskbar = False
        Me.Text = "Macro Strutturale : imposta elevato"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
