Partial Class MaterialiNTC
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MaterialiNTC))
        Me.c_cls_NTC_descr = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.c_cls_NTC_SLU_E = New MideVan.CtrNumero
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.c_cls_NTC_SLU_epsilonCu2 = New MideVan.CtrNumero
        Me.c_cls_NTC_SLU_epsilonC2 = New MideVan.CtrNumero
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.c_cls_NTC_SLU_Rf = New MideVan.CtrNumero
        Me.c_cls_NTC_SLU_fcd = New MideVan.CtrNumero
        Me.c_cls_NTC_SLU_gammac = New MideVan.CtrNumero
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.cb_cls_NTC_tipo = New System.Windows.Forms.ComboBox
        Me.c_cls_NTC_SLU_fck = New MideVan.CtrNumero
        Me.Label25 = New System.Windows.Forms.Label
        Me.c_cls_NTC_gamma = New MideVan.CtrNumero
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.c_acc_NTC_descr = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.c_acc_NTC_SLU_fud = New MideVan.CtrNumero
        Me.c_acc_NTC_SLU_fyd = New MideVan.CtrNumero
        Me.c_acc_NTC_SLU_epsilonUd = New MideVan.CtrNumero
        Me.c_acc_NTC_SLU_epsilonYd = New MideVan.CtrNumero
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.c_acc_NTC_SLU_gammaS = New MideVan.CtrNumero
        Me.c_acc_NTC_SLU_f1k = New MideVan.CtrNumero
        Me.c_acc_NTC_SLU_fyk = New MideVan.CtrNumero
        Me.c_acc_NTC_SLU_E = New MideVan.CtrNumero
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.cb_acc_NTC_tipo = New System.Windows.Forms.ComboBox
        Me.btn_mat_EC_confEsci = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.c_rb_6 = New MideVan.CtrNumero
        Me.c_rb_5 = New MideVan.CtrNumero
        Me.c_rb_4 = New MideVan.CtrNumero
        Me.c_rb_3 = New MideVan.CtrNumero
        Me.c_rb_2 = New MideVan.CtrNumero
        Me.c_rb_1 = New MideVan.CtrNumero
        Me.rb_6 = New System.Windows.Forms.RadioButton
        Me.rb_5 = New System.Windows.Forms.RadioButton
        Me.rb_4 = New System.Windows.Forms.RadioButton
        Me.rb_3 = New System.Windows.Forms.RadioButton
        Me.rb_2 = New System.Windows.Forms.RadioButton
        Me.rb_1 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.c_tir_acc_E = New MideVan.CtrNumero
        Me.Label115 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.c_tir_acc_Tmax = New MideVan.CtrNumero
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cb_cls_usa_fnd = New System.Windows.Forms.CheckBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.c_cls_NTC_descr_fnd = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.c_cls_NTC_SLU_E_fnd = New MideVan.CtrNumero
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.c_cls_NTC_SLU_epsilonCu2_fnd = New MideVan.CtrNumero
        Me.c_cls_NTC_SLU_epsilonC2_fnd = New MideVan.CtrNumero
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.c_cls_NTC_SLU_Rf_fnd = New MideVan.CtrNumero
        Me.c_cls_NTC_SLU_fcd_fnd = New MideVan.CtrNumero
        Me.c_cls_NTC_SLU_gammac_fnd = New MideVan.CtrNumero
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.c_cls_NTC_gamma_fnd = New MideVan.CtrNumero
        Me.cb_cls_NTC_tipo_fnd = New System.Windows.Forms.ComboBox
        Me.c_cls_NTC_SLU_fck_fnd = New MideVan.CtrNumero
        Me.Label47 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.cb_cls_usa_pal = New System.Windows.Forms.CheckBox
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.c_cls_NTC_descr_pal = New System.Windows.Forms.TextBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.c_cls_NTC_SLU_E_pal = New MideVan.CtrNumero
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.c_cls_NTC_SLU_epsilonCu2_pal = New MideVan.CtrNumero
        Me.c_cls_NTC_SLU_epsilonC2_pal = New MideVan.CtrNumero
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.c_cls_NTC_SLU_Rf_pal = New MideVan.CtrNumero
        Me.c_cls_NTC_SLU_fcd_pal = New MideVan.CtrNumero
        Me.c_cls_NTC_SLU_gammac_pal = New MideVan.CtrNumero
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.c_cls_NTC_gamma_pal = New MideVan.CtrNumero
        Me.cb_cls_NTC_tipo_pal = New System.Windows.Forms.ComboBox
        Me.c_cls_NTC_SLU_fck_pal = New MideVan.CtrNumero
        Me.Label127 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label97 = New System.Windows.Forms.Label
        Me.cb_cond_amb_fo = New System.Windows.Forms.ComboBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.cb_cond_amb_fm = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.cb_cond_amb_fv = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.btn_agg_da_matbase = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.c_esg1_tipo_2 = New System.Windows.Forms.RadioButton
        Me.Label24 = New System.Windows.Forms.Label
        Me.c_esg1_tipo_1 = New System.Windows.Forms.RadioButton
        Me.c_esg1_tipo_0 = New System.Windows.Forms.RadioButton
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.c_pie_NTC_gammaMs = New MideVan.CtrNumero
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.c_pie_NTC_gammaM = New MideVan.CtrNumero
        Me.Label57 = New System.Windows.Forms.Label
        Me.c_pie_NTC_SLU_mui = New MideVan.CtrNumero
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.c_pie_NTC_SLU_fvk0i = New MideVan.CtrNumero
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.c_pie_NTC_gamma = New MideVan.CtrNumero
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.c_pie_NTC_descr = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.c_pie_NTC_SLU_E = New MideVan.CtrNumero
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.c_pie_NTC_SLU_fk = New MideVan.CtrNumero
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.c_pie_NTC_SLU_mue = New MideVan.CtrNumero
        Me.c_pie_NTC_SLU_fvk0e = New MideVan.CtrNumero
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.c_pie_NTC_SLU_usae = New System.Windows.Forms.CheckBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.c_pie_NTC_SLU_sfrt_1 = New System.Windows.Forms.RadioButton
        Me.c_pie_NTC_SLU_sfrt_0 = New System.Windows.Forms.RadioButton
        Me.Label145 = New System.Windows.Forms.Label
        Me.c_pie_NTC_SLU_tau0i = New MideVan.CtrNumero
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.cb_pie_usa_fnd = New System.Windows.Forms.CheckBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.c_pie_NTC_descr_fnd = New System.Windows.Forms.TextBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.c_pie_NTC_SLU_mu_fnd = New MideVan.CtrNumero
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.c_pie_NTC_gammaMs_fnd = New MideVan.CtrNumero
        Me.c_pie_NTC_SLU_fvk0_fnd = New MideVan.CtrNumero
        Me.c_pie_NTC_SLU_E_fnd = New MideVan.CtrNumero
        Me.c_pie_NTC_SLU_fk_fnd = New MideVan.CtrNumero
        Me.c_pie_NTC_gamma_fnd = New MideVan.CtrNumero
        Me.c_pie_NTC_gammaM_fnd = New MideVan.CtrNumero
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.c_acp_NTC_descr = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.c_acp_NTC_SLU_fud80 = New MideVan.CtrNumero
        Me.c_acp_NTC_SLU_fyd80 = New MideVan.CtrNumero
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.c_acp_NTC_SLU_fu80 = New MideVan.CtrNumero
        Me.c_acp_NTC_SLU_fy80 = New MideVan.CtrNumero
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.c_acp_NTC_SLU_fud40 = New MideVan.CtrNumero
        Me.c_acp_NTC_SLU_fyd40 = New MideVan.CtrNumero
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label140 = New System.Windows.Forms.Label
        Me.c_acp_NTC_SLU_gammam0 = New MideVan.CtrNumero
        Me.c_acp_NTC_SLU_fu40 = New MideVan.CtrNumero
        Me.c_acp_NTC_SLU_fy40 = New MideVan.CtrNumero
        Me.c_acp_NTC_SLU_E = New MideVan.CtrNumero
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.cb_acp_NTC_tipo = New System.Windows.Forms.ComboBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.c_acc_NTC_SLU_gammam0 = New MideVan.CtrNumero
        Me.c_acp_NTC_SLU_fy = New MideVan.CtrNumero
        Me.GroupBox3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_cls_NTC_descr
        '
        Me.c_cls_NTC_descr.Location = New System.Drawing.Point(58, 96)
        Me.c_cls_NTC_descr.Name = "c_cls_NTC_descr"
        Me.c_cls_NTC_descr.Size = New System.Drawing.Size(276, 20)
        Me.c_cls_NTC_descr.TabIndex = 68
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.c_cls_NTC_SLU_E)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.c_cls_NTC_SLU_epsilonCu2)
        Me.GroupBox3.Controls.Add(Me.c_cls_NTC_SLU_epsilonC2)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.c_cls_NTC_SLU_Rf)
        Me.GroupBox3.Controls.Add(Me.c_cls_NTC_SLU_fcd)
        Me.GroupBox3.Controls.Add(Me.c_cls_NTC_SLU_gammac)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 122)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(343, 111)
        Me.GroupBox3.TabIndex = 69
        Me.GroupBox3.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(20, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 10)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "(Young)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(32, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 14)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "E ="
        '
        'c_cls_NTC_SLU_E
        '
        Me.c_cls_NTC_SLU_E.Location = New System.Drawing.Point(56, 72)
        Me.c_cls_NTC_SLU_E.Name = "c_cls_NTC_SLU_E"
        Me.c_cls_NTC_SLU_E.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_E.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_E.Size = New System.Drawing.Size(102, 20)
        Me.c_cls_NTC_SLU_E.TabIndex = 65
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(313, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 14)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "%"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(313, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 14)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "%"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(41, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 14)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "="
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(30, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 12)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "cc"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label9.Location = New System.Drawing.Point(208, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 19)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "e"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(222, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 14)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "cu2 ="
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label11.Location = New System.Drawing.Point(220, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 16)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "g"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(232, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 14)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "c ="
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label18.Location = New System.Drawing.Point(214, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 19)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "e"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(228, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(28, 14)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "c2 ="
        '
        'c_cls_NTC_SLU_epsilonCu2
        '
        Me.c_cls_NTC_SLU_epsilonCu2.Location = New System.Drawing.Point(258, 46)
        Me.c_cls_NTC_SLU_epsilonCu2.Name = "c_cls_NTC_SLU_epsilonCu2"
        Me.c_cls_NTC_SLU_epsilonCu2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_epsilonCu2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_epsilonCu2.Size = New System.Drawing.Size(54, 20)
        Me.c_cls_NTC_SLU_epsilonCu2.TabIndex = 46
        '
        'c_cls_NTC_SLU_epsilonC2
        '
        Me.c_cls_NTC_SLU_epsilonC2.Location = New System.Drawing.Point(258, 19)
        Me.c_cls_NTC_SLU_epsilonC2.Name = "c_cls_NTC_SLU_epsilonC2"
        Me.c_cls_NTC_SLU_epsilonC2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_epsilonC2.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_epsilonC2.Size = New System.Drawing.Size(54, 20)
        Me.c_cls_NTC_SLU_epsilonC2.TabIndex = 47
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label20.Location = New System.Drawing.Point(19, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 16)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "a"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(22, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 14)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "fcd ="
        '
        'c_cls_NTC_SLU_Rf
        '
        Me.c_cls_NTC_SLU_Rf.Location = New System.Drawing.Point(56, 46)
        Me.c_cls_NTC_SLU_Rf.Name = "c_cls_NTC_SLU_Rf"
        Me.c_cls_NTC_SLU_Rf.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_Rf.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_Rf.Size = New System.Drawing.Size(65, 20)
        Me.c_cls_NTC_SLU_Rf.TabIndex = 35
        '
        'c_cls_NTC_SLU_fcd
        '
        Me.c_cls_NTC_SLU_fcd.Location = New System.Drawing.Point(56, 19)
        Me.c_cls_NTC_SLU_fcd.Name = "c_cls_NTC_SLU_fcd"
        Me.c_cls_NTC_SLU_fcd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_fcd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_fcd.NumReadOnly = True
        Me.c_cls_NTC_SLU_fcd.Size = New System.Drawing.Size(109, 20)
        Me.c_cls_NTC_SLU_fcd.TabIndex = 36
        '
        'c_cls_NTC_SLU_gammac
        '
        Me.c_cls_NTC_SLU_gammac.Location = New System.Drawing.Point(258, 72)
        Me.c_cls_NTC_SLU_gammac.Name = "c_cls_NTC_SLU_gammac"
        Me.c_cls_NTC_SLU_gammac.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_gammac.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_gammac.Size = New System.Drawing.Size(54, 20)
        Me.c_cls_NTC_SLU_gammac.TabIndex = 37
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(56, 45)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 14)
        Me.Label22.TabIndex = 61
        Me.Label22.Text = "Tipo ="
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label23.Location = New System.Drawing.Point(173, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 16)
        Me.Label23.TabIndex = 67
        Me.Label23.Text = "g"
        '
        'cb_cls_NTC_tipo
        '
        Me.cb_cls_NTC_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_cls_NTC_tipo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_cls_NTC_tipo.FormattingEnabled = True
        Me.cb_cls_NTC_tipo.Location = New System.Drawing.Point(123, 43)
        Me.cb_cls_NTC_tipo.Name = "cb_cls_NTC_tipo"
        Me.cb_cls_NTC_tipo.Size = New System.Drawing.Size(90, 20)
        Me.cb_cls_NTC_tipo.TabIndex = 57
        '
        'c_cls_NTC_SLU_fck
        '
        Me.c_cls_NTC_SLU_fck.Location = New System.Drawing.Point(58, 70)
        Me.c_cls_NTC_SLU_fck.Name = "c_cls_NTC_SLU_fck"
        Me.c_cls_NTC_SLU_fck.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_fck.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_fck.Size = New System.Drawing.Size(102, 20)
        Me.c_cls_NTC_SLU_fck.TabIndex = 58
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(185, 74)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 14)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "(p.v.) ="
        '
        'c_cls_NTC_gamma
        '
        Me.c_cls_NTC_gamma.Location = New System.Drawing.Point(232, 71)
        Me.c_cls_NTC_gamma.Name = "c_cls_NTC_gamma"
        Me.c_cls_NTC_gamma.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Massa, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_gamma.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_gamma.Size = New System.Drawing.Size(102, 20)
        Me.c_cls_NTC_gamma.TabIndex = 60
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(8, 99)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(47, 14)
        Me.Label27.TabIndex = 63
        Me.Label27.Text = "Descr. ="
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(25, 73)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 14)
        Me.Label28.TabIndex = 62
        Me.Label28.Text = "fck ="
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label94.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label94.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label94.Location = New System.Drawing.Point(49, 9)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(250, 18)
        Me.Label94.TabIndex = 0
        Me.Label94.Text = "- CALCESTRUZZO -" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.c_acc_NTC_descr)
        Me.Panel4.Controls.Add(Me.GroupBox2)
        Me.Panel4.Controls.Add(Me.Label81)
        Me.Panel4.Controls.Add(Me.Label82)
        Me.Panel4.Controls.Add(Me.Label83)
        Me.Panel4.Controls.Add(Me.cb_acc_NTC_tipo)
        Me.Panel4.Location = New System.Drawing.Point(6, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(417, 259)
        Me.Panel4.TabIndex = 62
        '
        'c_acc_NTC_descr
        '
        Me.c_acc_NTC_descr.Location = New System.Drawing.Point(67, 70)
        Me.c_acc_NTC_descr.Name = "c_acc_NTC_descr"
        Me.c_acc_NTC_descr.Size = New System.Drawing.Size(340, 20)
        Me.c_acc_NTC_descr.TabIndex = 44
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label66)
        Me.GroupBox2.Controls.Add(Me.Label67)
        Me.GroupBox2.Controls.Add(Me.Label68)
        Me.GroupBox2.Controls.Add(Me.Label69)
        Me.GroupBox2.Controls.Add(Me.Label70)
        Me.GroupBox2.Controls.Add(Me.Label71)
        Me.GroupBox2.Controls.Add(Me.c_acc_NTC_SLU_fud)
        Me.GroupBox2.Controls.Add(Me.c_acc_NTC_SLU_fyd)
        Me.GroupBox2.Controls.Add(Me.c_acc_NTC_SLU_epsilonUd)
        Me.GroupBox2.Controls.Add(Me.c_acc_NTC_SLU_epsilonYd)
        Me.GroupBox2.Controls.Add(Me.Label72)
        Me.GroupBox2.Controls.Add(Me.Label73)
        Me.GroupBox2.Controls.Add(Me.Label74)
        Me.GroupBox2.Controls.Add(Me.Label75)
        Me.GroupBox2.Controls.Add(Me.Label76)
        Me.GroupBox2.Controls.Add(Me.c_acc_NTC_SLU_gammaS)
        Me.GroupBox2.Controls.Add(Me.c_acc_NTC_SLU_f1k)
        Me.GroupBox2.Controls.Add(Me.c_acc_NTC_SLU_fyk)
        Me.GroupBox2.Controls.Add(Me.c_acc_NTC_SLU_E)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 103)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(404, 138)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(334, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 14)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "%"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(334, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 14)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "%"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(217, 103)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(32, 14)
        Me.Label66.TabIndex = 61
        Me.Label66.Text = "fud ="
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(217, 76)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(32, 14)
        Me.Label67.TabIndex = 60
        Me.Label67.Text = "fyd ="
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label68.Location = New System.Drawing.Point(205, 46)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(17, 19)
        Me.Label68.TabIndex = 58
        Me.Label68.Text = "e"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(221, 49)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(28, 14)
        Me.Label69.TabIndex = 59
        Me.Label69.Text = "ud ="
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label70.Location = New System.Drawing.Point(205, 18)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(17, 19)
        Me.Label70.TabIndex = 56
        Me.Label70.Text = "e"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(221, 22)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(28, 14)
        Me.Label71.TabIndex = 57
        Me.Label71.Text = "yd ="
        '
        'c_acc_NTC_SLU_fud
        '
        Me.c_acc_NTC_SLU_fud.Location = New System.Drawing.Point(259, 100)
        Me.c_acc_NTC_SLU_fud.Name = "c_acc_NTC_SLU_fud"
        Me.c_acc_NTC_SLU_fud.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acc_NTC_SLU_fud.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acc_NTC_SLU_fud.NumReadOnly = True
        Me.c_acc_NTC_SLU_fud.Size = New System.Drawing.Size(108, 20)
        Me.c_acc_NTC_SLU_fud.TabIndex = 52
        '
        'c_acc_NTC_SLU_fyd
        '
        Me.c_acc_NTC_SLU_fyd.Location = New System.Drawing.Point(259, 73)
        Me.c_acc_NTC_SLU_fyd.Name = "c_acc_NTC_SLU_fyd"
        Me.c_acc_NTC_SLU_fyd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acc_NTC_SLU_fyd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acc_NTC_SLU_fyd.NumReadOnly = True
        Me.c_acc_NTC_SLU_fyd.Size = New System.Drawing.Size(108, 20)
        Me.c_acc_NTC_SLU_fyd.TabIndex = 46
        '
        'c_acc_NTC_SLU_epsilonUd
        '
        Me.c_acc_NTC_SLU_epsilonUd.Location = New System.Drawing.Point(259, 46)
        Me.c_acc_NTC_SLU_epsilonUd.Name = "c_acc_NTC_SLU_epsilonUd"
        Me.c_acc_NTC_SLU_epsilonUd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acc_NTC_SLU_epsilonUd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acc_NTC_SLU_epsilonUd.Size = New System.Drawing.Size(70, 20)
        Me.c_acc_NTC_SLU_epsilonUd.TabIndex = 47
        '
        'c_acc_NTC_SLU_epsilonYd
        '
        Me.c_acc_NTC_SLU_epsilonYd.Location = New System.Drawing.Point(259, 20)
        Me.c_acc_NTC_SLU_epsilonYd.Name = "c_acc_NTC_SLU_epsilonYd"
        Me.c_acc_NTC_SLU_epsilonYd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acc_NTC_SLU_epsilonYd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acc_NTC_SLU_epsilonYd.Size = New System.Drawing.Size(70, 20)
        Me.c_acc_NTC_SLU_epsilonYd.TabIndex = 44
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label72.Location = New System.Drawing.Point(25, 98)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(13, 16)
        Me.Label72.TabIndex = 43
        Me.Label72.Text = "g"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(38, 100)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(22, 14)
        Me.Label73.TabIndex = 42
        Me.Label73.Text = "s ="
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(32, 74)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(28, 14)
        Me.Label74.TabIndex = 40
        Me.Label74.Text = "ftk ="
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(29, 48)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(31, 14)
        Me.Label75.TabIndex = 41
        Me.Label75.Text = "fyk ="
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(38, 22)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(22, 14)
        Me.Label76.TabIndex = 38
        Me.Label76.Text = "E ="
        '
        'c_acc_NTC_SLU_gammaS
        '
        Me.c_acc_NTC_SLU_gammaS.Location = New System.Drawing.Point(62, 97)
        Me.c_acc_NTC_SLU_gammaS.Name = "c_acc_NTC_SLU_gammaS"
        Me.c_acc_NTC_SLU_gammaS.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acc_NTC_SLU_gammaS.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acc_NTC_SLU_gammaS.Size = New System.Drawing.Size(67, 20)
        Me.c_acc_NTC_SLU_gammaS.TabIndex = 35
        '
        'c_acc_NTC_SLU_f1k
        '
        Me.c_acc_NTC_SLU_f1k.Location = New System.Drawing.Point(62, 71)
        Me.c_acc_NTC_SLU_f1k.Name = "c_acc_NTC_SLU_f1k"
        Me.c_acc_NTC_SLU_f1k.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acc_NTC_SLU_f1k.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acc_NTC_SLU_f1k.Size = New System.Drawing.Size(108, 20)
        Me.c_acc_NTC_SLU_f1k.TabIndex = 36
        '
        'c_acc_NTC_SLU_fyk
        '
        Me.c_acc_NTC_SLU_fyk.Location = New System.Drawing.Point(62, 45)
        Me.c_acc_NTC_SLU_fyk.Name = "c_acc_NTC_SLU_fyk"
        Me.c_acc_NTC_SLU_fyk.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acc_NTC_SLU_fyk.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acc_NTC_SLU_fyk.Size = New System.Drawing.Size(108, 20)
        Me.c_acc_NTC_SLU_fyk.TabIndex = 37
        '
        'c_acc_NTC_SLU_E
        '
        Me.c_acc_NTC_SLU_E.Location = New System.Drawing.Point(62, 19)
        Me.c_acc_NTC_SLU_E.Name = "c_acc_NTC_SLU_E"
        Me.c_acc_NTC_SLU_E.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acc_NTC_SLU_E.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acc_NTC_SLU_E.Size = New System.Drawing.Size(108, 20)
        Me.c_acc_NTC_SLU_E.TabIndex = 34
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Location = New System.Drawing.Point(14, 73)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(47, 14)
        Me.Label81.TabIndex = 25
        Me.Label81.Text = "Descr. ="
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label82.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label82.Location = New System.Drawing.Point(92, 9)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(250, 18)
        Me.Label82.TabIndex = 1
        Me.Label82.Text = "- ARMATURE -"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Location = New System.Drawing.Point(112, 45)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(36, 14)
        Me.Label83.TabIndex = 24
        Me.Label83.Text = "Tipo ="
        '
        'cb_acc_NTC_tipo
        '
        Me.cb_acc_NTC_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_acc_NTC_tipo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_acc_NTC_tipo.FormattingEnabled = True
        Me.cb_acc_NTC_tipo.Location = New System.Drawing.Point(180, 42)
        Me.cb_acc_NTC_tipo.Name = "cb_acc_NTC_tipo"
        Me.cb_acc_NTC_tipo.Size = New System.Drawing.Size(90, 20)
        Me.cb_acc_NTC_tipo.TabIndex = 22
        '
        'btn_mat_EC_confEsci
        '
        Me.btn_mat_EC_confEsci.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_mat_EC_confEsci.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_mat_EC_confEsci.Image = CType(resources.GetObject("btn_mat_EC_confEsci.Image"), System.Drawing.Image)
        Me.btn_mat_EC_confEsci.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_mat_EC_confEsci.Location = New System.Drawing.Point(701, 575)
        Me.btn_mat_EC_confEsci.Name = "btn_mat_EC_confEsci"
        Me.btn_mat_EC_confEsci.Size = New System.Drawing.Size(100, 25)
        Me.btn_mat_EC_confEsci.TabIndex = 60
        Me.btn_mat_EC_confEsci.Text = "      Conferma"
        Me.btn_mat_EC_confEsci.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.c_cls_NTC_descr)
        Me.Panel2.Controls.Add(Me.Label94)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.c_cls_NTC_gamma)
        Me.Panel2.Controls.Add(Me.cb_cls_NTC_tipo)
        Me.Panel2.Controls.Add(Me.c_cls_NTC_SLU_fck)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(346, 227)
        Me.Panel2.TabIndex = 64
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.c_tir_acc_E)
        Me.Panel1.Controls.Add(Me.Label115)
        Me.Panel1.Controls.Add(Me.Label126)
        Me.Panel1.Controls.Add(Me.c_tir_acc_Tmax)
        Me.Panel1.Controls.Add(Me.Label113)
        Me.Panel1.Controls.Add(Me.Label114)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(417, 162)
        Me.Panel1.TabIndex = 65
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.c_rb_6)
        Me.GroupBox4.Controls.Add(Me.c_rb_5)
        Me.GroupBox4.Controls.Add(Me.c_rb_4)
        Me.GroupBox4.Controls.Add(Me.c_rb_3)
        Me.GroupBox4.Controls.Add(Me.c_rb_2)
        Me.GroupBox4.Controls.Add(Me.c_rb_1)
        Me.GroupBox4.Controls.Add(Me.rb_6)
        Me.GroupBox4.Controls.Add(Me.rb_5)
        Me.GroupBox4.Controls.Add(Me.rb_4)
        Me.GroupBox4.Controls.Add(Me.rb_3)
        Me.GroupBox4.Controls.Add(Me.rb_2)
        Me.GroupBox4.Controls.Add(Me.rb_1)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(231, 7)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(176, 137)
        Me.GroupBox4.TabIndex = 124
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Tensione di riferimento per verfiche:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(108, 15)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(49, 12)
        Me.Label49.TabIndex = 51
        Me.Label49.Text = "[daN/cm2]"
        '
        'c_rb_6
        '
        Me.c_rb_6.Location = New System.Drawing.Point(109, 115)
        Me.c_rb_6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_rb_6.Name = "c_rb_6"
        Me.c_rb_6.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_rb_6.NumReadOnly = True
        Me.c_rb_6.Size = New System.Drawing.Size(50, 20)
        Me.c_rb_6.TabIndex = 50
        '
        'c_rb_5
        '
        Me.c_rb_5.Location = New System.Drawing.Point(109, 98)
        Me.c_rb_5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_rb_5.Name = "c_rb_5"
        Me.c_rb_5.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_rb_5.NumReadOnly = True
        Me.c_rb_5.Size = New System.Drawing.Size(50, 20)
        Me.c_rb_5.TabIndex = 49
        '
        'c_rb_4
        '
        Me.c_rb_4.Location = New System.Drawing.Point(109, 81)
        Me.c_rb_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_rb_4.Name = "c_rb_4"
        Me.c_rb_4.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_rb_4.NumReadOnly = True
        Me.c_rb_4.Size = New System.Drawing.Size(50, 20)
        Me.c_rb_4.TabIndex = 48
        '
        'c_rb_3
        '
        Me.c_rb_3.Location = New System.Drawing.Point(109, 64)
        Me.c_rb_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_rb_3.Name = "c_rb_3"
        Me.c_rb_3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_rb_3.NumReadOnly = True
        Me.c_rb_3.Size = New System.Drawing.Size(50, 20)
        Me.c_rb_3.TabIndex = 47
        '
        'c_rb_2
        '
        Me.c_rb_2.Location = New System.Drawing.Point(109, 47)
        Me.c_rb_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_rb_2.Name = "c_rb_2"
        Me.c_rb_2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_rb_2.NumReadOnly = True
        Me.c_rb_2.Size = New System.Drawing.Size(50, 20)
        Me.c_rb_2.TabIndex = 46
        '
        'c_rb_1
        '
        Me.c_rb_1.Location = New System.Drawing.Point(109, 30)
        Me.c_rb_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_rb_1.Name = "c_rb_1"
        Me.c_rb_1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_rb_1.NumReadOnly = True
        Me.c_rb_1.Size = New System.Drawing.Size(50, 20)
        Me.c_rb_1.TabIndex = 45
        '
        'rb_6
        '
        Me.rb_6.AutoSize = True
        Me.rb_6.Location = New System.Drawing.Point(10, 116)
        Me.rb_6.Name = "rb_6"
        Me.rb_6.Size = New System.Drawing.Size(86, 16)
        Me.rb_6.TabIndex = 5
        Me.rb_6.Text = "0.5 * Tens.max"
        Me.rb_6.UseVisualStyleBackColor = True
        '
        'rb_5
        '
        Me.rb_5.AutoSize = True
        Me.rb_5.Location = New System.Drawing.Point(10, 100)
        Me.rb_5.Name = "rb_5"
        Me.rb_5.Size = New System.Drawing.Size(86, 16)
        Me.rb_5.TabIndex = 4
        Me.rb_5.Text = "0.6 * Tens.max"
        Me.rb_5.UseVisualStyleBackColor = True
        '
        'rb_4
        '
        Me.rb_4.AutoSize = True
        Me.rb_4.Checked = True
        Me.rb_4.Location = New System.Drawing.Point(10, 83)
        Me.rb_4.Name = "rb_4"
        Me.rb_4.Size = New System.Drawing.Size(96, 16)
        Me.rb_4.TabIndex = 3
        Me.rb_4.TabStop = True
        Me.rb_4.Text = "0.625 * Tens.max"
        Me.rb_4.UseVisualStyleBackColor = True
        '
        'rb_3
        '
        Me.rb_3.AutoSize = True
        Me.rb_3.Location = New System.Drawing.Point(10, 66)
        Me.rb_3.Name = "rb_3"
        Me.rb_3.Size = New System.Drawing.Size(86, 16)
        Me.rb_3.TabIndex = 2
        Me.rb_3.Text = "0.7 * Tens.max"
        Me.rb_3.UseVisualStyleBackColor = True
        '
        'rb_2
        '
        Me.rb_2.AutoSize = True
        Me.rb_2.Location = New System.Drawing.Point(10, 49)
        Me.rb_2.Name = "rb_2"
        Me.rb_2.Size = New System.Drawing.Size(91, 16)
        Me.rb_2.TabIndex = 1
        Me.rb_2.Text = "0.75 * Tens.max"
        Me.rb_2.UseVisualStyleBackColor = True
        '
        'rb_1
        '
        Me.rb_1.AutoSize = True
        Me.rb_1.Location = New System.Drawing.Point(10, 32)
        Me.rb_1.Name = "rb_1"
        Me.rb_1.Size = New System.Drawing.Size(63, 16)
        Me.rb_1.TabIndex = 0
        Me.rb_1.Text = "Tens.max"
        Me.rb_1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(84, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 12)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "(tiranti)"
        '
        'c_tir_acc_E
        '
        Me.c_tir_acc_E.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tir_acc_E.ForeColor = System.Drawing.Color.Black
        Me.c_tir_acc_E.Location = New System.Drawing.Point(65, 104)
        Me.c_tir_acc_E.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tir_acc_E.Name = "c_tir_acc_E"
        Me.c_tir_acc_E.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_tir_acc_E.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_tir_acc_E.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.creaImmediatoSeNonNumero
        Me.c_tir_acc_E.NumValore = 40
        Me.c_tir_acc_E.Size = New System.Drawing.Size(128, 20)
        Me.c_tir_acc_E.TabIndex = 122
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(63, 90)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(76, 12)
        Me.Label115.TabIndex = 121
        Me.Label115.Text = "(modulo elastico)"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(41, 107)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(22, 14)
        Me.Label126.TabIndex = 120
        Me.Label126.Text = "E ="
        '
        'c_tir_acc_Tmax
        '
        Me.c_tir_acc_Tmax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tir_acc_Tmax.ForeColor = System.Drawing.Color.Black
        Me.c_tir_acc_Tmax.Location = New System.Drawing.Point(65, 63)
        Me.c_tir_acc_Tmax.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_tir_acc_Tmax.Name = "c_tir_acc_Tmax"
        Me.c_tir_acc_Tmax.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_tir_acc_Tmax.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_tir_acc_Tmax.NumValore = 40
        Me.c_tir_acc_Tmax.Size = New System.Drawing.Size(128, 20)
        Me.c_tir_acc_Tmax.TabIndex = 119
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(63, 49)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(87, 12)
        Me.Label113.TabIndex = 118
        Me.Label113.Text = "(tensione massima)"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(21, 66)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(42, 14)
        Me.Label114.TabIndex = 117
        Me.Label114.Text = "Tmax ="
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label37.Location = New System.Drawing.Point(15, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(202, 18)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "- ACCIAIO (TIRANTI) -"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(3, 54)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(360, 260)
        Me.TabControl1.TabIndex = 66
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(352, 233)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Calcestruzzo FUSTO"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cb_cls_usa_fnd)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(352, 233)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Calcestruzzo FONDAZIONE"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cb_cls_usa_fnd
        '
        Me.cb_cls_usa_fnd.AutoSize = True
        Me.cb_cls_usa_fnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cb_cls_usa_fnd.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_cls_usa_fnd.Location = New System.Drawing.Point(250, 6)
        Me.cb_cls_usa_fnd.Name = "cb_cls_usa_fnd"
        Me.cb_cls_usa_fnd.Size = New System.Drawing.Size(94, 28)
        Me.cb_cls_usa_fnd.TabIndex = 70
        Me.cb_cls_usa_fnd.Text = "usa CLS diverso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per Fondazione"
        Me.cb_cls_usa_fnd.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.c_cls_NTC_descr_fnd)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Controls.Add(Me.c_cls_NTC_gamma_fnd)
        Me.Panel3.Controls.Add(Me.cb_cls_NTC_tipo_fnd)
        Me.Panel3.Controls.Add(Me.c_cls_NTC_SLU_fck_fnd)
        Me.Panel3.Controls.Add(Me.Label47)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(346, 227)
        Me.Panel3.TabIndex = 65
        '
        'c_cls_NTC_descr_fnd
        '
        Me.c_cls_NTC_descr_fnd.Location = New System.Drawing.Point(58, 96)
        Me.c_cls_NTC_descr_fnd.Name = "c_cls_NTC_descr_fnd"
        Me.c_cls_NTC_descr_fnd.Size = New System.Drawing.Size(269, 20)
        Me.c_cls_NTC_descr_fnd.TabIndex = 68
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label14.Location = New System.Drawing.Point(39, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(203, 18)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "- CALCESTRUZZO fondazione -"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.c_cls_NTC_SLU_E_fnd)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.c_cls_NTC_SLU_epsilonCu2_fnd)
        Me.GroupBox1.Controls.Add(Me.c_cls_NTC_SLU_epsilonC2_fnd)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.c_cls_NTC_SLU_Rf_fnd)
        Me.GroupBox1.Controls.Add(Me.c_cls_NTC_SLU_fcd_fnd)
        Me.GroupBox1.Controls.Add(Me.c_cls_NTC_SLU_gammac_fnd)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 122)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(343, 111)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(20, 85)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(32, 10)
        Me.Label40.TabIndex = 67
        Me.Label40.Text = "(Young)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(32, 74)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 14)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "E ="
        '
        'c_cls_NTC_SLU_E_fnd
        '
        Me.c_cls_NTC_SLU_E_fnd.Location = New System.Drawing.Point(56, 71)
        Me.c_cls_NTC_SLU_E_fnd.Name = "c_cls_NTC_SLU_E_fnd"
        Me.c_cls_NTC_SLU_E_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_E_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_E_fnd.Size = New System.Drawing.Size(102, 20)
        Me.c_cls_NTC_SLU_E_fnd.TabIndex = 65
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(313, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 14)
        Me.Label16.TabIndex = 64
        Me.Label16.Text = "%"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(313, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 14)
        Me.Label17.TabIndex = 63
        Me.Label17.Text = "%"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(41, 48)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(13, 14)
        Me.Label29.TabIndex = 57
        Me.Label29.Text = "="
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(30, 54)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 12)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = "cc"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label31.Location = New System.Drawing.Point(208, 45)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 19)
        Me.Label31.TabIndex = 54
        Me.Label31.Text = "e"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(222, 49)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(34, 14)
        Me.Label32.TabIndex = 55
        Me.Label32.Text = "cu2 ="
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label33.Location = New System.Drawing.Point(220, 73)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 16)
        Me.Label33.TabIndex = 53
        Me.Label33.Text = "g"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(232, 75)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(22, 14)
        Me.Label34.TabIndex = 52
        Me.Label34.Text = "c ="
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label35.Location = New System.Drawing.Point(214, 18)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(17, 19)
        Me.Label35.TabIndex = 49
        Me.Label35.Text = "e"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(228, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(28, 14)
        Me.Label36.TabIndex = 50
        Me.Label36.Text = "c2 ="
        '
        'c_cls_NTC_SLU_epsilonCu2_fnd
        '
        Me.c_cls_NTC_SLU_epsilonCu2_fnd.Location = New System.Drawing.Point(258, 46)
        Me.c_cls_NTC_SLU_epsilonCu2_fnd.Name = "c_cls_NTC_SLU_epsilonCu2_fnd"
        Me.c_cls_NTC_SLU_epsilonCu2_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_epsilonCu2_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_epsilonCu2_fnd.Size = New System.Drawing.Size(54, 20)
        Me.c_cls_NTC_SLU_epsilonCu2_fnd.TabIndex = 46
        '
        'c_cls_NTC_SLU_epsilonC2_fnd
        '
        Me.c_cls_NTC_SLU_epsilonC2_fnd.Location = New System.Drawing.Point(258, 19)
        Me.c_cls_NTC_SLU_epsilonC2_fnd.Name = "c_cls_NTC_SLU_epsilonC2_fnd"
        Me.c_cls_NTC_SLU_epsilonC2_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_epsilonC2_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_epsilonC2_fnd.Size = New System.Drawing.Size(54, 20)
        Me.c_cls_NTC_SLU_epsilonC2_fnd.TabIndex = 47
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label38.Location = New System.Drawing.Point(19, 47)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(16, 16)
        Me.Label38.TabIndex = 42
        Me.Label38.Text = "a"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(22, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 14)
        Me.Label39.TabIndex = 40
        Me.Label39.Text = "fcd ="
        '
        'c_cls_NTC_SLU_Rf_fnd
        '
        Me.c_cls_NTC_SLU_Rf_fnd.Location = New System.Drawing.Point(56, 45)
        Me.c_cls_NTC_SLU_Rf_fnd.Name = "c_cls_NTC_SLU_Rf_fnd"
        Me.c_cls_NTC_SLU_Rf_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_Rf_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_Rf_fnd.Size = New System.Drawing.Size(65, 20)
        Me.c_cls_NTC_SLU_Rf_fnd.TabIndex = 35
        '
        'c_cls_NTC_SLU_fcd_fnd
        '
        Me.c_cls_NTC_SLU_fcd_fnd.Location = New System.Drawing.Point(56, 19)
        Me.c_cls_NTC_SLU_fcd_fnd.Name = "c_cls_NTC_SLU_fcd_fnd"
        Me.c_cls_NTC_SLU_fcd_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_fcd_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_fcd_fnd.NumReadOnly = True
        Me.c_cls_NTC_SLU_fcd_fnd.Size = New System.Drawing.Size(109, 20)
        Me.c_cls_NTC_SLU_fcd_fnd.TabIndex = 36
        '
        'c_cls_NTC_SLU_gammac_fnd
        '
        Me.c_cls_NTC_SLU_gammac_fnd.Location = New System.Drawing.Point(258, 72)
        Me.c_cls_NTC_SLU_gammac_fnd.Name = "c_cls_NTC_SLU_gammac_fnd"
        Me.c_cls_NTC_SLU_gammac_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_gammac_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_gammac_fnd.Size = New System.Drawing.Size(54, 20)
        Me.c_cls_NTC_SLU_gammac_fnd.TabIndex = 37
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(25, 73)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(31, 14)
        Me.Label41.TabIndex = 62
        Me.Label41.Text = "fck ="
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(56, 45)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(36, 14)
        Me.Label42.TabIndex = 61
        Me.Label42.Text = "Tipo ="
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(8, 99)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(47, 14)
        Me.Label43.TabIndex = 63
        Me.Label43.Text = "Descr. ="
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label44.Location = New System.Drawing.Point(166, 72)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(13, 16)
        Me.Label44.TabIndex = 67
        Me.Label44.Text = "g"
        '
        'c_cls_NTC_gamma_fnd
        '
        Me.c_cls_NTC_gamma_fnd.Location = New System.Drawing.Point(225, 71)
        Me.c_cls_NTC_gamma_fnd.Name = "c_cls_NTC_gamma_fnd"
        Me.c_cls_NTC_gamma_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Massa, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_gamma_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_gamma_fnd.Size = New System.Drawing.Size(102, 20)
        Me.c_cls_NTC_gamma_fnd.TabIndex = 60
        '
        'cb_cls_NTC_tipo_fnd
        '
        Me.cb_cls_NTC_tipo_fnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_cls_NTC_tipo_fnd.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_cls_NTC_tipo_fnd.FormattingEnabled = True
        Me.cb_cls_NTC_tipo_fnd.Location = New System.Drawing.Point(123, 43)
        Me.cb_cls_NTC_tipo_fnd.Name = "cb_cls_NTC_tipo_fnd"
        Me.cb_cls_NTC_tipo_fnd.Size = New System.Drawing.Size(90, 20)
        Me.cb_cls_NTC_tipo_fnd.TabIndex = 57
        '
        'c_cls_NTC_SLU_fck_fnd
        '
        Me.c_cls_NTC_SLU_fck_fnd.Location = New System.Drawing.Point(58, 70)
        Me.c_cls_NTC_SLU_fck_fnd.Name = "c_cls_NTC_SLU_fck_fnd"
        Me.c_cls_NTC_SLU_fck_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Massa, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_fck_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_fck_fnd.Size = New System.Drawing.Size(102, 20)
        Me.c_cls_NTC_SLU_fck_fnd.TabIndex = 58
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(178, 74)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(41, 14)
        Me.Label47.TabIndex = 66
        Me.Label47.Text = "(p.v.) ="
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.cb_cls_usa_pal)
        Me.TabPage5.Controls.Add(Me.Panel11)
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(352, 233)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Calcestruzzo PALI"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'cb_cls_usa_pal
        '
        Me.cb_cls_usa_pal.AutoSize = True
        Me.cb_cls_usa_pal.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cb_cls_usa_pal.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_cls_usa_pal.Location = New System.Drawing.Point(245, 5)
        Me.cb_cls_usa_pal.Name = "cb_cls_usa_pal"
        Me.cb_cls_usa_pal.Size = New System.Drawing.Size(94, 28)
        Me.cb_cls_usa_pal.TabIndex = 71
        Me.cb_cls_usa_pal.Text = "usa CLS diverso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per Pali"
        Me.cb_cls_usa_pal.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.c_cls_NTC_descr_pal)
        Me.Panel11.Controls.Add(Me.Label104)
        Me.Panel11.Controls.Add(Me.GroupBox5)
        Me.Panel11.Controls.Add(Me.Label122)
        Me.Panel11.Controls.Add(Me.Label123)
        Me.Panel11.Controls.Add(Me.Label124)
        Me.Panel11.Controls.Add(Me.Label125)
        Me.Panel11.Controls.Add(Me.c_cls_NTC_gamma_pal)
        Me.Panel11.Controls.Add(Me.cb_cls_NTC_tipo_pal)
        Me.Panel11.Controls.Add(Me.c_cls_NTC_SLU_fck_pal)
        Me.Panel11.Controls.Add(Me.Label127)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Enabled = False
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(352, 233)
        Me.Panel11.TabIndex = 66
        '
        'c_cls_NTC_descr_pal
        '
        Me.c_cls_NTC_descr_pal.Location = New System.Drawing.Point(58, 96)
        Me.c_cls_NTC_descr_pal.Name = "c_cls_NTC_descr_pal"
        Me.c_cls_NTC_descr_pal.Size = New System.Drawing.Size(269, 20)
        Me.c_cls_NTC_descr_pal.TabIndex = 68
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label104.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label104.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label104.Location = New System.Drawing.Point(39, 9)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(156, 18)
        Me.Label104.TabIndex = 0
        Me.Label104.Text = "- CALCESTRUZZO pali -"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label105)
        Me.GroupBox5.Controls.Add(Me.Label106)
        Me.GroupBox5.Controls.Add(Me.c_cls_NTC_SLU_E_pal)
        Me.GroupBox5.Controls.Add(Me.Label107)
        Me.GroupBox5.Controls.Add(Me.Label108)
        Me.GroupBox5.Controls.Add(Me.Label109)
        Me.GroupBox5.Controls.Add(Me.Label110)
        Me.GroupBox5.Controls.Add(Me.Label111)
        Me.GroupBox5.Controls.Add(Me.Label112)
        Me.GroupBox5.Controls.Add(Me.Label116)
        Me.GroupBox5.Controls.Add(Me.Label117)
        Me.GroupBox5.Controls.Add(Me.Label118)
        Me.GroupBox5.Controls.Add(Me.Label119)
        Me.GroupBox5.Controls.Add(Me.c_cls_NTC_SLU_epsilonCu2_pal)
        Me.GroupBox5.Controls.Add(Me.c_cls_NTC_SLU_epsilonC2_pal)
        Me.GroupBox5.Controls.Add(Me.Label120)
        Me.GroupBox5.Controls.Add(Me.Label121)
        Me.GroupBox5.Controls.Add(Me.c_cls_NTC_SLU_Rf_pal)
        Me.GroupBox5.Controls.Add(Me.c_cls_NTC_SLU_fcd_pal)
        Me.GroupBox5.Controls.Add(Me.c_cls_NTC_SLU_gammac_pal)
        Me.GroupBox5.Location = New System.Drawing.Point(2, 122)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(343, 111)
        Me.GroupBox5.TabIndex = 69
        Me.GroupBox5.TabStop = False
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(20, 85)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(32, 10)
        Me.Label105.TabIndex = 67
        Me.Label105.Text = "(Young)"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Location = New System.Drawing.Point(32, 74)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(22, 14)
        Me.Label106.TabIndex = 66
        Me.Label106.Text = "E ="
        '
        'c_cls_NTC_SLU_E_pal
        '
        Me.c_cls_NTC_SLU_E_pal.Location = New System.Drawing.Point(56, 71)
        Me.c_cls_NTC_SLU_E_pal.Name = "c_cls_NTC_SLU_E_pal"
        Me.c_cls_NTC_SLU_E_pal.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_E_pal.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_E_pal.Size = New System.Drawing.Size(102, 20)
        Me.c_cls_NTC_SLU_E_pal.TabIndex = 65
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(313, 49)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(17, 14)
        Me.Label107.TabIndex = 64
        Me.Label107.Text = "%"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(313, 22)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(17, 14)
        Me.Label108.TabIndex = 63
        Me.Label108.Text = "%"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(41, 48)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(13, 14)
        Me.Label109.TabIndex = 57
        Me.Label109.Text = "="
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(30, 54)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(15, 12)
        Me.Label110.TabIndex = 56
        Me.Label110.Text = "cc"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label111.Location = New System.Drawing.Point(208, 45)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(17, 19)
        Me.Label111.TabIndex = 54
        Me.Label111.Text = "e"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(222, 49)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(34, 14)
        Me.Label112.TabIndex = 55
        Me.Label112.Text = "cu2 ="
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label116.Location = New System.Drawing.Point(220, 73)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(13, 16)
        Me.Label116.TabIndex = 53
        Me.Label116.Text = "g"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(232, 75)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(22, 14)
        Me.Label117.TabIndex = 52
        Me.Label117.Text = "c ="
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label118.Location = New System.Drawing.Point(214, 18)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(17, 19)
        Me.Label118.TabIndex = 49
        Me.Label118.Text = "e"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(228, 22)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(28, 14)
        Me.Label119.TabIndex = 50
        Me.Label119.Text = "c2 ="
        '
        'c_cls_NTC_SLU_epsilonCu2_pal
        '
        Me.c_cls_NTC_SLU_epsilonCu2_pal.Location = New System.Drawing.Point(258, 46)
        Me.c_cls_NTC_SLU_epsilonCu2_pal.Name = "c_cls_NTC_SLU_epsilonCu2_pal"
        Me.c_cls_NTC_SLU_epsilonCu2_pal.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_epsilonCu2_pal.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_epsilonCu2_pal.Size = New System.Drawing.Size(54, 20)
        Me.c_cls_NTC_SLU_epsilonCu2_pal.TabIndex = 46
        '
        'c_cls_NTC_SLU_epsilonC2_pal
        '
        Me.c_cls_NTC_SLU_epsilonC2_pal.Location = New System.Drawing.Point(258, 19)
        Me.c_cls_NTC_SLU_epsilonC2_pal.Name = "c_cls_NTC_SLU_epsilonC2_pal"
        Me.c_cls_NTC_SLU_epsilonC2_pal.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_epsilonC2_pal.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_epsilonC2_pal.Size = New System.Drawing.Size(54, 20)
        Me.c_cls_NTC_SLU_epsilonC2_pal.TabIndex = 47
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label120.Location = New System.Drawing.Point(19, 47)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(16, 16)
        Me.Label120.TabIndex = 42
        Me.Label120.Text = "a"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(22, 22)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(32, 14)
        Me.Label121.TabIndex = 40
        Me.Label121.Text = "fcd ="
        '
        'c_cls_NTC_SLU_Rf_pal
        '
        Me.c_cls_NTC_SLU_Rf_pal.Location = New System.Drawing.Point(56, 45)
        Me.c_cls_NTC_SLU_Rf_pal.Name = "c_cls_NTC_SLU_Rf_pal"
        Me.c_cls_NTC_SLU_Rf_pal.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_Rf_pal.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_Rf_pal.Size = New System.Drawing.Size(65, 20)
        Me.c_cls_NTC_SLU_Rf_pal.TabIndex = 35
        '
        'c_cls_NTC_SLU_fcd_pal
        '
        Me.c_cls_NTC_SLU_fcd_pal.Location = New System.Drawing.Point(56, 19)
        Me.c_cls_NTC_SLU_fcd_pal.Name = "c_cls_NTC_SLU_fcd_pal"
        Me.c_cls_NTC_SLU_fcd_pal.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_fcd_pal.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_fcd_pal.NumReadOnly = True
        Me.c_cls_NTC_SLU_fcd_pal.Size = New System.Drawing.Size(109, 20)
        Me.c_cls_NTC_SLU_fcd_pal.TabIndex = 36
        '
        'c_cls_NTC_SLU_gammac_pal
        '
        Me.c_cls_NTC_SLU_gammac_pal.Location = New System.Drawing.Point(258, 72)
        Me.c_cls_NTC_SLU_gammac_pal.Name = "c_cls_NTC_SLU_gammac_pal"
        Me.c_cls_NTC_SLU_gammac_pal.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_gammac_pal.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_gammac_pal.Size = New System.Drawing.Size(54, 20)
        Me.c_cls_NTC_SLU_gammac_pal.TabIndex = 37
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Location = New System.Drawing.Point(25, 73)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(31, 14)
        Me.Label122.TabIndex = 62
        Me.Label122.Text = "fck ="
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Location = New System.Drawing.Point(56, 45)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(36, 14)
        Me.Label123.TabIndex = 61
        Me.Label123.Text = "Tipo ="
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Location = New System.Drawing.Point(8, 99)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(47, 14)
        Me.Label124.TabIndex = 63
        Me.Label124.Text = "Descr. ="
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label125.Location = New System.Drawing.Point(166, 72)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(13, 16)
        Me.Label125.TabIndex = 67
        Me.Label125.Text = "g"
        '
        'c_cls_NTC_gamma_pal
        '
        Me.c_cls_NTC_gamma_pal.Location = New System.Drawing.Point(225, 71)
        Me.c_cls_NTC_gamma_pal.Name = "c_cls_NTC_gamma_pal"
        Me.c_cls_NTC_gamma_pal.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Massa, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_gamma_pal.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_gamma_pal.Size = New System.Drawing.Size(102, 20)
        Me.c_cls_NTC_gamma_pal.TabIndex = 60
        '
        'cb_cls_NTC_tipo_pal
        '
        Me.cb_cls_NTC_tipo_pal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_cls_NTC_tipo_pal.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_cls_NTC_tipo_pal.FormattingEnabled = True
        Me.cb_cls_NTC_tipo_pal.Location = New System.Drawing.Point(123, 43)
        Me.cb_cls_NTC_tipo_pal.Name = "cb_cls_NTC_tipo_pal"
        Me.cb_cls_NTC_tipo_pal.Size = New System.Drawing.Size(90, 20)
        Me.cb_cls_NTC_tipo_pal.TabIndex = 57
        '
        'c_cls_NTC_SLU_fck_pal
        '
        Me.c_cls_NTC_SLU_fck_pal.Location = New System.Drawing.Point(58, 70)
        Me.c_cls_NTC_SLU_fck_pal.Name = "c_cls_NTC_SLU_fck_pal"
        Me.c_cls_NTC_SLU_fck_pal.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Massa, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_cls_NTC_SLU_fck_pal.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_cls_NTC_SLU_fck_pal.Size = New System.Drawing.Size(102, 20)
        Me.c_cls_NTC_SLU_fck_pal.TabIndex = 58
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Location = New System.Drawing.Point(178, 74)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(41, 14)
        Me.Label127.TabIndex = 66
        Me.Label127.Text = "(p.v.) ="
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label97)
        Me.Panel5.Controls.Add(Me.cb_cond_amb_fo)
        Me.Panel5.Controls.Add(Me.Label96)
        Me.Panel5.Controls.Add(Me.cb_cond_amb_fm)
        Me.Panel5.Controls.Add(Me.Label48)
        Me.Panel5.Controls.Add(Me.cb_cond_amb_fv)
        Me.Panel5.Controls.Add(Me.Label51)
        Me.Panel5.Controls.Add(Me.Label53)
        Me.Panel5.Location = New System.Drawing.Point(369, 386)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(439, 84)
        Me.Panel5.TabIndex = 67
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Location = New System.Drawing.Point(301, 53)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(13, 14)
        Me.Label97.TabIndex = 124
        Me.Label97.Text = "F"
        '
        'cb_cond_amb_fo
        '
        Me.cb_cond_amb_fo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_cond_amb_fo.DropDownWidth = 220
        Me.cb_cond_amb_fo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_cond_amb_fo.FormattingEnabled = True
        Me.cb_cond_amb_fo.Location = New System.Drawing.Point(322, 49)
        Me.cb_cond_amb_fo.Name = "cb_cond_amb_fo"
        Me.cb_cond_amb_fo.Size = New System.Drawing.Size(100, 20)
        Me.cb_cond_amb_fo.TabIndex = 123
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Location = New System.Drawing.Point(155, 53)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(15, 14)
        Me.Label96.TabIndex = 122
        Me.Label96.Text = "V"
        '
        'cb_cond_amb_fm
        '
        Me.cb_cond_amb_fm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_cond_amb_fm.DropDownWidth = 220
        Me.cb_cond_amb_fm.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_cond_amb_fm.FormattingEnabled = True
        Me.cb_cond_amb_fm.Location = New System.Drawing.Point(30, 49)
        Me.cb_cond_amb_fm.Name = "cb_cond_amb_fm"
        Me.cb_cond_amb_fm.Size = New System.Drawing.Size(100, 20)
        Me.cb_cond_amb_fm.TabIndex = 121
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(9, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(15, 14)
        Me.Label48.TabIndex = 120
        Me.Label48.Text = "M"
        '
        'cb_cond_amb_fv
        '
        Me.cb_cond_amb_fv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_cond_amb_fv.DropDownWidth = 220
        Me.cb_cond_amb_fv.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_cond_amb_fv.FormattingEnabled = True
        Me.cb_cond_amb_fv.Location = New System.Drawing.Point(180, 49)
        Me.cb_cond_amb_fv.Name = "cb_cond_amb_fv"
        Me.cb_cond_amb_fv.Size = New System.Drawing.Size(100, 20)
        Me.cb_cond_amb_fv.TabIndex = 119
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(108, 32)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(208, 12)
        Me.Label51.TabIndex = 118
        Me.Label51.Text = "(condizioni ambientali - Monte, Valle, Fondazione)"
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label53.Location = New System.Drawing.Point(15, 7)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(404, 18)
        Me.Label53.TabIndex = 1
        Me.Label53.Text = "- GENERALI -"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(10, 32)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(64, 16)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.Text = "Tens.max"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(10, 66)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(87, 16)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.Text = "0.7 * Tens.max"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(10, 100)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(87, 16)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "0.6 * Tens.max"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'btn_agg_da_matbase
        '
        Me.btn_agg_da_matbase.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_agg_da_matbase.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_agg_da_matbase.Image = CType(resources.GetObject("btn_agg_da_matbase.Image"), System.Drawing.Image)
        Me.btn_agg_da_matbase.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_agg_da_matbase.Location = New System.Drawing.Point(595, 575)
        Me.btn_agg_da_matbase.Name = "btn_agg_da_matbase"
        Me.btn_agg_da_matbase.Size = New System.Drawing.Size(100, 25)
        Me.btn_agg_da_matbase.TabIndex = 68
        Me.btn_agg_da_matbase.Text = "      Reimposta"
        Me.btn_agg_da_matbase.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.c_esg1_tipo_2)
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Controls.Add(Me.c_esg1_tipo_1)
        Me.Panel6.Controls.Add(Me.c_esg1_tipo_0)
        Me.Panel6.Location = New System.Drawing.Point(3, 12)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(801, 36)
        Me.Panel6.TabIndex = 69
        '
        'c_esg1_tipo_2
        '
        Me.c_esg1_tipo_2.AutoSize = True
        Me.c_esg1_tipo_2.Location = New System.Drawing.Point(449, 9)
        Me.c_esg1_tipo_2.Name = "c_esg1_tipo_2"
        Me.c_esg1_tipo_2.Size = New System.Drawing.Size(204, 18)
        Me.c_esg1_tipo_2.TabIndex = 3
        Me.c_esg1_tipo_2.Text = "Fusto in muratura, fondazione in C.A."
        Me.c_esg1_tipo_2.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label24.Location = New System.Drawing.Point(3, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(198, 18)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "- TIPOLOGIA STRUTTURALE- "
        '
        'c_esg1_tipo_1
        '
        Me.c_esg1_tipo_1.AutoSize = True
        Me.c_esg1_tipo_1.Location = New System.Drawing.Point(321, 9)
        Me.c_esg1_tipo_1.Name = "c_esg1_tipo_1"
        Me.c_esg1_tipo_1.Size = New System.Drawing.Size(106, 18)
        Me.c_esg1_tipo_1.TabIndex = 1
        Me.c_esg1_tipo_1.Text = "Muro in muratura"
        Me.c_esg1_tipo_1.UseVisualStyleBackColor = True
        '
        'c_esg1_tipo_0
        '
        Me.c_esg1_tipo_0.AutoSize = True
        Me.c_esg1_tipo_0.Checked = True
        Me.c_esg1_tipo_0.Location = New System.Drawing.Point(219, 9)
        Me.c_esg1_tipo_0.Name = "c_esg1_tipo_0"
        Me.c_esg1_tipo_0.Size = New System.Drawing.Size(84, 18)
        Me.c_esg1_tipo_0.TabIndex = 0
        Me.c_esg1_tipo_0.TabStop = True
        Me.c_esg1_tipo_0.Text = "Muro in C.A."
        Me.c_esg1_tipo_0.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(59, 220)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(33, 10)
        Me.Label77.TabIndex = 148
        Me.Label77.Text = "(statico)"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(107, 220)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(37, 10)
        Me.Label65.TabIndex = 147
        Me.Label65.Text = "(sismico)"
        '
        'c_pie_NTC_gammaMs
        '
        Me.c_pie_NTC_gammaMs.Location = New System.Drawing.Point(112, 233)
        Me.c_pie_NTC_gammaMs.Name = "c_pie_NTC_gammaMs"
        Me.c_pie_NTC_gammaMs.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_gammaMs.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_gammaMs.Size = New System.Drawing.Size(50, 20)
        Me.c_pie_NTC_gammaMs.TabIndex = 144
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label61.Location = New System.Drawing.Point(9, 235)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(13, 16)
        Me.Label61.TabIndex = 143
        Me.Label61.Text = "g"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(21, 237)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(24, 14)
        Me.Label62.TabIndex = 142
        Me.Label62.Text = "m ="
        '
        'c_pie_NTC_gammaM
        '
        Me.c_pie_NTC_gammaM.Location = New System.Drawing.Point(61, 233)
        Me.c_pie_NTC_gammaM.Name = "c_pie_NTC_gammaM"
        Me.c_pie_NTC_gammaM.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_gammaM.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_gammaM.Size = New System.Drawing.Size(50, 20)
        Me.c_pie_NTC_gammaM.TabIndex = 141
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(20, 21)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(37, 14)
        Me.Label57.TabIndex = 140
        Me.Label57.Text = "fvk0 ="
        '
        'c_pie_NTC_SLU_mui
        '
        Me.c_pie_NTC_SLU_mui.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_mui.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_mui.Location = New System.Drawing.Point(227, 18)
        Me.c_pie_NTC_SLU_mui.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_mui.Name = "c_pie_NTC_SLU_mui"
        Me.c_pie_NTC_SLU_mui.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_mui.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_mui.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.creaImmediatoSeNonNumero
        Me.c_pie_NTC_SLU_mui.NumValore = 40
        Me.c_pie_NTC_SLU_mui.Size = New System.Drawing.Size(110, 20)
        Me.c_pie_NTC_SLU_mui.TabIndex = 139
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(225, 3)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(60, 12)
        Me.Label58.TabIndex = 138
        Me.Label58.Text = "(coef. attrito)"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(194, 21)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(30, 14)
        Me.Label59.TabIndex = 137
        Me.Label59.Text = "mu ="
        '
        'c_pie_NTC_SLU_fvk0i
        '
        Me.c_pie_NTC_SLU_fvk0i.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_fvk0i.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_fvk0i.Location = New System.Drawing.Point(71, 18)
        Me.c_pie_NTC_SLU_fvk0i.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_fvk0i.Name = "c_pie_NTC_SLU_fvk0i"
        Me.c_pie_NTC_SLU_fvk0i.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_fvk0i.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_fvk0i.NumValore = 40
        Me.c_pie_NTC_SLU_fvk0i.Size = New System.Drawing.Size(102, 20)
        Me.c_pie_NTC_SLU_fvk0i.TabIndex = 136
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(69, 4)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(89, 12)
        Me.Label60.TabIndex = 135
        Me.Label60.Text = "(res. taglio senza N)"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label55.Location = New System.Drawing.Point(171, 234)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(13, 16)
        Me.Label55.TabIndex = 134
        Me.Label55.Text = "g"
        '
        'c_pie_NTC_gamma
        '
        Me.c_pie_NTC_gamma.Location = New System.Drawing.Point(227, 233)
        Me.c_pie_NTC_gamma.Name = "c_pie_NTC_gamma"
        Me.c_pie_NTC_gamma.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Massa, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_gamma.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_gamma.Size = New System.Drawing.Size(110, 20)
        Me.c_pie_NTC_gamma.TabIndex = 132
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(183, 236)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 14)
        Me.Label56.TabIndex = 133
        Me.Label56.Text = "(p.v.) ="
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(16, 73)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(25, 14)
        Me.Label52.TabIndex = 131
        Me.Label52.Text = "fk ="
        '
        'c_pie_NTC_descr
        '
        Me.c_pie_NTC_descr.Location = New System.Drawing.Point(61, 31)
        Me.c_pie_NTC_descr.Name = "c_pie_NTC_descr"
        Me.c_pie_NTC_descr.Size = New System.Drawing.Size(276, 20)
        Me.c_pie_NTC_descr.TabIndex = 130
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(11, 34)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(47, 14)
        Me.Label54.TabIndex = 129
        Me.Label54.Text = "Descr. ="
        '
        'c_pie_NTC_SLU_E
        '
        Me.c_pie_NTC_SLU_E.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_E.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_E.Location = New System.Drawing.Point(227, 70)
        Me.c_pie_NTC_SLU_E.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_E.Name = "c_pie_NTC_SLU_E"
        Me.c_pie_NTC_SLU_E.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_E.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_E.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.creaImmediatoSeNonNumero
        Me.c_pie_NTC_SLU_E.NumValore = 40
        Me.c_pie_NTC_SLU_E.Size = New System.Drawing.Size(110, 20)
        Me.c_pie_NTC_SLU_E.TabIndex = 128
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(225, 56)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(76, 12)
        Me.Label45.TabIndex = 127
        Me.Label45.Text = "(modulo elastico)"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(194, 73)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(22, 14)
        Me.Label46.TabIndex = 126
        Me.Label46.Text = "E ="
        '
        'c_pie_NTC_SLU_fk
        '
        Me.c_pie_NTC_SLU_fk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_fk.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_fk.Location = New System.Drawing.Point(61, 70)
        Me.c_pie_NTC_SLU_fk.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_fk.Name = "c_pie_NTC_SLU_fk"
        Me.c_pie_NTC_SLU_fk.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_fk.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_fk.NumValore = 40
        Me.c_pie_NTC_SLU_fk.Size = New System.Drawing.Size(102, 20)
        Me.c_pie_NTC_SLU_fk.TabIndex = 125
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(59, 55)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(88, 12)
        Me.Label50.TabIndex = 124
        Me.Label50.Text = "(res. compressione)"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label26.Location = New System.Drawing.Point(52, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(250, 18)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "- MURATURA -" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Location = New System.Drawing.Point(3, 320)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(360, 295)
        Me.TabControl2.TabIndex = 149
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(352, 268)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Muratura FUSTO"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Panel10)
        Me.Panel7.Controls.Add(Me.Label65)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Label77)
        Me.Panel7.Controls.Add(Me.Label26)
        Me.Panel7.Controls.Add(Me.Label52)
        Me.Panel7.Controls.Add(Me.c_pie_NTC_descr)
        Me.Panel7.Controls.Add(Me.Label50)
        Me.Panel7.Controls.Add(Me.Label56)
        Me.Panel7.Controls.Add(Me.c_pie_NTC_gammaMs)
        Me.Panel7.Controls.Add(Me.Label54)
        Me.Panel7.Controls.Add(Me.c_pie_NTC_SLU_fk)
        Me.Panel7.Controls.Add(Me.c_pie_NTC_gamma)
        Me.Panel7.Controls.Add(Me.Label61)
        Me.Panel7.Controls.Add(Me.c_pie_NTC_SLU_E)
        Me.Panel7.Controls.Add(Me.Label46)
        Me.Panel7.Controls.Add(Me.c_pie_NTC_gammaM)
        Me.Panel7.Controls.Add(Me.Label55)
        Me.Panel7.Controls.Add(Me.Label62)
        Me.Panel7.Controls.Add(Me.Label45)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(3, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(346, 262)
        Me.Panel7.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.NavajoWhite
        Me.Panel10.Controls.Add(Me.Label100)
        Me.Panel10.Controls.Add(Me.Label99)
        Me.Panel10.Controls.Add(Me.c_pie_NTC_SLU_mue)
        Me.Panel10.Controls.Add(Me.c_pie_NTC_SLU_fvk0e)
        Me.Panel10.Controls.Add(Me.Label98)
        Me.Panel10.Controls.Add(Me.Label101)
        Me.Panel10.Controls.Add(Me.c_pie_NTC_SLU_usae)
        Me.Panel10.Location = New System.Drawing.Point(0, 168)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(342, 50)
        Me.Panel10.TabIndex = 156
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(16, 29)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(37, 14)
        Me.Label100.TabIndex = 154
        Me.Label100.Text = "fvk0 ="
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(194, 30)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(30, 14)
        Me.Label99.TabIndex = 151
        Me.Label99.Text = "mu ="
        '
        'c_pie_NTC_SLU_mue
        '
        Me.c_pie_NTC_SLU_mue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_mue.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_mue.Location = New System.Drawing.Point(227, 26)
        Me.c_pie_NTC_SLU_mue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_mue.Name = "c_pie_NTC_SLU_mue"
        Me.c_pie_NTC_SLU_mue.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_mue.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_mue.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.creaImmediatoSeNonNumero
        Me.c_pie_NTC_SLU_mue.NumValore = 40
        Me.c_pie_NTC_SLU_mue.Size = New System.Drawing.Size(110, 20)
        Me.c_pie_NTC_SLU_mue.TabIndex = 153
        '
        'c_pie_NTC_SLU_fvk0e
        '
        Me.c_pie_NTC_SLU_fvk0e.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_fvk0e.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_fvk0e.Location = New System.Drawing.Point(70, 26)
        Me.c_pie_NTC_SLU_fvk0e.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_fvk0e.Name = "c_pie_NTC_SLU_fvk0e"
        Me.c_pie_NTC_SLU_fvk0e.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_fvk0e.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_fvk0e.NumValore = 40
        Me.c_pie_NTC_SLU_fvk0e.Size = New System.Drawing.Size(102, 20)
        Me.c_pie_NTC_SLU_fvk0e.TabIndex = 150
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(225, 11)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(60, 12)
        Me.Label98.TabIndex = 152
        Me.Label98.Text = "(coef. attrito)"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(68, 12)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(89, 12)
        Me.Label101.TabIndex = 149
        Me.Label101.Text = "(res. taglio senza N)"
        '
        'c_pie_NTC_SLU_usae
        '
        Me.c_pie_NTC_SLU_usae.AutoSize = True
        Me.c_pie_NTC_SLU_usae.Location = New System.Drawing.Point(1, -1)
        Me.c_pie_NTC_SLU_usae.Name = "c_pie_NTC_SLU_usae"
        Me.c_pie_NTC_SLU_usae.Size = New System.Drawing.Size(77, 18)
        Me.c_pie_NTC_SLU_usae.TabIndex = 156
        Me.c_pie_NTC_SLU_usae.Text = "Interfaccia"
        Me.c_pie_NTC_SLU_usae.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.GreenYellow
        Me.Panel9.Controls.Add(Me.c_pie_NTC_SLU_sfrt_1)
        Me.Panel9.Controls.Add(Me.c_pie_NTC_SLU_sfrt_0)
        Me.Panel9.Controls.Add(Me.Label145)
        Me.Panel9.Controls.Add(Me.c_pie_NTC_SLU_tau0i)
        Me.Panel9.Controls.Add(Me.Label102)
        Me.Panel9.Controls.Add(Me.Label57)
        Me.Panel9.Controls.Add(Me.c_pie_NTC_SLU_fvk0i)
        Me.Panel9.Controls.Add(Me.c_pie_NTC_SLU_mui)
        Me.Panel9.Controls.Add(Me.Label59)
        Me.Panel9.Controls.Add(Me.Label60)
        Me.Panel9.Controls.Add(Me.Label58)
        Me.Panel9.Controls.Add(Me.Label144)
        Me.Panel9.Location = New System.Drawing.Point(0, 94)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(342, 70)
        Me.Panel9.TabIndex = 155
        '
        'c_pie_NTC_SLU_sfrt_1
        '
        Me.c_pie_NTC_SLU_sfrt_1.AutoSize = True
        Me.c_pie_NTC_SLU_sfrt_1.Location = New System.Drawing.Point(3, 45)
        Me.c_pie_NTC_SLU_sfrt_1.Name = "c_pie_NTC_SLU_sfrt_1"
        Me.c_pie_NTC_SLU_sfrt_1.Size = New System.Drawing.Size(14, 13)
        Me.c_pie_NTC_SLU_sfrt_1.TabIndex = 147
        Me.c_pie_NTC_SLU_sfrt_1.TabStop = True
        Me.c_pie_NTC_SLU_sfrt_1.UseVisualStyleBackColor = True
        '
        'c_pie_NTC_SLU_sfrt_0
        '
        Me.c_pie_NTC_SLU_sfrt_0.AutoSize = True
        Me.c_pie_NTC_SLU_sfrt_0.Location = New System.Drawing.Point(4, 22)
        Me.c_pie_NTC_SLU_sfrt_0.Name = "c_pie_NTC_SLU_sfrt_0"
        Me.c_pie_NTC_SLU_sfrt_0.Size = New System.Drawing.Size(14, 13)
        Me.c_pie_NTC_SLU_sfrt_0.TabIndex = 146
        Me.c_pie_NTC_SLU_sfrt_0.TabStop = True
        Me.c_pie_NTC_SLU_sfrt_0.UseVisualStyleBackColor = True
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(35, 45)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(22, 14)
        Me.Label145.TabIndex = 144
        Me.Label145.Text = "0 ="
        '
        'c_pie_NTC_SLU_tau0i
        '
        Me.c_pie_NTC_SLU_tau0i.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_tau0i.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_tau0i.Location = New System.Drawing.Point(71, 43)
        Me.c_pie_NTC_SLU_tau0i.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_tau0i.Name = "c_pie_NTC_SLU_tau0i"
        Me.c_pie_NTC_SLU_tau0i.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_tau0i.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_tau0i.NumValore = 15
        Me.c_pie_NTC_SLU_tau0i.Size = New System.Drawing.Size(102, 20)
        Me.c_pie_NTC_SLU_tau0i.TabIndex = 142
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(0, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(42, 14)
        Me.Label102.TabIndex = 141
        Me.Label102.Text = "Blocchi"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label144.Location = New System.Drawing.Point(27, 39)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(13, 16)
        Me.Label144.TabIndex = 145
        Me.Label144.Text = "t"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.cb_pie_usa_fnd)
        Me.TabPage4.Controls.Add(Me.Panel8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(352, 268)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Muratura FONDAZIONE"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'cb_pie_usa_fnd
        '
        Me.cb_pie_usa_fnd.AutoSize = True
        Me.cb_pie_usa_fnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cb_pie_usa_fnd.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_pie_usa_fnd.Location = New System.Drawing.Point(251, 8)
        Me.cb_pie_usa_fnd.Name = "cb_pie_usa_fnd"
        Me.cb_pie_usa_fnd.Size = New System.Drawing.Size(95, 28)
        Me.cb_pie_usa_fnd.TabIndex = 173
        Me.cb_pie_usa_fnd.Text = "usa mur. diversa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per Fondazione"
        Me.cb_pie_usa_fnd.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label64)
        Me.Panel8.Controls.Add(Me.Label89)
        Me.Panel8.Controls.Add(Me.Label63)
        Me.Panel8.Controls.Add(Me.c_pie_NTC_descr_fnd)
        Me.Panel8.Controls.Add(Me.Label90)
        Me.Panel8.Controls.Add(Me.c_pie_NTC_SLU_mu_fnd)
        Me.Panel8.Controls.Add(Me.Label78)
        Me.Panel8.Controls.Add(Me.Label91)
        Me.Panel8.Controls.Add(Me.Label88)
        Me.Panel8.Controls.Add(Me.Label79)
        Me.Panel8.Controls.Add(Me.Label92)
        Me.Panel8.Controls.Add(Me.Label87)
        Me.Panel8.Controls.Add(Me.c_pie_NTC_gammaMs_fnd)
        Me.Panel8.Controls.Add(Me.c_pie_NTC_SLU_fvk0_fnd)
        Me.Panel8.Controls.Add(Me.c_pie_NTC_SLU_E_fnd)
        Me.Panel8.Controls.Add(Me.c_pie_NTC_SLU_fk_fnd)
        Me.Panel8.Controls.Add(Me.c_pie_NTC_gamma_fnd)
        Me.Panel8.Controls.Add(Me.c_pie_NTC_gammaM_fnd)
        Me.Panel8.Controls.Add(Me.Label80)
        Me.Panel8.Controls.Add(Me.Label93)
        Me.Panel8.Controls.Add(Me.Label86)
        Me.Panel8.Controls.Add(Me.Label84)
        Me.Panel8.Controls.Add(Me.Label95)
        Me.Panel8.Controls.Add(Me.Label85)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Enabled = False
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(346, 262)
        Me.Panel8.TabIndex = 0
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label64.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label64.Location = New System.Drawing.Point(40, 9)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(203, 18)
        Me.Label64.TabIndex = 149
        Me.Label64.Text = "- MURATURA fondazione -" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(225, 118)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(60, 12)
        Me.Label89.TabIndex = 164
        Me.Label89.Text = "(coef. attrito)"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(70, 171)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(33, 10)
        Me.Label63.TabIndex = 172
        Me.Label63.Text = "(statico)"
        '
        'c_pie_NTC_descr_fnd
        '
        Me.c_pie_NTC_descr_fnd.Location = New System.Drawing.Point(61, 36)
        Me.c_pie_NTC_descr_fnd.Name = "c_pie_NTC_descr_fnd"
        Me.c_pie_NTC_descr_fnd.Size = New System.Drawing.Size(276, 20)
        Me.c_pie_NTC_descr_fnd.TabIndex = 156
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(16, 84)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(25, 14)
        Me.Label90.TabIndex = 157
        Me.Label90.Text = "fk ="
        '
        'c_pie_NTC_SLU_mu_fnd
        '
        Me.c_pie_NTC_SLU_mu_fnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_mu_fnd.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_mu_fnd.Location = New System.Drawing.Point(227, 133)
        Me.c_pie_NTC_SLU_mu_fnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_mu_fnd.Name = "c_pie_NTC_SLU_mu_fnd"
        Me.c_pie_NTC_SLU_mu_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_mu_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_mu_fnd.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.creaImmediatoSeNonNumero
        Me.c_pie_NTC_SLU_mu_fnd.NumValore = 40
        Me.c_pie_NTC_SLU_mu_fnd.Size = New System.Drawing.Size(110, 20)
        Me.c_pie_NTC_SLU_mu_fnd.TabIndex = 165
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(118, 171)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(37, 10)
        Me.Label78.TabIndex = 171
        Me.Label78.Text = "(sismico)"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(194, 136)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(30, 14)
        Me.Label91.TabIndex = 163
        Me.Label91.Text = "mu ="
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Location = New System.Drawing.Point(11, 39)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(47, 14)
        Me.Label88.TabIndex = 155
        Me.Label88.Text = "Descr. ="
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(59, 66)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(88, 12)
        Me.Label79.TabIndex = 150
        Me.Label79.Text = "(res. compressione)"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Location = New System.Drawing.Point(183, 186)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(41, 14)
        Me.Label92.TabIndex = 159
        Me.Label92.Text = "(p.v.) ="
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(6, 136)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(37, 14)
        Me.Label87.TabIndex = 166
        Me.Label87.Text = "fvk0 ="
        '
        'c_pie_NTC_gammaMs_fnd
        '
        Me.c_pie_NTC_gammaMs_fnd.Location = New System.Drawing.Point(112, 184)
        Me.c_pie_NTC_gammaMs_fnd.Name = "c_pie_NTC_gammaMs_fnd"
        Me.c_pie_NTC_gammaMs_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_gammaMs_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_gammaMs_fnd.Size = New System.Drawing.Size(50, 20)
        Me.c_pie_NTC_gammaMs_fnd.TabIndex = 170
        '
        'c_pie_NTC_SLU_fvk0_fnd
        '
        Me.c_pie_NTC_SLU_fvk0_fnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_fvk0_fnd.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_fvk0_fnd.Location = New System.Drawing.Point(61, 133)
        Me.c_pie_NTC_SLU_fvk0_fnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_fvk0_fnd.Name = "c_pie_NTC_SLU_fvk0_fnd"
        Me.c_pie_NTC_SLU_fvk0_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_fvk0_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_fvk0_fnd.NumValore = 40
        Me.c_pie_NTC_SLU_fvk0_fnd.Size = New System.Drawing.Size(102, 20)
        Me.c_pie_NTC_SLU_fvk0_fnd.TabIndex = 162
        '
        'c_pie_NTC_SLU_E_fnd
        '
        Me.c_pie_NTC_SLU_E_fnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_E_fnd.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_E_fnd.Location = New System.Drawing.Point(227, 81)
        Me.c_pie_NTC_SLU_E_fnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_E_fnd.Name = "c_pie_NTC_SLU_E_fnd"
        Me.c_pie_NTC_SLU_E_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_E_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_E_fnd.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.creaImmediatoSeNonNumero
        Me.c_pie_NTC_SLU_E_fnd.NumValore = 40
        Me.c_pie_NTC_SLU_E_fnd.Size = New System.Drawing.Size(110, 20)
        Me.c_pie_NTC_SLU_E_fnd.TabIndex = 154
        '
        'c_pie_NTC_SLU_fk_fnd
        '
        Me.c_pie_NTC_SLU_fk_fnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pie_NTC_SLU_fk_fnd.ForeColor = System.Drawing.Color.Black
        Me.c_pie_NTC_SLU_fk_fnd.Location = New System.Drawing.Point(61, 81)
        Me.c_pie_NTC_SLU_fk_fnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pie_NTC_SLU_fk_fnd.Name = "c_pie_NTC_SLU_fk_fnd"
        Me.c_pie_NTC_SLU_fk_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_SLU_fk_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_SLU_fk_fnd.NumValore = 40
        Me.c_pie_NTC_SLU_fk_fnd.Size = New System.Drawing.Size(102, 20)
        Me.c_pie_NTC_SLU_fk_fnd.TabIndex = 151
        '
        'c_pie_NTC_gamma_fnd
        '
        Me.c_pie_NTC_gamma_fnd.Location = New System.Drawing.Point(227, 184)
        Me.c_pie_NTC_gamma_fnd.Name = "c_pie_NTC_gamma_fnd"
        Me.c_pie_NTC_gamma_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Massa, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_gamma_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_gamma_fnd.Size = New System.Drawing.Size(110, 20)
        Me.c_pie_NTC_gamma_fnd.TabIndex = 158
        '
        'c_pie_NTC_gammaM_fnd
        '
        Me.c_pie_NTC_gammaM_fnd.Location = New System.Drawing.Point(61, 184)
        Me.c_pie_NTC_gammaM_fnd.Name = "c_pie_NTC_gammaM_fnd"
        Me.c_pie_NTC_gammaM_fnd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_pie_NTC_gammaM_fnd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_pie_NTC_gammaM_fnd.Size = New System.Drawing.Size(50, 20)
        Me.c_pie_NTC_gammaM_fnd.TabIndex = 167
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label80.Location = New System.Drawing.Point(9, 185)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(13, 16)
        Me.Label80.TabIndex = 169
        Me.Label80.Text = "g"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(59, 119)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(89, 12)
        Me.Label93.TabIndex = 161
        Me.Label93.Text = "(res. taglio senza N)"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(225, 67)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(76, 12)
        Me.Label86.TabIndex = 153
        Me.Label86.Text = "(modulo elastico)"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(194, 84)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(22, 14)
        Me.Label84.TabIndex = 152
        Me.Label84.Text = "E ="
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label95.Location = New System.Drawing.Point(171, 184)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(13, 16)
        Me.Label95.TabIndex = 160
        Me.Label95.Text = "g"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(21, 187)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(24, 14)
        Me.Label85.TabIndex = 168
        Me.Label85.Text = "m ="
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Location = New System.Drawing.Point(369, 54)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(439, 326)
        Me.TabControl3.TabIndex = 150
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(431, 299)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Acciaio ARMATURE"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Panel12)
        Me.TabPage8.Location = New System.Drawing.Point(4, 23)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(431, 299)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "Acciaio PROFILI"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.c_acp_NTC_descr)
        Me.Panel12.Controls.Add(Me.GroupBox6)
        Me.Panel12.Controls.Add(Me.Label141)
        Me.Panel12.Controls.Add(Me.Label142)
        Me.Panel12.Controls.Add(Me.Label143)
        Me.Panel12.Controls.Add(Me.cb_acp_NTC_tipo)
        Me.Panel12.Location = New System.Drawing.Point(6, 6)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(417, 288)
        Me.Panel12.TabIndex = 63
        '
        'c_acp_NTC_descr
        '
        Me.c_acp_NTC_descr.Location = New System.Drawing.Point(67, 70)
        Me.c_acp_NTC_descr.Name = "c_acp_NTC_descr"
        Me.c_acp_NTC_descr.Size = New System.Drawing.Size(340, 20)
        Me.c_acp_NTC_descr.TabIndex = 44
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label135)
        Me.GroupBox6.Controls.Add(Me.Label134)
        Me.GroupBox6.Controls.Add(Me.Label128)
        Me.GroupBox6.Controls.Add(Me.Label129)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_fud80)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_fyd80)
        Me.GroupBox6.Controls.Add(Me.Label132)
        Me.GroupBox6.Controls.Add(Me.Label133)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_fu80)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_fy80)
        Me.GroupBox6.Controls.Add(Me.Label130)
        Me.GroupBox6.Controls.Add(Me.Label131)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_fud40)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_fyd40)
        Me.GroupBox6.Controls.Add(Me.Label136)
        Me.GroupBox6.Controls.Add(Me.Label137)
        Me.GroupBox6.Controls.Add(Me.Label138)
        Me.GroupBox6.Controls.Add(Me.Label139)
        Me.GroupBox6.Controls.Add(Me.Label140)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_gammam0)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_fu40)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_fy40)
        Me.GroupBox6.Controls.Add(Me.c_acp_NTC_SLU_E)
        Me.GroupBox6.Location = New System.Drawing.Point(5, 103)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(404, 180)
        Me.GroupBox6.TabIndex = 43
        Me.GroupBox6.TabStop = False
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(362, 135)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(34, 28)
        Me.Label135.TabIndex = 71
        Me.Label135.Text = "<= 80" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mm"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(362, 69)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(34, 28)
        Me.Label134.TabIndex = 70
        Me.Label134.Text = "<= 40" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mm"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(210, 154)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(29, 14)
        Me.Label128.TabIndex = 69
        Me.Label128.Text = "ftd ="
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(24, 154)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(32, 14)
        Me.Label129.TabIndex = 68
        Me.Label129.Text = "fyd ="
        '
        'c_acp_NTC_SLU_fud80
        '
        Me.c_acp_NTC_SLU_fud80.Location = New System.Drawing.Point(248, 151)
        Me.c_acp_NTC_SLU_fud80.Name = "c_acp_NTC_SLU_fud80"
        Me.c_acp_NTC_SLU_fud80.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_fud80.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_fud80.NumReadOnly = True
        Me.c_acp_NTC_SLU_fud80.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_fud80.TabIndex = 67
        '
        'c_acp_NTC_SLU_fyd80
        '
        Me.c_acp_NTC_SLU_fyd80.Location = New System.Drawing.Point(64, 151)
        Me.c_acp_NTC_SLU_fyd80.Name = "c_acp_NTC_SLU_fyd80"
        Me.c_acp_NTC_SLU_fyd80.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_fyd80.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_fyd80.NumReadOnly = True
        Me.c_acp_NTC_SLU_fyd80.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_fyd80.TabIndex = 66
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(216, 126)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(23, 14)
        Me.Label132.TabIndex = 64
        Me.Label132.Text = "ft ="
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(32, 126)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(26, 14)
        Me.Label133.TabIndex = 65
        Me.Label133.Text = "fy ="
        '
        'c_acp_NTC_SLU_fu80
        '
        Me.c_acp_NTC_SLU_fu80.Location = New System.Drawing.Point(248, 123)
        Me.c_acp_NTC_SLU_fu80.Name = "c_acp_NTC_SLU_fu80"
        Me.c_acp_NTC_SLU_fu80.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_fu80.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_fu80.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_fu80.TabIndex = 62
        '
        'c_acp_NTC_SLU_fy80
        '
        Me.c_acp_NTC_SLU_fy80.Location = New System.Drawing.Point(64, 123)
        Me.c_acp_NTC_SLU_fy80.Name = "c_acp_NTC_SLU_fy80"
        Me.c_acp_NTC_SLU_fy80.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_fy80.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_fy80.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_fy80.TabIndex = 63
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(210, 88)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(29, 14)
        Me.Label130.TabIndex = 61
        Me.Label130.Text = "ftd ="
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(24, 88)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(32, 14)
        Me.Label131.TabIndex = 60
        Me.Label131.Text = "fyd ="
        '
        'c_acp_NTC_SLU_fud40
        '
        Me.c_acp_NTC_SLU_fud40.Location = New System.Drawing.Point(248, 85)
        Me.c_acp_NTC_SLU_fud40.Name = "c_acp_NTC_SLU_fud40"
        Me.c_acp_NTC_SLU_fud40.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_fud40.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_fud40.NumReadOnly = True
        Me.c_acp_NTC_SLU_fud40.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_fud40.TabIndex = 52
        '
        'c_acp_NTC_SLU_fyd40
        '
        Me.c_acp_NTC_SLU_fyd40.Location = New System.Drawing.Point(64, 85)
        Me.c_acp_NTC_SLU_fyd40.Name = "c_acp_NTC_SLU_fyd40"
        Me.c_acp_NTC_SLU_fyd40.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_fyd40.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_fyd40.NumReadOnly = True
        Me.c_acp_NTC_SLU_fyd40.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_fyd40.TabIndex = 46
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label136.Location = New System.Drawing.Point(246, 17)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(13, 16)
        Me.Label136.TabIndex = 43
        Me.Label136.Text = "g"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(256, 19)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(30, 14)
        Me.Label137.TabIndex = 42
        Me.Label137.Text = "m0 ="
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(216, 60)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(23, 14)
        Me.Label138.TabIndex = 40
        Me.Label138.Text = "ft ="
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(32, 60)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(26, 14)
        Me.Label139.TabIndex = 41
        Me.Label139.Text = "fy ="
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(38, 22)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(22, 14)
        Me.Label140.TabIndex = 38
        Me.Label140.Text = "E ="
        '
        'c_acp_NTC_SLU_gammam0
        '
        Me.c_acp_NTC_SLU_gammam0.Location = New System.Drawing.Point(289, 16)
        Me.c_acp_NTC_SLU_gammam0.Name = "c_acp_NTC_SLU_gammam0"
        Me.c_acp_NTC_SLU_gammam0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_gammam0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_gammam0.Size = New System.Drawing.Size(67, 20)
        Me.c_acp_NTC_SLU_gammam0.TabIndex = 35
        '
        'c_acp_NTC_SLU_fu40
        '
        Me.c_acp_NTC_SLU_fu40.Location = New System.Drawing.Point(248, 57)
        Me.c_acp_NTC_SLU_fu40.Name = "c_acp_NTC_SLU_fu40"
        Me.c_acp_NTC_SLU_fu40.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_fu40.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_fu40.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_fu40.TabIndex = 36
        '
        'c_acp_NTC_SLU_fy40
        '
        Me.c_acp_NTC_SLU_fy40.Location = New System.Drawing.Point(64, 57)
        Me.c_acp_NTC_SLU_fy40.Name = "c_acp_NTC_SLU_fy40"
        Me.c_acp_NTC_SLU_fy40.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_fy40.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_fy40.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_fy40.TabIndex = 37
        '
        'c_acp_NTC_SLU_E
        '
        Me.c_acp_NTC_SLU_E.Location = New System.Drawing.Point(64, 19)
        Me.c_acp_NTC_SLU_E.Name = "c_acp_NTC_SLU_E"
        Me.c_acp_NTC_SLU_E.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_E.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_E.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_E.TabIndex = 34
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.Color.Transparent
        Me.Label141.Location = New System.Drawing.Point(14, 73)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(47, 14)
        Me.Label141.TabIndex = 25
        Me.Label141.Text = "Descr. ="
        '
        'Label142
        '
        Me.Label142.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label142.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label142.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label142.Location = New System.Drawing.Point(92, 9)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(250, 18)
        Me.Label142.TabIndex = 1
        Me.Label142.Text = "- PROFILI -"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.BackColor = System.Drawing.Color.Transparent
        Me.Label143.Location = New System.Drawing.Point(113, 45)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(36, 14)
        Me.Label143.TabIndex = 24
        Me.Label143.Text = "Tipo ="
        '
        'cb_acp_NTC_tipo
        '
        Me.cb_acp_NTC_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_acp_NTC_tipo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_acp_NTC_tipo.FormattingEnabled = True
        Me.cb_acp_NTC_tipo.Location = New System.Drawing.Point(180, 42)
        Me.cb_acp_NTC_tipo.Name = "cb_acp_NTC_tipo"
        Me.cb_acp_NTC_tipo.Size = New System.Drawing.Size(90, 20)
        Me.cb_acp_NTC_tipo.TabIndex = 22
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Panel1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 23)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(431, 299)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Acciaio TIRANTI"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'c_acc_NTC_SLU_gammam0
        '
        Me.c_acc_NTC_SLU_gammam0.Location = New System.Drawing.Point(64, 97)
        Me.c_acc_NTC_SLU_gammam0.Name = "c_acc_NTC_SLU_gammam0"
        Me.c_acc_NTC_SLU_gammam0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acc_NTC_SLU_gammam0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acc_NTC_SLU_gammam0.Size = New System.Drawing.Size(67, 20)
        Me.c_acc_NTC_SLU_gammam0.TabIndex = 35
        '
        'c_acp_NTC_SLU_fy
        '
        Me.c_acp_NTC_SLU_fy.Location = New System.Drawing.Point(64, 53)
        Me.c_acp_NTC_SLU_fy.Name = "c_acp_NTC_SLU_fy"
        Me.c_acp_NTC_SLU_fy.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Coeff, MideVan.UMis.TipoDimensione.Moltiplicatore, 1.0R)
        Me.c_acp_NTC_SLU_fy.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Round, 2, 6, -1, 0)
        Me.c_acp_NTC_SLU_fy.Size = New System.Drawing.Size(108, 20)
        Me.c_acp_NTC_SLU_fy.TabIndex = 37
        '
        'MaterialiNTC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(810, 616)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.btn_agg_da_matbase)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.btn_mat_EC_confEsci)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TabControl3)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MaterialiNTC"
        Me.ShowInTaskbar = False
        Me.Text = "Materiali"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
