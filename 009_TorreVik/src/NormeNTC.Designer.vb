Partial Class NormeNTC
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NormeNTC))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Annulla = New System.Windows.Forms.Button()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txt_R3_apr = New System.Windows.Forms.TextBox()
        Me.txt_R1_apr = New System.Windows.Forms.TextBox()
        Me.txt_R2_apr = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txt_R3_ape = New System.Windows.Forms.TextBox()
        Me.txt_R1_ape = New System.Windows.Forms.TextBox()
        Me.txt_R2_ape = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txt_R2s_sg = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txt_R3_sg = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txt_R1_sg = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txt_R2_sg = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.bt_allarga = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txt_R3s_rib = New System.Windows.Forms.TextBox()
        Me.txt_R3s_rta = New System.Windows.Forms.TextBox()
        Me.txt_R3s_v = New System.Windows.Forms.TextBox()
        Me.txt_R3s_h = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txt_R3_rib = New System.Windows.Forms.TextBox()
        Me.txt_R2_rib = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txt_R1_rib = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txt_R3_rta = New System.Windows.Forms.TextBox()
        Me.txt_R2_rta = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txt_R1_rta = New System.Windows.Forms.TextBox()
        Me.txt_R3_v = New System.Windows.Forms.TextBox()
        Me.txt_R3_h = New System.Windows.Forms.TextBox()
        Me.txt_R2_v = New System.Windows.Forms.TextBox()
        Me.txt_R2_h = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_R1_h = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt_R1_v = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txt_approcci = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_M2_su = New System.Windows.Forms.TextBox()
        Me.txt_M2_phi = New System.Windows.Forms.TextBox()
        Me.txt_M2_c = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_M1_su = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_M1_phi = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_M1_c = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txt_A2_qts = New System.Windows.Forms.TextBox()
        Me.txt_A1_qts = New System.Windows.Forms.TextBox()
        Me.txt_equ_qts = New System.Windows.Forms.TextBox()
        Me.txt_A2_qtf = New System.Windows.Forms.TextBox()
        Me.txt_A1_qtf = New System.Windows.Forms.TextBox()
        Me.txt_equ_qtf = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txt_A2_g1s = New System.Windows.Forms.TextBox()
        Me.txt_A1_g1s = New System.Windows.Forms.TextBox()
        Me.txt_equ_g1s = New System.Windows.Forms.TextBox()
        Me.txt_equ_g2s = New System.Windows.Forms.TextBox()
        Me.txt_A1_g2s = New System.Windows.Forms.TextBox()
        Me.txt_A2_g2s = New System.Windows.Forms.TextBox()
        Me.txt_A2_qs = New System.Windows.Forms.TextBox()
        Me.txt_A1_qs = New System.Windows.Forms.TextBox()
        Me.txt_equ_qs = New System.Windows.Forms.TextBox()
        Me.txt_equ_g2f = New System.Windows.Forms.TextBox()
        Me.txt_A1_g2f = New System.Windows.Forms.TextBox()
        Me.txt_A2_g2f = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txt_A2_qf = New System.Windows.Forms.TextBox()
        Me.txt_A1_qf = New System.Windows.Forms.TextBox()
        Me.txt_equ_qf = New System.Windows.Forms.TextBox()
        Me.txt_A2_g1f = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt_A1_g1f = New System.Windows.Forms.TextBox()
        Me.txt_equ_g1f = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Err_prov = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.c_tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.c_tab = New System.Windows.Forms.TabControl()
        Me.c_tab_ntc = New System.Windows.Forms.TabPage()
        Me.c_tab_ec = New System.Windows.Forms.TabPage()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.rb_approc3_ec = New System.Windows.Forms.RadioButton()
        Me.bt_allarga_ec = New System.Windows.Forms.Button()
        Me.GroupBox6_ec = New System.Windows.Forms.GroupBox()
        Me.txt_R4_apr_ec = New System.Windows.Forms.TextBox()
        Me.txt_R4_ape_ec = New System.Windows.Forms.TextBox()
        Me.txt_R3_apr_ec = New System.Windows.Forms.TextBox()
        Me.txt_R1_apr_ec = New System.Windows.Forms.TextBox()
        Me.txt_R2_apr_ec = New System.Windows.Forms.TextBox()
        Me.Label52_ec = New System.Windows.Forms.Label()
        Me.txt_R3_ape_ec = New System.Windows.Forms.TextBox()
        Me.txt_R1_ape_ec = New System.Windows.Forms.TextBox()
        Me.txt_R2_ape_ec = New System.Windows.Forms.TextBox()
        Me.Label51_ec = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox5_ec = New System.Windows.Forms.GroupBox()
        Me.txt_R3_sg_ec = New System.Windows.Forms.TextBox()
        Me.txt_R1_sg_ec = New System.Windows.Forms.TextBox()
        Me.txt_R2_sg_ec = New System.Windows.Forms.TextBox()
        Me.Label23_ec = New System.Windows.Forms.Label()
        Me.Label46_ec = New System.Windows.Forms.Label()
        Me.Label45_ec = New System.Windows.Forms.Label()
        Me.Label47_ec = New System.Windows.Forms.Label()
        Me.Button7_ec = New System.Windows.Forms.Button()
        Me.Conferma_ec = New System.Windows.Forms.Button()
        Me.lb_combinaz2_ec = New System.Windows.Forms.Label()
        Me.Button6_ec = New System.Windows.Forms.Button()
        Me.lb_combinaz1_ec = New System.Windows.Forms.Label()
        Me.Annulla_ec = New System.Windows.Forms.Button()
        Me.GroupBox4_ec = New System.Windows.Forms.GroupBox()
        Me.txt_R3_rta_ec = New System.Windows.Forms.TextBox()
        Me.txt_R2_rta_ec = New System.Windows.Forms.TextBox()
        Me.Label42_ec = New System.Windows.Forms.Label()
        Me.Label43_ec = New System.Windows.Forms.Label()
        Me.txt_R1_rta_ec = New System.Windows.Forms.TextBox()
        Me.txt_R3_v_ec = New System.Windows.Forms.TextBox()
        Me.txt_R3_h_ec = New System.Windows.Forms.TextBox()
        Me.txt_R2_v_ec = New System.Windows.Forms.TextBox()
        Me.txt_R2_h_ec = New System.Windows.Forms.TextBox()
        Me.Label24_ec = New System.Windows.Forms.Label()
        Me.Label25_ec = New System.Windows.Forms.Label()
        Me.Label26_ec = New System.Windows.Forms.Label()
        Me.Label27_ec = New System.Windows.Forms.Label()
        Me.txt_R1_h_ec = New System.Windows.Forms.TextBox()
        Me.Label28_ec = New System.Windows.Forms.Label()
        Me.Label29_ec = New System.Windows.Forms.Label()
        Me.txt_R1_v_ec = New System.Windows.Forms.TextBox()
        Me.Label30_ec = New System.Windows.Forms.Label()
        Me.Label31_ec = New System.Windows.Forms.Label()
        Me.Label32_ec = New System.Windows.Forms.Label()
        Me.Label44_ec = New System.Windows.Forms.Label()
        Me.Button5_ec = New System.Windows.Forms.Button()
        Me.txt_approcci_ec = New System.Windows.Forms.TextBox()
        Me.Button1_ec = New System.Windows.Forms.Button()
        Me.GroupBox3_ec = New System.Windows.Forms.GroupBox()
        Me.txt_equ_su_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_phi_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_c_ec = New System.Windows.Forms.TextBox()
        Me.txt_M2_su_ec = New System.Windows.Forms.TextBox()
        Me.txt_M2_phi_ec = New System.Windows.Forms.TextBox()
        Me.txt_M2_c_ec = New System.Windows.Forms.TextBox()
        Me.Label33_ec = New System.Windows.Forms.Label()
        Me.Label34_ec = New System.Windows.Forms.Label()
        Me.Label35_ec = New System.Windows.Forms.Label()
        Me.Label36_ec = New System.Windows.Forms.Label()
        Me.Label37_ec = New System.Windows.Forms.Label()
        Me.txt_M1_su_ec = New System.Windows.Forms.TextBox()
        Me.Label38_ec = New System.Windows.Forms.Label()
        Me.Label39_ec = New System.Windows.Forms.Label()
        Me.txt_M1_phi_ec = New System.Windows.Forms.TextBox()
        Me.Label40_ec = New System.Windows.Forms.Label()
        Me.Label41_ec = New System.Windows.Forms.Label()
        Me.txt_M1_c_ec = New System.Windows.Forms.TextBox()
        Me.Label53_ec = New System.Windows.Forms.Label()
        Me.Label54_ec = New System.Windows.Forms.Label()
        Me.Label161_ec = New System.Windows.Forms.Label()
        Me.Button4_ec = New System.Windows.Forms.Button()
        Me.GroupBox2_ec = New System.Windows.Forms.GroupBox()
        Me.Label55_ec = New System.Windows.Forms.Label()
        Me.Label56_ec = New System.Windows.Forms.Label()
        Me.txt_A2_qts_ec = New System.Windows.Forms.TextBox()
        Me.txt_A1_qts_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_qts_ec = New System.Windows.Forms.TextBox()
        Me.txt_A2_qtf_ec = New System.Windows.Forms.TextBox()
        Me.txt_A1_qtf_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_qtf_ec = New System.Windows.Forms.TextBox()
        Me.Label57_ec = New System.Windows.Forms.Label()
        Me.Label58_ec = New System.Windows.Forms.Label()
        Me.Label59_ec = New System.Windows.Forms.Label()
        Me.Label60_ec = New System.Windows.Forms.Label()
        Me.Label61_ec = New System.Windows.Forms.Label()
        Me.Label62_ec = New System.Windows.Forms.Label()
        Me.Label63_ec = New System.Windows.Forms.Label()
        Me.Label64_ec = New System.Windows.Forms.Label()
        Me.Label65_ec = New System.Windows.Forms.Label()
        Me.Label66_ec = New System.Windows.Forms.Label()
        Me.Label67_ec = New System.Windows.Forms.Label()
        Me.txt_A2_g1s_ec = New System.Windows.Forms.TextBox()
        Me.txt_A1_g1s_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_g1s_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_g2s_ec = New System.Windows.Forms.TextBox()
        Me.txt_A1_g2s_ec = New System.Windows.Forms.TextBox()
        Me.txt_A2_g2s_ec = New System.Windows.Forms.TextBox()
        Me.txt_A2_qs_ec = New System.Windows.Forms.TextBox()
        Me.txt_A1_qs_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_qs_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_g2f_ec = New System.Windows.Forms.TextBox()
        Me.txt_A1_g2f_ec = New System.Windows.Forms.TextBox()
        Me.txt_A2_g2f_ec = New System.Windows.Forms.TextBox()
        Me.Label68_ec = New System.Windows.Forms.Label()
        Me.Label69_ec = New System.Windows.Forms.Label()
        Me.txt_A2_qf_ec = New System.Windows.Forms.TextBox()
        Me.txt_A1_qf_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_qf_ec = New System.Windows.Forms.TextBox()
        Me.txt_A2_g1f_ec = New System.Windows.Forms.TextBox()
        Me.Label70_ec = New System.Windows.Forms.Label()
        Me.txt_A1_g1f_ec = New System.Windows.Forms.TextBox()
        Me.txt_equ_g1f_ec = New System.Windows.Forms.TextBox()
        Me.Label71_ec = New System.Windows.Forms.Label()
        Me.Label72_ec = New System.Windows.Forms.Label()
        Me.Label73_ec = New System.Windows.Forms.Label()
        Me.Label74_ec = New System.Windows.Forms.Label()
        Me.Label77_ec = New System.Windows.Forms.Label()
        Me.Label78_ec = New System.Windows.Forms.Label()
        Me.Label79_ec = New System.Windows.Forms.Label()
        Me.Label80_ec = New System.Windows.Forms.Label()
        Me.Label81_ec = New System.Windows.Forms.Label()
        Me.rb_approc2_ec = New System.Windows.Forms.RadioButton()
        Me.rb_approc1_ec = New System.Windows.Forms.RadioButton()
        Me.Button2_ec = New System.Windows.Forms.Button()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Err_prov, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_tab.SuspendLayout()
        Me.c_tab_ntc.SuspendLayout()
        Me.c_tab_ec.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6_ec.SuspendLayout()
        Me.GroupBox5_ec.SuspendLayout()
        Me.GroupBox4_ec.SuspendLayout()
        Me.GroupBox3_ec.SuspendLayout()
        Me.GroupBox2_ec.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(12, 469)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 25)
        Me.Button1.TabIndex = 96
        Me.Button1.Text = "     Ripristina"
        Me.c_tip.SetToolTip(Me.Button1, "Imposta i coefficienti di sicurezza secondo normativa NTC18." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I coefficienti sulle azioni" &
        ", in questo caso, vengono tratti dalla Tabella 6.2.I (progettazione geotecnica)." &
        "")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Annulla
        '
        Me.Annulla.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Annulla.Image = CType(resources.GetObject("Annulla.Image"), System.Drawing.Image)
        Me.Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Annulla.Location = New System.Drawing.Point(404, 482)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(83, 25)
        Me.Annulla.TabIndex = 95
        Me.Annulla.Text = "     Annulla"
        Me.Annulla.UseVisualStyleBackColor = False
        '
        'Conferma
        '
        Me.Conferma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Conferma.Image = CType(resources.GetObject("Conferma.Image"), System.Drawing.Image)
        Me.Conferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Conferma.Location = New System.Drawing.Point(493, 482)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(83, 25)
        Me.Conferma.TabIndex = 94
        Me.Conferma.Text = "      Conferma"
        Me.Conferma.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txt_R3_apr)
        Me.GroupBox6.Controls.Add(Me.txt_R1_apr)
        Me.GroupBox6.Controls.Add(Me.txt_R2_apr)
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.txt_R3_ape)
        Me.GroupBox6.Controls.Add(Me.txt_R1_ape)
        Me.GroupBox6.Controls.Add(Me.txt_R2_ape)
        Me.GroupBox6.Controls.Add(Me.Label51)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 364)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(264, 96)
        Me.GroupBox6.TabIndex = 105
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Coeff. resist. ancoraggi"
        '
        'txt_R3_apr
        '
        Me.txt_R3_apr.Location = New System.Drawing.Point(130, 44)
        Me.txt_R3_apr.Name = "txt_R3_apr"
        Me.txt_R3_apr.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_apr.TabIndex = 111
        Me.txt_R3_apr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R1_apr
        '
        Me.txt_R1_apr.Location = New System.Drawing.Point(28, 44)
        Me.txt_R1_apr.Name = "txt_R1_apr"
        Me.txt_R1_apr.ReadOnly = True
        Me.txt_R1_apr.Size = New System.Drawing.Size(52, 22)
        Me.txt_R1_apr.TabIndex = 110
        Me.txt_R1_apr.Text = "-"
        Me.txt_R1_apr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_apr
        '
        Me.txt_R2_apr.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txt_R2_apr.Location = New System.Drawing.Point(79, 44)
        Me.txt_R2_apr.Name = "txt_R2_apr"
        Me.txt_R2_apr.ReadOnly = True
        Me.txt_R2_apr.Size = New System.Drawing.Size(52, 22)
        Me.txt_R2_apr.TabIndex = 108
        Me.txt_R2_apr.Text = "-"
        Me.txt_R2_apr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(184, 51)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(57, 12)
        Me.Label52.TabIndex = 109
        Me.Label52.Text = "(temporanei)"
        '
        'txt_R3_ape
        '
        Me.txt_R3_ape.Location = New System.Drawing.Point(130, 65)
        Me.txt_R3_ape.Name = "txt_R3_ape"
        Me.txt_R3_ape.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_ape.TabIndex = 106
        Me.txt_R3_ape.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R1_ape
        '
        Me.txt_R1_ape.Location = New System.Drawing.Point(28, 65)
        Me.txt_R1_ape.Name = "txt_R1_ape"
        Me.txt_R1_ape.ReadOnly = True
        Me.txt_R1_ape.Size = New System.Drawing.Size(52, 22)
        Me.txt_R1_ape.TabIndex = 104
        Me.txt_R1_ape.Text = "-"
        Me.txt_R1_ape.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_ape
        '
        Me.txt_R2_ape.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txt_R2_ape.Location = New System.Drawing.Point(79, 65)
        Me.txt_R2_ape.Name = "txt_R2_ape"
        Me.txt_R2_ape.ReadOnly = True
        Me.txt_R2_ape.Size = New System.Drawing.Size(52, 22)
        Me.txt_R2_ape.TabIndex = 101
        Me.txt_R2_ape.Text = "-"
        Me.txt_R2_ape.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(184, 72)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(57, 12)
        Me.Label51.TabIndex = 102
        Me.Label51.Text = "(permanenti)"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(144, 25)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(24, 16)
        Me.Label48.TabIndex = 107
        Me.Label48.Text = "R3"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(93, 25)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(24, 16)
        Me.Label50.TabIndex = 103
        Me.Label50.Text = "R2"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(41, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(24, 16)
        Me.Label49.TabIndex = 105
        Me.Label49.Text = "R1"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label68)
        Me.GroupBox5.Controls.Add(Me.txt_R2s_sg)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.txt_R3_sg)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.txt_R1_sg)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.txt_R2_sg)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox5.Location = New System.Drawing.Point(282, 393)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 67)
        Me.GroupBox5.TabIndex = 104
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Analisi di stabilità globale"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(192, 17)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(66, 12)
        Me.Label68.TabIndex = 110
        Me.Label68.Text = "(* s = sismico)"
        '
        'txt_R2s_sg
        '
        Me.txt_R2s_sg.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txt_R2s_sg.Location = New System.Drawing.Point(112, 35)
        Me.txt_R2s_sg.Name = "txt_R2s_sg"
        Me.txt_R2s_sg.Size = New System.Drawing.Size(52, 22)
        Me.txt_R2s_sg.TabIndex = 108
        Me.txt_R2s_sg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(124, 18)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(30, 16)
        Me.Label66.TabIndex = 109
        Me.Label66.Text = "R2s"
        '
        'txt_R3_sg
        '
        Me.txt_R3_sg.Location = New System.Drawing.Point(163, 35)
        Me.txt_R3_sg.Name = "txt_R3_sg"
        Me.txt_R3_sg.ReadOnly = True
        Me.txt_R3_sg.Size = New System.Drawing.Size(26, 22)
        Me.txt_R3_sg.TabIndex = 106
        Me.txt_R3_sg.Text = "-"
        Me.txt_R3_sg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(166, 17)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(24, 16)
        Me.Label47.TabIndex = 107
        Me.Label47.Text = "R3"
        '
        'txt_R1_sg
        '
        Me.txt_R1_sg.Location = New System.Drawing.Point(36, 35)
        Me.txt_R1_sg.Name = "txt_R1_sg"
        Me.txt_R1_sg.ReadOnly = True
        Me.txt_R1_sg.Size = New System.Drawing.Size(26, 22)
        Me.txt_R1_sg.TabIndex = 104
        Me.txt_R1_sg.Text = "-"
        Me.txt_R1_sg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(37, 17)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(24, 16)
        Me.Label46.TabIndex = 105
        Me.Label46.Text = "R1"
        '
        'txt_R2_sg
        '
        Me.txt_R2_sg.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txt_R2_sg.Location = New System.Drawing.Point(61, 35)
        Me.txt_R2_sg.Name = "txt_R2_sg"
        Me.txt_R2_sg.Size = New System.Drawing.Size(52, 22)
        Me.txt_R2_sg.TabIndex = 101
        Me.txt_R2_sg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(75, 18)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(24, 16)
        Me.Label45.TabIndex = 103
        Me.Label45.Text = "R2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(192, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 12)
        Me.Label10.TabIndex = 102
        Me.Label10.Text = "(Res. al taglio)"
        '
        'bt_allarga
        '
        Me.bt_allarga.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_allarga.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_allarga.Image = CType(resources.GetObject("bt_allarga.Image"), System.Drawing.Image)
        Me.bt_allarga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_allarga.Location = New System.Drawing.Point(559, 12)
        Me.bt_allarga.Name = "bt_allarga"
        Me.bt_allarga.Size = New System.Drawing.Size(22, 22)
        Me.bt_allarga.TabIndex = 100
        Me.bt_allarga.Text = "     Annulla"
        Me.bt_allarga.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label67)
        Me.GroupBox4.Controls.Add(Me.txt_R3s_rib)
        Me.GroupBox4.Controls.Add(Me.txt_R3s_rta)
        Me.GroupBox4.Controls.Add(Me.txt_R3s_v)
        Me.GroupBox4.Controls.Add(Me.txt_R3s_h)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.txt_R3_rib)
        Me.GroupBox4.Controls.Add(Me.txt_R2_rib)
        Me.GroupBox4.Controls.Add(Me.Label61)
        Me.GroupBox4.Controls.Add(Me.Label63)
        Me.GroupBox4.Controls.Add(Me.txt_R1_rib)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Controls.Add(Me.txt_R3_rta)
        Me.GroupBox4.Controls.Add(Me.txt_R2_rta)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.txt_R1_rta)
        Me.GroupBox4.Controls.Add(Me.txt_R3_v)
        Me.GroupBox4.Controls.Add(Me.txt_R3_h)
        Me.GroupBox4.Controls.Add(Me.txt_R2_v)
        Me.GroupBox4.Controls.Add(Me.txt_R2_h)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.txt_R1_h)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.txt_R1_v)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(282, 235)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 152)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Coeff. resist. geotecniche"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(192, 18)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(66, 12)
        Me.Label67.TabIndex = 67
        Me.Label67.Text = "(* s = sismico)"
        '
        'txt_R3s_rib
        '
        Me.txt_R3s_rib.Location = New System.Drawing.Point(137, 91)
        Me.txt_R3s_rib.Name = "txt_R3s_rib"
        Me.txt_R3s_rib.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3s_rib.TabIndex = 66
        Me.txt_R3s_rib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R3s_rta
        '
        Me.txt_R3s_rta.Location = New System.Drawing.Point(137, 119)
        Me.txt_R3s_rta.Name = "txt_R3s_rta"
        Me.txt_R3s_rta.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3s_rta.TabIndex = 65
        Me.txt_R3s_rta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R3s_v
        '
        Me.txt_R3s_v.Location = New System.Drawing.Point(137, 36)
        Me.txt_R3s_v.Name = "txt_R3s_v"
        Me.txt_R3s_v.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3s_v.TabIndex = 63
        Me.txt_R3s_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R3s_h
        '
        Me.txt_R3s_h.Location = New System.Drawing.Point(137, 63)
        Me.txt_R3s_h.Name = "txt_R3s_h"
        Me.txt_R3s_h.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3s_h.TabIndex = 62
        Me.txt_R3s_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(149, 18)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(30, 16)
        Me.Label65.TabIndex = 64
        Me.Label65.Text = "R3s"
        '
        'txt_R3_rib
        '
        Me.txt_R3_rib.Location = New System.Drawing.Point(86, 91)
        Me.txt_R3_rib.Name = "txt_R3_rib"
        Me.txt_R3_rib.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_rib.TabIndex = 60
        Me.txt_R3_rib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_rib
        '
        Me.txt_R2_rib.Location = New System.Drawing.Point(61, 91)
        Me.txt_R2_rib.Name = "txt_R2_rib"
        Me.txt_R2_rib.ReadOnly = True
        Me.txt_R2_rib.Size = New System.Drawing.Size(26, 22)
        Me.txt_R2_rib.TabIndex = 59
        Me.txt_R2_rib.Text = "-"
        Me.txt_R2_rib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(191, 96)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(66, 12)
        Me.Label61.TabIndex = 58
        Me.Label61.Text = "(Ribaltamento)"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(15, 98)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(18, 12)
        Me.Label63.TabIndex = 57
        Me.Label63.Text = "R;r"
        '
        'txt_R1_rib
        '
        Me.txt_R1_rib.Location = New System.Drawing.Point(36, 91)
        Me.txt_R1_rib.Name = "txt_R1_rib"
        Me.txt_R1_rib.ReadOnly = True
        Me.txt_R1_rib.Size = New System.Drawing.Size(26, 22)
        Me.txt_R1_rib.TabIndex = 56
        Me.txt_R1_rib.Text = "-"
        Me.txt_R1_rib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label64.Location = New System.Drawing.Point(6, 91)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(15, 19)
        Me.Label64.TabIndex = 61
        Me.Label64.Text = "g"
        '
        'txt_R3_rta
        '
        Me.txt_R3_rta.Location = New System.Drawing.Point(86, 119)
        Me.txt_R3_rta.Name = "txt_R3_rta"
        Me.txt_R3_rta.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_rta.TabIndex = 54
        Me.txt_R3_rta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_rta
        '
        Me.txt_R2_rta.Location = New System.Drawing.Point(61, 119)
        Me.txt_R2_rta.Name = "txt_R2_rta"
        Me.txt_R2_rta.ReadOnly = True
        Me.txt_R2_rta.Size = New System.Drawing.Size(26, 22)
        Me.txt_R2_rta.TabIndex = 53
        Me.txt_R2_rta.Text = "-"
        Me.txt_R2_rta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(191, 124)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(94, 12)
        Me.Label42.TabIndex = 52
        Me.Label42.Text = "(Res. terreno a valle)"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(15, 126)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(18, 12)
        Me.Label43.TabIndex = 51
        Me.Label43.Text = "R;t"
        '
        'txt_R1_rta
        '
        Me.txt_R1_rta.Location = New System.Drawing.Point(36, 119)
        Me.txt_R1_rta.Name = "txt_R1_rta"
        Me.txt_R1_rta.ReadOnly = True
        Me.txt_R1_rta.Size = New System.Drawing.Size(26, 22)
        Me.txt_R1_rta.TabIndex = 50
        Me.txt_R1_rta.Text = "-"
        Me.txt_R1_rta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R3_v
        '
        Me.txt_R3_v.Location = New System.Drawing.Point(86, 36)
        Me.txt_R3_v.Name = "txt_R3_v"
        Me.txt_R3_v.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_v.TabIndex = 48
        Me.txt_R3_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R3_h
        '
        Me.txt_R3_h.Location = New System.Drawing.Point(86, 63)
        Me.txt_R3_h.Name = "txt_R3_h"
        Me.txt_R3_h.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_h.TabIndex = 47
        Me.txt_R3_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_v
        '
        Me.txt_R2_v.Location = New System.Drawing.Point(61, 36)
        Me.txt_R2_v.Name = "txt_R2_v"
        Me.txt_R2_v.ReadOnly = True
        Me.txt_R2_v.Size = New System.Drawing.Size(26, 22)
        Me.txt_R2_v.TabIndex = 40
        Me.txt_R2_v.Text = "-"
        Me.txt_R2_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_h
        '
        Me.txt_R2_h.Location = New System.Drawing.Point(61, 63)
        Me.txt_R2_h.Name = "txt_R2_h"
        Me.txt_R2_h.ReadOnly = True
        Me.txt_R2_h.Size = New System.Drawing.Size(26, 22)
        Me.txt_R2_h.TabIndex = 39
        Me.txt_R2_h.Text = "-"
        Me.txt_R2_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(191, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 12)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "(Scorrimento)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(191, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 12)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "(Capacità portante)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(15, 70)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 12)
        Me.Label23.TabIndex = 33
        Me.Label23.Text = "R;h"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label24.Location = New System.Drawing.Point(6, 62)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(15, 19)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "g"
        '
        'txt_R1_h
        '
        Me.txt_R1_h.Location = New System.Drawing.Point(36, 63)
        Me.txt_R1_h.Name = "txt_R1_h"
        Me.txt_R1_h.ReadOnly = True
        Me.txt_R1_h.Size = New System.Drawing.Size(26, 22)
        Me.txt_R1_h.TabIndex = 31
        Me.txt_R1_h.Text = "-"
        Me.txt_R1_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(15, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 12)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "R;v"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 35)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(15, 19)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "g"
        '
        'txt_R1_v
        '
        Me.txt_R1_v.Location = New System.Drawing.Point(36, 36)
        Me.txt_R1_v.Name = "txt_R1_v"
        Me.txt_R1_v.ReadOnly = True
        Me.txt_R1_v.Size = New System.Drawing.Size(26, 22)
        Me.txt_R1_v.TabIndex = 28
        Me.txt_R1_v.Text = "-"
        Me.txt_R1_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(100, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 16)
        Me.Label27.TabIndex = 49
        Me.Label27.Text = "R3"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(62, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(24, 16)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "R2"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(37, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 16)
        Me.Label22.TabIndex = 45
        Me.Label22.Text = "R1"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label44.Location = New System.Drawing.Point(6, 119)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(15, 19)
        Me.Label44.TabIndex = 55
        Me.Label44.Text = "g"
        '
        'txt_approcci
        '
        Me.txt_approcci.BackColor = System.Drawing.Color.White
        Me.txt_approcci.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_approcci.Location = New System.Drawing.Point(12, 16)
        Me.txt_approcci.Multiline = True
        Me.txt_approcci.Name = "txt_approcci"
        Me.txt_approcci.ReadOnly = True
        Me.txt_approcci.Size = New System.Drawing.Size(566, 89)
        Me.txt_approcci.TabIndex = 32
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_M2_su)
        Me.GroupBox3.Controls.Add(Me.txt_M2_phi)
        Me.GroupBox3.Controls.Add(Me.txt_M2_c)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txt_M1_su)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txt_M1_phi)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txt_M1_c)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(282, 111)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 118)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Coeff. proprietà terreno"
        '
        'txt_M2_su
        '
        Me.txt_M2_su.Location = New System.Drawing.Point(87, 89)
        Me.txt_M2_su.Name = "txt_M2_su"
        Me.txt_M2_su.Size = New System.Drawing.Size(52, 22)
        Me.txt_M2_su.TabIndex = 42
        Me.txt_M2_su.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_M2_phi
        '
        Me.txt_M2_phi.Location = New System.Drawing.Point(87, 64)
        Me.txt_M2_phi.Name = "txt_M2_phi"
        Me.txt_M2_phi.Size = New System.Drawing.Size(52, 22)
        Me.txt_M2_phi.TabIndex = 41
        Me.txt_M2_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_M2_c
        '
        Me.txt_M2_c.Location = New System.Drawing.Point(87, 39)
        Me.txt_M2_c.Name = "txt_M2_c"
        Me.txt_M2_c.Size = New System.Drawing.Size(52, 22)
        Me.txt_M2_c.TabIndex = 40
        Me.txt_M2_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(141, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 24)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "(Resistenza al taglio " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non drenata)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(141, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 12)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "(Angolo d'attrito)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(141, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 12)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "(Coesione)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 96)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 12)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Su"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 85)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 19)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "g"
        '
        'txt_M1_su
        '
        Me.txt_M1_su.Location = New System.Drawing.Point(36, 89)
        Me.txt_M1_su.Name = "txt_M1_su"
        Me.txt_M1_su.Size = New System.Drawing.Size(52, 22)
        Me.txt_M1_su.TabIndex = 34
        Me.txt_M1_su.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Symbol", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 71)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(10, 11)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "f"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label16.Location = New System.Drawing.Point(7, 60)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 19)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "g"
        '
        'txt_M1_phi
        '
        Me.txt_M1_phi.Location = New System.Drawing.Point(36, 64)
        Me.txt_M1_phi.Name = "txt_M1_phi"
        Me.txt_M1_phi.Size = New System.Drawing.Size(52, 22)
        Me.txt_M1_phi.TabIndex = 31
        Me.txt_M1_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 10)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "C'"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 19)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "g"
        '
        'txt_M1_c
        '
        Me.txt_M1_c.Location = New System.Drawing.Point(36, 39)
        Me.txt_M1_c.Name = "txt_M1_c"
        Me.txt_M1_c.Size = New System.Drawing.Size(52, 22)
        Me.txt_M1_c.TabIndex = 28
        Me.txt_M1_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(99, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 16)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "M2"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(49, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 16)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "M1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.txt_A2_qts)
        Me.GroupBox2.Controls.Add(Me.txt_A1_qts)
        Me.GroupBox2.Controls.Add(Me.txt_equ_qts)
        Me.GroupBox2.Controls.Add(Me.txt_A2_qtf)
        Me.GroupBox2.Controls.Add(Me.txt_A1_qtf)
        Me.GroupBox2.Controls.Add(Me.txt_equ_qtf)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.txt_A2_g1s)
        Me.GroupBox2.Controls.Add(Me.txt_A1_g1s)
        Me.GroupBox2.Controls.Add(Me.txt_equ_g1s)
        Me.GroupBox2.Controls.Add(Me.txt_equ_g2s)
        Me.GroupBox2.Controls.Add(Me.txt_A1_g2s)
        Me.GroupBox2.Controls.Add(Me.txt_A2_g2s)
        Me.GroupBox2.Controls.Add(Me.txt_A2_qs)
        Me.GroupBox2.Controls.Add(Me.txt_A1_qs)
        Me.GroupBox2.Controls.Add(Me.txt_equ_qs)
        Me.GroupBox2.Controls.Add(Me.txt_equ_g2f)
        Me.GroupBox2.Controls.Add(Me.txt_A1_g2f)
        Me.GroupBox2.Controls.Add(Me.txt_A2_g2f)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.txt_A2_qf)
        Me.GroupBox2.Controls.Add(Me.txt_A1_qf)
        Me.GroupBox2.Controls.Add(Me.txt_equ_qf)
        Me.GroupBox2.Controls.Add(Me.txt_A2_g1f)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.txt_A1_g1f)
        Me.GroupBox2.Controls.Add(Me.txt_equ_g1f)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 111)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(264, 237)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Coeff. sulle azioni"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(19, 217)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(9, 10)
        Me.Label53.TabIndex = 98
        Me.Label53.Text = "s"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(19, 191)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(7, 10)
        Me.Label54.TabIndex = 97
        Me.Label54.Text = "f"
        '
        'txt_A2_qts
        '
        Me.txt_A2_qts.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_qts.Location = New System.Drawing.Point(130, 209)
        Me.txt_A2_qts.Name = "txt_A2_qts"
        Me.txt_A2_qts.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_qts.TabIndex = 96
        Me.txt_A2_qts.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_qts
        '
        Me.txt_A1_qts.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_qts.Location = New System.Drawing.Point(79, 209)
        Me.txt_A1_qts.Name = "txt_A1_qts"
        Me.txt_A1_qts.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_qts.TabIndex = 95
        Me.txt_A1_qts.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_qts
        '
        Me.txt_equ_qts.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_qts.Location = New System.Drawing.Point(28, 209)
        Me.txt_equ_qts.Name = "txt_equ_qts"
        Me.txt_equ_qts.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_qts.TabIndex = 94
        Me.txt_equ_qts.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_qtf
        '
        Me.txt_A2_qtf.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_qtf.Location = New System.Drawing.Point(130, 188)
        Me.txt_A2_qtf.Name = "txt_A2_qtf"
        Me.txt_A2_qtf.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_qtf.TabIndex = 93
        Me.txt_A2_qtf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_qtf
        '
        Me.txt_A1_qtf.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_qtf.Location = New System.Drawing.Point(79, 188)
        Me.txt_A1_qtf.Name = "txt_A1_qtf"
        Me.txt_A1_qtf.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_qtf.TabIndex = 92
        Me.txt_A1_qtf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_qtf
        '
        Me.txt_equ_qtf.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_qtf.Location = New System.Drawing.Point(28, 188)
        Me.txt_equ_qtf.Name = "txt_equ_qtf"
        Me.txt_equ_qtf.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_qtf.TabIndex = 91
        Me.txt_equ_qtf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(184, 197)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(52, 24)
        Me.Label55.TabIndex = 90
        Me.Label55.Text = "(Variabili" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "da traffico)"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(15, 207)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(11, 10)
        Me.Label56.TabIndex = 89
        Me.Label56.Text = "Q"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label57.Location = New System.Drawing.Point(6, 196)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(15, 19)
        Me.Label57.TabIndex = 88
        Me.Label57.Text = "g"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(19, 79)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(9, 10)
        Me.Label41.TabIndex = 87
        Me.Label41.Text = "s"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(19, 126)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(9, 10)
        Me.Label40.TabIndex = 86
        Me.Label40.Text = "s"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(19, 171)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(9, 10)
        Me.Label39.TabIndex = 85
        Me.Label39.Text = "s"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(19, 145)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(7, 10)
        Me.Label38.TabIndex = 84
        Me.Label38.Text = "f"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(19, 99)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(7, 10)
        Me.Label37.TabIndex = 83
        Me.Label37.Text = "f"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(19, 54)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(7, 10)
        Me.Label36.TabIndex = 82
        Me.Label36.Text = "f"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(144, 17)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(24, 16)
        Me.Label35.TabIndex = 65
        Me.Label35.Text = "A2"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(91, 17)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(24, 16)
        Me.Label30.TabIndex = 55
        Me.Label30.Text = "A1"
        '
        'txt_A2_g1s
        '
        Me.txt_A2_g1s.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_g1s.Location = New System.Drawing.Point(130, 71)
        Me.txt_A2_g1s.Name = "txt_A2_g1s"
        Me.txt_A2_g1s.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_g1s.TabIndex = 81
        Me.txt_A2_g1s.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_g1s
        '
        Me.txt_A1_g1s.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_g1s.Location = New System.Drawing.Point(79, 71)
        Me.txt_A1_g1s.Name = "txt_A1_g1s"
        Me.txt_A1_g1s.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_g1s.TabIndex = 80
        Me.txt_A1_g1s.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_g1s
        '
        Me.txt_equ_g1s.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_g1s.Location = New System.Drawing.Point(28, 71)
        Me.txt_equ_g1s.Name = "txt_equ_g1s"
        Me.txt_equ_g1s.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_g1s.TabIndex = 79
        Me.txt_equ_g1s.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_g2s
        '
        Me.txt_equ_g2s.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_g2s.Location = New System.Drawing.Point(28, 117)
        Me.txt_equ_g2s.Name = "txt_equ_g2s"
        Me.txt_equ_g2s.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_g2s.TabIndex = 76
        Me.txt_equ_g2s.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_g2s
        '
        Me.txt_A1_g2s.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_g2s.Location = New System.Drawing.Point(79, 117)
        Me.txt_A1_g2s.Name = "txt_A1_g2s"
        Me.txt_A1_g2s.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_g2s.TabIndex = 77
        Me.txt_A1_g2s.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_g2s
        '
        Me.txt_A2_g2s.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_g2s.Location = New System.Drawing.Point(130, 117)
        Me.txt_A2_g2s.Name = "txt_A2_g2s"
        Me.txt_A2_g2s.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_g2s.TabIndex = 78
        Me.txt_A2_g2s.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_qs
        '
        Me.txt_A2_qs.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_qs.Location = New System.Drawing.Point(130, 163)
        Me.txt_A2_qs.Name = "txt_A2_qs"
        Me.txt_A2_qs.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_qs.TabIndex = 75
        Me.txt_A2_qs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_qs
        '
        Me.txt_A1_qs.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_qs.Location = New System.Drawing.Point(79, 163)
        Me.txt_A1_qs.Name = "txt_A1_qs"
        Me.txt_A1_qs.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_qs.TabIndex = 74
        Me.txt_A1_qs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_qs
        '
        Me.txt_equ_qs.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_qs.Location = New System.Drawing.Point(28, 163)
        Me.txt_equ_qs.Name = "txt_equ_qs"
        Me.txt_equ_qs.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_qs.TabIndex = 73
        Me.txt_equ_qs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_g2f
        '
        Me.txt_equ_g2f.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_g2f.Location = New System.Drawing.Point(28, 96)
        Me.txt_equ_g2f.Name = "txt_equ_g2f"
        Me.txt_equ_g2f.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_g2f.TabIndex = 51
        Me.txt_equ_g2f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_g2f
        '
        Me.txt_A1_g2f.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_g2f.Location = New System.Drawing.Point(79, 96)
        Me.txt_A1_g2f.Name = "txt_A1_g2f"
        Me.txt_A1_g2f.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_g2f.TabIndex = 52
        Me.txt_A1_g2f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_g2f
        '
        Me.txt_A2_g2f.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_g2f.Location = New System.Drawing.Point(130, 96)
        Me.txt_A2_g2f.Name = "txt_A2_g2f"
        Me.txt_A2_g2f.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_g2f.TabIndex = 56
        Me.txt_A2_g2f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(12, 114)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(15, 10)
        Me.Label32.TabIndex = 63
        Me.Label32.Text = "G2"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label33.Location = New System.Drawing.Point(3, 103)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(15, 19)
        Me.Label33.TabIndex = 62
        Me.Label33.Text = "g"
        '
        'txt_A2_qf
        '
        Me.txt_A2_qf.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_qf.Location = New System.Drawing.Point(130, 142)
        Me.txt_A2_qf.Name = "txt_A2_qf"
        Me.txt_A2_qf.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_qf.TabIndex = 61
        Me.txt_A2_qf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_qf
        '
        Me.txt_A1_qf.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_qf.Location = New System.Drawing.Point(79, 142)
        Me.txt_A1_qf.Name = "txt_A1_qf"
        Me.txt_A1_qf.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_qf.TabIndex = 60
        Me.txt_A1_qf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_qf
        '
        Me.txt_equ_qf.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_qf.Location = New System.Drawing.Point(28, 142)
        Me.txt_equ_qf.Name = "txt_equ_qf"
        Me.txt_equ_qf.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_qf.TabIndex = 59
        Me.txt_equ_qf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_g1f
        '
        Me.txt_A2_g1f.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_g1f.Location = New System.Drawing.Point(130, 50)
        Me.txt_A2_g1f.Name = "txt_A2_g1f"
        Me.txt_A2_g1f.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_g1f.TabIndex = 57
        Me.txt_A2_g1f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(38, 28)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(36, 16)
        Me.Label31.TabIndex = 54
        Me.Label31.Text = "EQU"
        '
        'txt_A1_g1f
        '
        Me.txt_A1_g1f.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_g1f.Location = New System.Drawing.Point(79, 50)
        Me.txt_A1_g1f.Name = "txt_A1_g1f"
        Me.txt_A1_g1f.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_g1f.TabIndex = 53
        Me.txt_A1_g1f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_g1f
        '
        Me.txt_equ_g1f.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_g1f.Location = New System.Drawing.Point(28, 50)
        Me.txt_equ_g1f.Name = "txt_equ_g1f"
        Me.txt_equ_g1f.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_g1f.TabIndex = 50
        Me.txt_equ_g1f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(182, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(76, 24)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "(Permanenti non " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "strutturali)" & Global.Microsoft.VisualBasic.ChrW(13) &
    Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(184, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 12)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "(Variabili)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(184, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 12)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "(Permanenti)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 161)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 10)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Q"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 150)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 19)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "g"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 10)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "G1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 19)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "g"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(139, 35)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 15)
        Me.Label29.TabIndex = 66
        Me.Label29.Text = "GEO"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(86, 35)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 15)
        Me.Label34.TabIndex = 64
        Me.Label34.Text = "STR"
        '
        'Err_prov
        '
        Me.Err_prov.ContainerControl = Me
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(593, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(590, 211)
        Me.PictureBox1.TabIndex = 97
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Location = New System.Drawing.Point(592, 234)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(590, 161)
        Me.PictureBox2.TabIndex = 98
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Location = New System.Drawing.Point(592, 404)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(590, 123)
        Me.PictureBox3.TabIndex = 99
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox4.Location = New System.Drawing.Point(592, 536)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(590, 86)
        Me.PictureBox4.TabIndex = 100
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox5.Location = New System.Drawing.Point(0, 536)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(590, 86)
        Me.PictureBox5.TabIndex = 101
        Me.PictureBox5.TabStop = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(101, 469)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 25)
        Me.Button2.TabIndex = 102
        Me.Button2.Text = "     Unitari"
        Me.c_tip.SetToolTip(Me.Button2, "Assegna il valore unitario a tutti i coefficiente di sicurezza.")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(12, 496)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(83, 25)
        Me.Button3.TabIndex = 103
        Me.Button3.Text = "     Ripristina"
        Me.c_tip.SetToolTip(Me.Button3, "Imposta i coefficienti di sicurezza secondo normativa NTC18." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I coefficienti sulle azioni" &
        ", in questo caso, vengono tratti dalla Tabella 5.1.V (azioni sui ponti stradali)." &
        "")
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(289, 471)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(83, 25)
        Me.Button4.TabIndex = 104
        Me.Button4.Text = "     Coefficienti"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(289, 496)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(83, 25)
        Me.Button5.TabIndex = 105
        Me.Button5.Text = "     Fessuraz."
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(205, 471)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(83, 25)
        Me.Button6.TabIndex = 106
        Me.Button6.Text = "     Pali"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.Location = New System.Drawing.Point(205, 496)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(83, 25)
        Me.Button7.TabIndex = 107
        Me.Button7.Text = "     Altro"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'c_tab
        '
        Me.c_tab.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.c_tab.Controls.Add(Me.c_tab_ntc)
        Me.c_tab.Controls.Add(Me.c_tab_ec)
        Me.c_tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tab.Location = New System.Drawing.Point(0, 0)
        Me.c_tab.Name = "c_tab"
        Me.c_tab.SelectedIndex = 0
        Me.c_tab.Size = New System.Drawing.Size(1154, 617)
        Me.c_tab.TabIndex = 108
        '
        'c_tab_ntc
        '
        Me.c_tab_ntc.Controls.Add(Me.bt_allarga)
        Me.c_tab_ntc.Controls.Add(Me.GroupBox6)
        Me.c_tab_ntc.Controls.Add(Me.GroupBox5)
        Me.c_tab_ntc.Controls.Add(Me.Button7)
        Me.c_tab_ntc.Controls.Add(Me.Conferma)
        Me.c_tab_ntc.Controls.Add(Me.Button6)
        Me.c_tab_ntc.Controls.Add(Me.Annulla)
        Me.c_tab_ntc.Controls.Add(Me.GroupBox4)
        Me.c_tab_ntc.Controls.Add(Me.Button5)
        Me.c_tab_ntc.Controls.Add(Me.txt_approcci)
        Me.c_tab_ntc.Controls.Add(Me.Button1)
        Me.c_tab_ntc.Controls.Add(Me.GroupBox3)
        Me.c_tab_ntc.Controls.Add(Me.Button4)
        Me.c_tab_ntc.Controls.Add(Me.GroupBox2)
        Me.c_tab_ntc.Controls.Add(Me.PictureBox1)
        Me.c_tab_ntc.Controls.Add(Me.Button3)
        Me.c_tab_ntc.Controls.Add(Me.PictureBox2)
        Me.c_tab_ntc.Controls.Add(Me.Button2)
        Me.c_tab_ntc.Controls.Add(Me.PictureBox3)
        Me.c_tab_ntc.Controls.Add(Me.PictureBox5)
        Me.c_tab_ntc.Controls.Add(Me.PictureBox4)
        Me.c_tab_ntc.Location = New System.Drawing.Point(4, 25)
        Me.c_tab_ntc.Name = "c_tab_ntc"
        Me.c_tab_ntc.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tab_ntc.Size = New System.Drawing.Size(1146, 588)
        Me.c_tab_ntc.TabIndex = 0
        Me.c_tab_ntc.Text = "Norma Tecniche per le Costruzioni 17/01/18 - NTC"
        '
        'c_tab_ec
        '
        Me.c_tab_ec.Controls.Add(Me.PictureBox10)
        Me.c_tab_ec.Controls.Add(Me.PictureBox9)
        Me.c_tab_ec.Controls.Add(Me.PictureBox8)
        Me.c_tab_ec.Controls.Add(Me.PictureBox7)
        Me.c_tab_ec.Controls.Add(Me.PictureBox6)
        Me.c_tab_ec.Controls.Add(Me.rb_approc3_ec)
        Me.c_tab_ec.Controls.Add(Me.bt_allarga_ec)
        Me.c_tab_ec.Controls.Add(Me.GroupBox6_ec)
        Me.c_tab_ec.Controls.Add(Me.GroupBox5_ec)
        Me.c_tab_ec.Controls.Add(Me.Button7_ec)
        Me.c_tab_ec.Controls.Add(Me.Conferma_ec)
        Me.c_tab_ec.Controls.Add(Me.lb_combinaz2_ec)
        Me.c_tab_ec.Controls.Add(Me.Button6_ec)
        Me.c_tab_ec.Controls.Add(Me.lb_combinaz1_ec)
        Me.c_tab_ec.Controls.Add(Me.Annulla_ec)
        Me.c_tab_ec.Controls.Add(Me.GroupBox4_ec)
        Me.c_tab_ec.Controls.Add(Me.Button5_ec)
        Me.c_tab_ec.Controls.Add(Me.txt_approcci_ec)
        Me.c_tab_ec.Controls.Add(Me.Button1_ec)
        Me.c_tab_ec.Controls.Add(Me.GroupBox3_ec)
        Me.c_tab_ec.Controls.Add(Me.Button4_ec)
        Me.c_tab_ec.Controls.Add(Me.GroupBox2_ec)
        Me.c_tab_ec.Controls.Add(Me.rb_approc2_ec)
        Me.c_tab_ec.Controls.Add(Me.rb_approc1_ec)
        Me.c_tab_ec.Controls.Add(Me.Button2_ec)
        Me.c_tab_ec.Location = New System.Drawing.Point(4, 25)
        Me.c_tab_ec.Name = "c_tab_ec"
        Me.c_tab_ec.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tab_ec.Size = New System.Drawing.Size(1150, 592)
        Me.c_tab_ec.TabIndex = 1
        Me.c_tab_ec.Text = "Eurocodici"
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.White
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox10.Location = New System.Drawing.Point(0, 536)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(590, 86)
        Me.PictureBox10.TabIndex = 211
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.White
        Me.PictureBox9.BackgroundImage = CType(resources.GetObject("PictureBox9.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox9.Location = New System.Drawing.Point(592, 536)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(590, 86)
        Me.PictureBox9.TabIndex = 210
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.White
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox8.Location = New System.Drawing.Point(592, 404)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(590, 123)
        Me.PictureBox8.TabIndex = 209
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.White
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox7.Location = New System.Drawing.Point(592, 234)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(590, 161)
        Me.PictureBox7.TabIndex = 208
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.White
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox6.Location = New System.Drawing.Point(593, 13)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(590, 211)
        Me.PictureBox6.TabIndex = 207
        Me.PictureBox6.TabStop = False
        '
        'rb_approc3_ec
        '
        Me.rb_approc3_ec.AutoSize = True
        Me.rb_approc3_ec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_approc3_ec.Location = New System.Drawing.Point(14, 102)
        Me.rb_approc3_ec.Name = "rb_approc3_ec"
        Me.rb_approc3_ec.Size = New System.Drawing.Size(161, 19)
        Me.rb_approc3_ec.TabIndex = 206
        Me.rb_approc3_ec.Text = "Approccio progettuale 3"
        Me.rb_approc3_ec.UseVisualStyleBackColor = True
        '
        'bt_allarga_ec
        '
        Me.bt_allarga_ec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_allarga_ec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_allarga_ec.Image = CType(resources.GetObject("bt_allarga_ec.Image"), System.Drawing.Image)
        Me.bt_allarga_ec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_allarga_ec.Location = New System.Drawing.Point(559, 12)
        Me.bt_allarga_ec.Name = "bt_allarga_ec"
        Me.bt_allarga_ec.Size = New System.Drawing.Size(22, 22)
        Me.bt_allarga_ec.TabIndex = 197
        Me.bt_allarga_ec.Text = "     Annulla"
        Me.bt_allarga_ec.UseVisualStyleBackColor = False
        '
        'GroupBox6_ec
        '
        Me.GroupBox6_ec.Controls.Add(Me.txt_R4_apr_ec)
        Me.GroupBox6_ec.Controls.Add(Me.txt_R4_ape_ec)
        Me.GroupBox6_ec.Controls.Add(Me.txt_R3_apr_ec)
        Me.GroupBox6_ec.Controls.Add(Me.txt_R1_apr_ec)
        Me.GroupBox6_ec.Controls.Add(Me.txt_R2_apr_ec)
        Me.GroupBox6_ec.Controls.Add(Me.Label52_ec)
        Me.GroupBox6_ec.Controls.Add(Me.txt_R3_ape_ec)
        Me.GroupBox6_ec.Controls.Add(Me.txt_R1_ape_ec)
        Me.GroupBox6_ec.Controls.Add(Me.txt_R2_ape_ec)
        Me.GroupBox6_ec.Controls.Add(Me.Label51_ec)
        Me.GroupBox6_ec.Controls.Add(Me.Label62)
        Me.GroupBox6_ec.Controls.Add(Me.Label58)
        Me.GroupBox6_ec.Controls.Add(Me.Label60)
        Me.GroupBox6_ec.Controls.Add(Me.Label59)
        Me.GroupBox6_ec.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox6_ec.Location = New System.Drawing.Point(12, 371)
        Me.GroupBox6_ec.Name = "GroupBox6_ec"
        Me.GroupBox6_ec.Size = New System.Drawing.Size(264, 89)
        Me.GroupBox6_ec.TabIndex = 202
        Me.GroupBox6_ec.TabStop = False
        Me.GroupBox6_ec.Text = "Coeff. resist. ancoraggi"
        '
        'txt_R4_apr_ec
        '
        Me.txt_R4_apr_ec.Location = New System.Drawing.Point(141, 41)
        Me.txt_R4_apr_ec.Name = "txt_R4_apr_ec"
        Me.txt_R4_apr_ec.Size = New System.Drawing.Size(40, 22)
        Me.txt_R4_apr_ec.TabIndex = 113
        Me.txt_R4_apr_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R4_ape_ec
        '
        Me.txt_R4_ape_ec.Location = New System.Drawing.Point(141, 62)
        Me.txt_R4_ape_ec.Name = "txt_R4_ape_ec"
        Me.txt_R4_ape_ec.Size = New System.Drawing.Size(40, 22)
        Me.txt_R4_ape_ec.TabIndex = 112
        Me.txt_R4_ape_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R3_apr_ec
        '
        Me.txt_R3_apr_ec.Location = New System.Drawing.Point(102, 41)
        Me.txt_R3_apr_ec.Name = "txt_R3_apr_ec"
        Me.txt_R3_apr_ec.Size = New System.Drawing.Size(40, 22)
        Me.txt_R3_apr_ec.TabIndex = 111
        Me.txt_R3_apr_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R1_apr_ec
        '
        Me.txt_R1_apr_ec.Location = New System.Drawing.Point(24, 41)
        Me.txt_R1_apr_ec.Name = "txt_R1_apr_ec"
        Me.txt_R1_apr_ec.Size = New System.Drawing.Size(40, 22)
        Me.txt_R1_apr_ec.TabIndex = 110
        Me.txt_R1_apr_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_apr_ec
        '
        Me.txt_R2_apr_ec.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txt_R2_apr_ec.Location = New System.Drawing.Point(63, 41)
        Me.txt_R2_apr_ec.Name = "txt_R2_apr_ec"
        Me.txt_R2_apr_ec.Size = New System.Drawing.Size(40, 22)
        Me.txt_R2_apr_ec.TabIndex = 108
        Me.txt_R2_apr_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52_ec
        '
        Me.Label52_ec.AutoSize = True
        Me.Label52_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52_ec.Location = New System.Drawing.Point(185, 48)
        Me.Label52_ec.Name = "Label52_ec"
        Me.Label52_ec.Size = New System.Drawing.Size(57, 12)
        Me.Label52_ec.TabIndex = 109
        Me.Label52_ec.Text = "(temporanei)"
        '
        'txt_R3_ape_ec
        '
        Me.txt_R3_ape_ec.Location = New System.Drawing.Point(102, 62)
        Me.txt_R3_ape_ec.Name = "txt_R3_ape_ec"
        Me.txt_R3_ape_ec.Size = New System.Drawing.Size(40, 22)
        Me.txt_R3_ape_ec.TabIndex = 106
        Me.txt_R3_ape_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R1_ape_ec
        '
        Me.txt_R1_ape_ec.Location = New System.Drawing.Point(24, 62)
        Me.txt_R1_ape_ec.Name = "txt_R1_ape_ec"
        Me.txt_R1_ape_ec.Size = New System.Drawing.Size(40, 22)
        Me.txt_R1_ape_ec.TabIndex = 104
        Me.txt_R1_ape_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_ape_ec
        '
        Me.txt_R2_ape_ec.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txt_R2_ape_ec.Location = New System.Drawing.Point(63, 62)
        Me.txt_R2_ape_ec.Name = "txt_R2_ape_ec"
        Me.txt_R2_ape_ec.Size = New System.Drawing.Size(40, 22)
        Me.txt_R2_ape_ec.TabIndex = 101
        Me.txt_R2_ape_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51_ec
        '
        Me.Label51_ec.AutoSize = True
        Me.Label51_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51_ec.Location = New System.Drawing.Point(185, 69)
        Me.Label51_ec.Name = "Label51_ec"
        Me.Label51_ec.Size = New System.Drawing.Size(57, 12)
        Me.Label51_ec.TabIndex = 102
        Me.Label51_ec.Text = "(permanenti)"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(149, 21)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(24, 16)
        Me.Label62.TabIndex = 114
        Me.Label62.Text = "R4"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(112, 21)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(24, 16)
        Me.Label58.TabIndex = 107
        Me.Label58.Text = "R3"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(73, 21)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(24, 16)
        Me.Label60.TabIndex = 103
        Me.Label60.Text = "R2"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(31, 21)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(24, 16)
        Me.Label59.TabIndex = 105
        Me.Label59.Text = "R1"
        '
        'GroupBox5_ec
        '
        Me.GroupBox5_ec.Controls.Add(Me.txt_R3_sg_ec)
        Me.GroupBox5_ec.Controls.Add(Me.txt_R1_sg_ec)
        Me.GroupBox5_ec.Controls.Add(Me.txt_R2_sg_ec)
        Me.GroupBox5_ec.Controls.Add(Me.Label23_ec)
        Me.GroupBox5_ec.Controls.Add(Me.Label46_ec)
        Me.GroupBox5_ec.Controls.Add(Me.Label45_ec)
        Me.GroupBox5_ec.Controls.Add(Me.Label47_ec)
        Me.GroupBox5_ec.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox5_ec.Location = New System.Drawing.Point(282, 388)
        Me.GroupBox5_ec.Name = "GroupBox5_ec"
        Me.GroupBox5_ec.Size = New System.Drawing.Size(296, 72)
        Me.GroupBox5_ec.TabIndex = 201
        Me.GroupBox5_ec.TabStop = False
        Me.GroupBox5_ec.Text = "Analisi di stabilità globale"
        '
        'txt_R3_sg_ec
        '
        Me.txt_R3_sg_ec.Location = New System.Drawing.Point(138, 35)
        Me.txt_R3_sg_ec.Name = "txt_R3_sg_ec"
        Me.txt_R3_sg_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_sg_ec.TabIndex = 106
        Me.txt_R3_sg_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R1_sg_ec
        '
        Me.txt_R1_sg_ec.Location = New System.Drawing.Point(36, 35)
        Me.txt_R1_sg_ec.Name = "txt_R1_sg_ec"
        Me.txt_R1_sg_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R1_sg_ec.TabIndex = 104
        Me.txt_R1_sg_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_sg_ec
        '
        Me.txt_R2_sg_ec.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.txt_R2_sg_ec.Location = New System.Drawing.Point(87, 35)
        Me.txt_R2_sg_ec.Name = "txt_R2_sg_ec"
        Me.txt_R2_sg_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R2_sg_ec.TabIndex = 101
        Me.txt_R2_sg_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23_ec
        '
        Me.Label23_ec.AutoSize = True
        Me.Label23_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23_ec.Location = New System.Drawing.Point(192, 42)
        Me.Label23_ec.Name = "Label23_ec"
        Me.Label23_ec.Size = New System.Drawing.Size(91, 12)
        Me.Label23_ec.TabIndex = 102
        Me.Label23_ec.Text = "(Res. a scorrimento)"
        '
        'Label46_ec
        '
        Me.Label46_ec.AutoSize = True
        Me.Label46_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46_ec.Location = New System.Drawing.Point(49, 18)
        Me.Label46_ec.Name = "Label46_ec"
        Me.Label46_ec.Size = New System.Drawing.Size(24, 16)
        Me.Label46_ec.TabIndex = 105
        Me.Label46_ec.Text = "R1"
        '
        'Label45_ec
        '
        Me.Label45_ec.AutoSize = True
        Me.Label45_ec.BackColor = System.Drawing.Color.Transparent
        Me.Label45_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45_ec.Location = New System.Drawing.Point(99, 18)
        Me.Label45_ec.Name = "Label45_ec"
        Me.Label45_ec.Size = New System.Drawing.Size(24, 16)
        Me.Label45_ec.TabIndex = 103
        Me.Label45_ec.Text = "R2"
        '
        'Label47_ec
        '
        Me.Label47_ec.AutoSize = True
        Me.Label47_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47_ec.Location = New System.Drawing.Point(150, 18)
        Me.Label47_ec.Name = "Label47_ec"
        Me.Label47_ec.Size = New System.Drawing.Size(24, 16)
        Me.Label47_ec.TabIndex = 107
        Me.Label47_ec.Text = "R3"
        '
        'Button7_ec
        '
        Me.Button7_ec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button7_ec.Image = CType(resources.GetObject("Button7_ec.Image"), System.Drawing.Image)
        Me.Button7_ec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7_ec.Location = New System.Drawing.Point(205, 496)
        Me.Button7_ec.Name = "Button7_ec"
        Me.Button7_ec.Size = New System.Drawing.Size(83, 25)
        Me.Button7_ec.TabIndex = 205
        Me.Button7_ec.Text = "     Altro"
        Me.Button7_ec.UseVisualStyleBackColor = False
        '
        'Conferma_ec
        '
        Me.Conferma_ec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Conferma_ec.Image = CType(resources.GetObject("Conferma_ec.Image"), System.Drawing.Image)
        Me.Conferma_ec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Conferma_ec.Location = New System.Drawing.Point(493, 482)
        Me.Conferma_ec.Name = "Conferma_ec"
        Me.Conferma_ec.Size = New System.Drawing.Size(83, 25)
        Me.Conferma_ec.TabIndex = 194
        Me.Conferma_ec.Text = "      Conferma"
        Me.Conferma_ec.UseVisualStyleBackColor = False
        '
        'lb_combinaz2_ec
        '
        Me.lb_combinaz2_ec.AutoSize = True
        Me.lb_combinaz2_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_combinaz2_ec.Location = New System.Drawing.Point(39, 54)
        Me.lb_combinaz2_ec.Name = "lb_combinaz2_ec"
        Me.lb_combinaz2_ec.Size = New System.Drawing.Size(101, 16)
        Me.lb_combinaz2_ec.TabIndex = 193
        Me.lb_combinaz2_ec.Text = "Combinazione 2"
        '
        'Button6_ec
        '
        Me.Button6_ec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button6_ec.Image = CType(resources.GetObject("Button6_ec.Image"), System.Drawing.Image)
        Me.Button6_ec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6_ec.Location = New System.Drawing.Point(205, 471)
        Me.Button6_ec.Name = "Button6_ec"
        Me.Button6_ec.Size = New System.Drawing.Size(83, 25)
        Me.Button6_ec.TabIndex = 204
        Me.Button6_ec.Text = "     Pali"
        Me.Button6_ec.UseVisualStyleBackColor = False
        '
        'lb_combinaz1_ec
        '
        Me.lb_combinaz1_ec.AutoSize = True
        Me.lb_combinaz1_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_combinaz1_ec.Location = New System.Drawing.Point(39, 31)
        Me.lb_combinaz1_ec.Name = "lb_combinaz1_ec"
        Me.lb_combinaz1_ec.Size = New System.Drawing.Size(101, 16)
        Me.lb_combinaz1_ec.TabIndex = 192
        Me.lb_combinaz1_ec.Text = "Combinazione 1"
        '
        'Annulla_ec
        '
        Me.Annulla_ec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Annulla_ec.Image = CType(resources.GetObject("Annulla_ec.Image"), System.Drawing.Image)
        Me.Annulla_ec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Annulla_ec.Location = New System.Drawing.Point(404, 482)
        Me.Annulla_ec.Name = "Annulla_ec"
        Me.Annulla_ec.Size = New System.Drawing.Size(83, 25)
        Me.Annulla_ec.TabIndex = 195
        Me.Annulla_ec.Text = "     Annulla"
        Me.Annulla_ec.UseVisualStyleBackColor = False
        '
        'GroupBox4_ec
        '
        Me.GroupBox4_ec.Controls.Add(Me.txt_R3_rta_ec)
        Me.GroupBox4_ec.Controls.Add(Me.txt_R2_rta_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label42_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label43_ec)
        Me.GroupBox4_ec.Controls.Add(Me.txt_R1_rta_ec)
        Me.GroupBox4_ec.Controls.Add(Me.txt_R3_v_ec)
        Me.GroupBox4_ec.Controls.Add(Me.txt_R3_h_ec)
        Me.GroupBox4_ec.Controls.Add(Me.txt_R2_v_ec)
        Me.GroupBox4_ec.Controls.Add(Me.txt_R2_h_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label24_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label25_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label26_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label27_ec)
        Me.GroupBox4_ec.Controls.Add(Me.txt_R1_h_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label28_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label29_ec)
        Me.GroupBox4_ec.Controls.Add(Me.txt_R1_v_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label30_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label31_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label32_ec)
        Me.GroupBox4_ec.Controls.Add(Me.Label44_ec)
        Me.GroupBox4_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4_ec.Location = New System.Drawing.Point(282, 262)
        Me.GroupBox4_ec.Name = "GroupBox4_ec"
        Me.GroupBox4_ec.Size = New System.Drawing.Size(296, 120)
        Me.GroupBox4_ec.TabIndex = 191
        Me.GroupBox4_ec.TabStop = False
        Me.GroupBox4_ec.Text = "Coeff. resist. geotecniche"
        '
        'txt_R3_rta_ec
        '
        Me.txt_R3_rta_ec.Location = New System.Drawing.Point(138, 90)
        Me.txt_R3_rta_ec.Name = "txt_R3_rta_ec"
        Me.txt_R3_rta_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_rta_ec.TabIndex = 54
        Me.txt_R3_rta_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_rta_ec
        '
        Me.txt_R2_rta_ec.Location = New System.Drawing.Point(87, 90)
        Me.txt_R2_rta_ec.Name = "txt_R2_rta_ec"
        Me.txt_R2_rta_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R2_rta_ec.TabIndex = 53
        Me.txt_R2_rta_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42_ec
        '
        Me.Label42_ec.AutoSize = True
        Me.Label42_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42_ec.Location = New System.Drawing.Point(192, 93)
        Me.Label42_ec.Name = "Label42_ec"
        Me.Label42_ec.Size = New System.Drawing.Size(94, 12)
        Me.Label42_ec.TabIndex = 52
        Me.Label42_ec.Text = "(Res. terreno a valle)"
        '
        'Label43_ec
        '
        Me.Label43_ec.AutoSize = True
        Me.Label43_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43_ec.Location = New System.Drawing.Point(15, 97)
        Me.Label43_ec.Name = "Label43_ec"
        Me.Label43_ec.Size = New System.Drawing.Size(18, 12)
        Me.Label43_ec.TabIndex = 51
        Me.Label43_ec.Text = "R;r"
        '
        'txt_R1_rta_ec
        '
        Me.txt_R1_rta_ec.Location = New System.Drawing.Point(36, 90)
        Me.txt_R1_rta_ec.Name = "txt_R1_rta_ec"
        Me.txt_R1_rta_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R1_rta_ec.TabIndex = 50
        Me.txt_R1_rta_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R3_v_ec
        '
        Me.txt_R3_v_ec.Location = New System.Drawing.Point(138, 36)
        Me.txt_R3_v_ec.Name = "txt_R3_v_ec"
        Me.txt_R3_v_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_v_ec.TabIndex = 48
        Me.txt_R3_v_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R3_h_ec
        '
        Me.txt_R3_h_ec.Location = New System.Drawing.Point(138, 63)
        Me.txt_R3_h_ec.Name = "txt_R3_h_ec"
        Me.txt_R3_h_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R3_h_ec.TabIndex = 47
        Me.txt_R3_h_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_v_ec
        '
        Me.txt_R2_v_ec.Location = New System.Drawing.Point(87, 36)
        Me.txt_R2_v_ec.Name = "txt_R2_v_ec"
        Me.txt_R2_v_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R2_v_ec.TabIndex = 40
        Me.txt_R2_v_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_R2_h_ec
        '
        Me.txt_R2_h_ec.Location = New System.Drawing.Point(87, 63)
        Me.txt_R2_h_ec.Name = "txt_R2_h_ec"
        Me.txt_R2_h_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R2_h_ec.TabIndex = 39
        Me.txt_R2_h_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24_ec
        '
        Me.Label24_ec.AutoSize = True
        Me.Label24_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24_ec.Location = New System.Drawing.Point(192, 66)
        Me.Label24_ec.Name = "Label24_ec"
        Me.Label24_ec.Size = New System.Drawing.Size(68, 12)
        Me.Label24_ec.TabIndex = 38
        Me.Label24_ec.Text = "(Scivolamento)"
        '
        'Label25_ec
        '
        Me.Label25_ec.AutoSize = True
        Me.Label25_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25_ec.Location = New System.Drawing.Point(192, 42)
        Me.Label25_ec.Name = "Label25_ec"
        Me.Label25_ec.Size = New System.Drawing.Size(85, 12)
        Me.Label25_ec.TabIndex = 37
        Me.Label25_ec.Text = "(Capacità portante)"
        '
        'Label26_ec
        '
        Me.Label26_ec.AutoSize = True
        Me.Label26_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26_ec.Location = New System.Drawing.Point(15, 70)
        Me.Label26_ec.Name = "Label26_ec"
        Me.Label26_ec.Size = New System.Drawing.Size(20, 12)
        Me.Label26_ec.TabIndex = 33
        Me.Label26_ec.Text = "R;h"
        '
        'Label27_ec
        '
        Me.Label27_ec.AutoSize = True
        Me.Label27_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label27_ec.Location = New System.Drawing.Point(6, 62)
        Me.Label27_ec.Name = "Label27_ec"
        Me.Label27_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label27_ec.TabIndex = 32
        Me.Label27_ec.Text = "g"
        '
        'txt_R1_h_ec
        '
        Me.txt_R1_h_ec.Location = New System.Drawing.Point(36, 63)
        Me.txt_R1_h_ec.Name = "txt_R1_h_ec"
        Me.txt_R1_h_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R1_h_ec.TabIndex = 31
        Me.txt_R1_h_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28_ec
        '
        Me.Label28_ec.AutoSize = True
        Me.Label28_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28_ec.Location = New System.Drawing.Point(15, 43)
        Me.Label28_ec.Name = "Label28_ec"
        Me.Label28_ec.Size = New System.Drawing.Size(21, 12)
        Me.Label28_ec.TabIndex = 30
        Me.Label28_ec.Text = "R;v"
        '
        'Label29_ec
        '
        Me.Label29_ec.AutoSize = True
        Me.Label29_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label29_ec.Location = New System.Drawing.Point(6, 35)
        Me.Label29_ec.Name = "Label29_ec"
        Me.Label29_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label29_ec.TabIndex = 29
        Me.Label29_ec.Text = "g"
        '
        'txt_R1_v_ec
        '
        Me.txt_R1_v_ec.Location = New System.Drawing.Point(36, 36)
        Me.txt_R1_v_ec.Name = "txt_R1_v_ec"
        Me.txt_R1_v_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_R1_v_ec.TabIndex = 28
        Me.txt_R1_v_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30_ec
        '
        Me.Label30_ec.AutoSize = True
        Me.Label30_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30_ec.Location = New System.Drawing.Point(150, 18)
        Me.Label30_ec.Name = "Label30_ec"
        Me.Label30_ec.Size = New System.Drawing.Size(24, 16)
        Me.Label30_ec.TabIndex = 49
        Me.Label30_ec.Text = "R3"
        '
        'Label31_ec
        '
        Me.Label31_ec.AutoSize = True
        Me.Label31_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31_ec.Location = New System.Drawing.Point(99, 18)
        Me.Label31_ec.Name = "Label31_ec"
        Me.Label31_ec.Size = New System.Drawing.Size(24, 16)
        Me.Label31_ec.TabIndex = 46
        Me.Label31_ec.Text = "R2"
        '
        'Label32_ec
        '
        Me.Label32_ec.AutoSize = True
        Me.Label32_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32_ec.Location = New System.Drawing.Point(49, 18)
        Me.Label32_ec.Name = "Label32_ec"
        Me.Label32_ec.Size = New System.Drawing.Size(24, 16)
        Me.Label32_ec.TabIndex = 45
        Me.Label32_ec.Text = "R1"
        '
        'Label44_ec
        '
        Me.Label44_ec.AutoSize = True
        Me.Label44_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label44_ec.Location = New System.Drawing.Point(6, 90)
        Me.Label44_ec.Name = "Label44_ec"
        Me.Label44_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label44_ec.TabIndex = 55
        Me.Label44_ec.Text = "g"
        '
        'Button5_ec
        '
        Me.Button5_ec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button5_ec.Image = CType(resources.GetObject("Button5_ec.Image"), System.Drawing.Image)
        Me.Button5_ec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5_ec.Location = New System.Drawing.Point(289, 496)
        Me.Button5_ec.Name = "Button5_ec"
        Me.Button5_ec.Size = New System.Drawing.Size(83, 25)
        Me.Button5_ec.TabIndex = 203
        Me.Button5_ec.Text = "     Fessuraz."
        Me.Button5_ec.UseVisualStyleBackColor = False
        '
        'txt_approcci_ec
        '
        Me.txt_approcci_ec.BackColor = System.Drawing.Color.White
        Me.txt_approcci_ec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_approcci_ec.Location = New System.Drawing.Point(176, 16)
        Me.txt_approcci_ec.Multiline = True
        Me.txt_approcci_ec.Name = "txt_approcci_ec"
        Me.txt_approcci_ec.ReadOnly = True
        Me.txt_approcci_ec.Size = New System.Drawing.Size(402, 106)
        Me.txt_approcci_ec.TabIndex = 190
        '
        'Button1_ec
        '
        Me.Button1_ec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1_ec.Image = CType(resources.GetObject("Button1_ec.Image"), System.Drawing.Image)
        Me.Button1_ec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1_ec.Location = New System.Drawing.Point(12, 469)
        Me.Button1_ec.Name = "Button1_ec"
        Me.Button1_ec.Size = New System.Drawing.Size(83, 25)
        Me.Button1_ec.TabIndex = 196
        Me.Button1_ec.Text = "     Ripristina"
        Me.Button1_ec.UseVisualStyleBackColor = False
        '
        'GroupBox3_ec
        '
        Me.GroupBox3_ec.Controls.Add(Me.txt_equ_su_ec)
        Me.GroupBox3_ec.Controls.Add(Me.txt_equ_phi_ec)
        Me.GroupBox3_ec.Controls.Add(Me.txt_equ_c_ec)
        Me.GroupBox3_ec.Controls.Add(Me.txt_M2_su_ec)
        Me.GroupBox3_ec.Controls.Add(Me.txt_M2_phi_ec)
        Me.GroupBox3_ec.Controls.Add(Me.txt_M2_c_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label33_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label34_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label35_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label36_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label37_ec)
        Me.GroupBox3_ec.Controls.Add(Me.txt_M1_su_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label38_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label39_ec)
        Me.GroupBox3_ec.Controls.Add(Me.txt_M1_phi_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label40_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label41_ec)
        Me.GroupBox3_ec.Controls.Add(Me.txt_M1_c_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label53_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label54_ec)
        Me.GroupBox3_ec.Controls.Add(Me.Label161_ec)
        Me.GroupBox3_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3_ec.Location = New System.Drawing.Point(282, 129)
        Me.GroupBox3_ec.Name = "GroupBox3_ec"
        Me.GroupBox3_ec.Size = New System.Drawing.Size(296, 128)
        Me.GroupBox3_ec.TabIndex = 189
        Me.GroupBox3_ec.TabStop = False
        Me.GroupBox3_ec.Text = "Coeff. proprietà terreno"
        '
        'txt_equ_su_ec
        '
        Me.txt_equ_su_ec.Location = New System.Drawing.Point(36, 89)
        Me.txt_equ_su_ec.Name = "txt_equ_su_ec"
        Me.txt_equ_su_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_su_ec.TabIndex = 47
        Me.txt_equ_su_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_phi_ec
        '
        Me.txt_equ_phi_ec.Location = New System.Drawing.Point(36, 64)
        Me.txt_equ_phi_ec.Name = "txt_equ_phi_ec"
        Me.txt_equ_phi_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_phi_ec.TabIndex = 46
        Me.txt_equ_phi_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_c_ec
        '
        Me.txt_equ_c_ec.Location = New System.Drawing.Point(36, 39)
        Me.txt_equ_c_ec.Name = "txt_equ_c_ec"
        Me.txt_equ_c_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_c_ec.TabIndex = 45
        Me.txt_equ_c_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_M2_su_ec
        '
        Me.txt_M2_su_ec.Location = New System.Drawing.Point(138, 89)
        Me.txt_M2_su_ec.Name = "txt_M2_su_ec"
        Me.txt_M2_su_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_M2_su_ec.TabIndex = 42
        Me.txt_M2_su_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_M2_phi_ec
        '
        Me.txt_M2_phi_ec.Location = New System.Drawing.Point(138, 64)
        Me.txt_M2_phi_ec.Name = "txt_M2_phi_ec"
        Me.txt_M2_phi_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_M2_phi_ec.TabIndex = 41
        Me.txt_M2_phi_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_M2_c_ec
        '
        Me.txt_M2_c_ec.Location = New System.Drawing.Point(138, 39)
        Me.txt_M2_c_ec.Name = "txt_M2_c_ec"
        Me.txt_M2_c_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_M2_c_ec.TabIndex = 40
        Me.txt_M2_c_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33_ec
        '
        Me.Label33_ec.AutoSize = True
        Me.Label33_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33_ec.Location = New System.Drawing.Point(192, 89)
        Me.Label33_ec.Name = "Label33_ec"
        Me.Label33_ec.Size = New System.Drawing.Size(92, 24)
        Me.Label33_ec.TabIndex = 39
        Me.Label33_ec.Text = "(Resistenza al taglio " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non drenata)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label34_ec
        '
        Me.Label34_ec.AutoSize = True
        Me.Label34_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34_ec.Location = New System.Drawing.Point(192, 68)
        Me.Label34_ec.Name = "Label34_ec"
        Me.Label34_ec.Size = New System.Drawing.Size(73, 12)
        Me.Label34_ec.TabIndex = 38
        Me.Label34_ec.Text = "(Angolo d'attrito)"
        '
        'Label35_ec
        '
        Me.Label35_ec.AutoSize = True
        Me.Label35_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35_ec.Location = New System.Drawing.Point(192, 44)
        Me.Label35_ec.Name = "Label35_ec"
        Me.Label35_ec.Size = New System.Drawing.Size(50, 12)
        Me.Label35_ec.TabIndex = 37
        Me.Label35_ec.Text = "(Coesione)"
        '
        'Label36_ec
        '
        Me.Label36_ec.AutoSize = True
        Me.Label36_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36_ec.Location = New System.Drawing.Point(16, 96)
        Me.Label36_ec.Name = "Label36_ec"
        Me.Label36_ec.Size = New System.Drawing.Size(16, 12)
        Me.Label36_ec.TabIndex = 36
        Me.Label36_ec.Text = "Su"
        '
        'Label37_ec
        '
        Me.Label37_ec.AutoSize = True
        Me.Label37_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label37_ec.Location = New System.Drawing.Point(7, 85)
        Me.Label37_ec.Name = "Label37_ec"
        Me.Label37_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label37_ec.TabIndex = 35
        Me.Label37_ec.Text = "g"
        '
        'txt_M1_su_ec
        '
        Me.txt_M1_su_ec.Location = New System.Drawing.Point(87, 89)
        Me.txt_M1_su_ec.Name = "txt_M1_su_ec"
        Me.txt_M1_su_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_M1_su_ec.TabIndex = 34
        Me.txt_M1_su_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38_ec
        '
        Me.Label38_ec.AutoSize = True
        Me.Label38_ec.Font = New System.Drawing.Font("Symbol", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label38_ec.Location = New System.Drawing.Point(16, 71)
        Me.Label38_ec.Name = "Label38_ec"
        Me.Label38_ec.Size = New System.Drawing.Size(10, 11)
        Me.Label38_ec.TabIndex = 33
        Me.Label38_ec.Text = "f"
        '
        'Label39_ec
        '
        Me.Label39_ec.AutoSize = True
        Me.Label39_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label39_ec.Location = New System.Drawing.Point(7, 60)
        Me.Label39_ec.Name = "Label39_ec"
        Me.Label39_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label39_ec.TabIndex = 32
        Me.Label39_ec.Text = "g"
        '
        'txt_M1_phi_ec
        '
        Me.txt_M1_phi_ec.Location = New System.Drawing.Point(87, 64)
        Me.txt_M1_phi_ec.Name = "txt_M1_phi_ec"
        Me.txt_M1_phi_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_M1_phi_ec.TabIndex = 31
        Me.txt_M1_phi_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40_ec
        '
        Me.Label40_ec.AutoSize = True
        Me.Label40_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40_ec.Location = New System.Drawing.Point(16, 46)
        Me.Label40_ec.Name = "Label40_ec"
        Me.Label40_ec.Size = New System.Drawing.Size(13, 10)
        Me.Label40_ec.TabIndex = 30
        Me.Label40_ec.Text = "C'"
        '
        'Label41_ec
        '
        Me.Label41_ec.AutoSize = True
        Me.Label41_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label41_ec.Location = New System.Drawing.Point(7, 35)
        Me.Label41_ec.Name = "Label41_ec"
        Me.Label41_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label41_ec.TabIndex = 29
        Me.Label41_ec.Text = "g"
        '
        'txt_M1_c_ec
        '
        Me.txt_M1_c_ec.Location = New System.Drawing.Point(87, 39)
        Me.txt_M1_c_ec.Name = "txt_M1_c_ec"
        Me.txt_M1_c_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_M1_c_ec.TabIndex = 28
        Me.txt_M1_c_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53_ec
        '
        Me.Label53_ec.AutoSize = True
        Me.Label53_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53_ec.Location = New System.Drawing.Point(152, 21)
        Me.Label53_ec.Name = "Label53_ec"
        Me.Label53_ec.Size = New System.Drawing.Size(26, 16)
        Me.Label53_ec.TabIndex = 44
        Me.Label53_ec.Text = "M2"
        '
        'Label54_ec
        '
        Me.Label54_ec.AutoSize = True
        Me.Label54_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54_ec.Location = New System.Drawing.Point(102, 21)
        Me.Label54_ec.Name = "Label54_ec"
        Me.Label54_ec.Size = New System.Drawing.Size(26, 16)
        Me.Label54_ec.TabIndex = 43
        Me.Label54_ec.Text = "M1"
        '
        'Label161_ec
        '
        Me.Label161_ec.AutoSize = True
        Me.Label161_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161_ec.Location = New System.Drawing.Point(45, 21)
        Me.Label161_ec.Name = "Label161_ec"
        Me.Label161_ec.Size = New System.Drawing.Size(36, 16)
        Me.Label161_ec.TabIndex = 55
        Me.Label161_ec.Text = "EQU"
        '
        'Button4_ec
        '
        Me.Button4_ec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button4_ec.Image = CType(resources.GetObject("Button4_ec.Image"), System.Drawing.Image)
        Me.Button4_ec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4_ec.Location = New System.Drawing.Point(289, 471)
        Me.Button4_ec.Name = "Button4_ec"
        Me.Button4_ec.Size = New System.Drawing.Size(83, 25)
        Me.Button4_ec.TabIndex = 200
        Me.Button4_ec.Text = "     Coefficienti"
        Me.Button4_ec.UseVisualStyleBackColor = False
        '
        'GroupBox2_ec
        '
        Me.GroupBox2_ec.Controls.Add(Me.Label55_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label56_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A2_qts_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A1_qts_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_equ_qts_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A2_qtf_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A1_qtf_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_equ_qtf_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label57_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label58_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label59_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label60_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label61_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label62_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label63_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label64_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label65_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label66_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label67_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A2_g1s_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A1_g1s_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_equ_g1s_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_equ_g2s_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A1_g2s_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A2_g2s_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A2_qs_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A1_qs_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_equ_qs_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_equ_g2f_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A1_g2f_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A2_g2f_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label68_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label69_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A2_qf_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A1_qf_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_equ_qf_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A2_g1f_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label70_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_A1_g1f_ec)
        Me.GroupBox2_ec.Controls.Add(Me.txt_equ_g1f_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label71_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label72_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label73_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label74_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label77_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label78_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label79_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label80_ec)
        Me.GroupBox2_ec.Controls.Add(Me.Label81_ec)
        Me.GroupBox2_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2_ec.Location = New System.Drawing.Point(12, 129)
        Me.GroupBox2_ec.Name = "GroupBox2_ec"
        Me.GroupBox2_ec.Size = New System.Drawing.Size(264, 237)
        Me.GroupBox2_ec.TabIndex = 188
        Me.GroupBox2_ec.TabStop = False
        Me.GroupBox2_ec.Text = "Coeff. sulle azioni"
        '
        'Label55_ec
        '
        Me.Label55_ec.AutoSize = True
        Me.Label55_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55_ec.Location = New System.Drawing.Point(19, 217)
        Me.Label55_ec.Name = "Label55_ec"
        Me.Label55_ec.Size = New System.Drawing.Size(9, 10)
        Me.Label55_ec.TabIndex = 98
        Me.Label55_ec.Text = "s"
        '
        'Label56_ec
        '
        Me.Label56_ec.AutoSize = True
        Me.Label56_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56_ec.Location = New System.Drawing.Point(19, 191)
        Me.Label56_ec.Name = "Label56_ec"
        Me.Label56_ec.Size = New System.Drawing.Size(7, 10)
        Me.Label56_ec.TabIndex = 97
        Me.Label56_ec.Text = "f"
        '
        'txt_A2_qts_ec
        '
        Me.txt_A2_qts_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_qts_ec.Location = New System.Drawing.Point(130, 209)
        Me.txt_A2_qts_ec.Name = "txt_A2_qts_ec"
        Me.txt_A2_qts_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_qts_ec.TabIndex = 96
        Me.txt_A2_qts_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_qts_ec
        '
        Me.txt_A1_qts_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_qts_ec.Location = New System.Drawing.Point(79, 209)
        Me.txt_A1_qts_ec.Name = "txt_A1_qts_ec"
        Me.txt_A1_qts_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_qts_ec.TabIndex = 95
        Me.txt_A1_qts_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_qts_ec
        '
        Me.txt_equ_qts_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_qts_ec.Location = New System.Drawing.Point(28, 209)
        Me.txt_equ_qts_ec.Name = "txt_equ_qts_ec"
        Me.txt_equ_qts_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_qts_ec.TabIndex = 94
        Me.txt_equ_qts_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_qtf_ec
        '
        Me.txt_A2_qtf_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_qtf_ec.Location = New System.Drawing.Point(130, 188)
        Me.txt_A2_qtf_ec.Name = "txt_A2_qtf_ec"
        Me.txt_A2_qtf_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_qtf_ec.TabIndex = 93
        Me.txt_A2_qtf_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_qtf_ec
        '
        Me.txt_A1_qtf_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_qtf_ec.Location = New System.Drawing.Point(79, 188)
        Me.txt_A1_qtf_ec.Name = "txt_A1_qtf_ec"
        Me.txt_A1_qtf_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_qtf_ec.TabIndex = 92
        Me.txt_A1_qtf_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_qtf_ec
        '
        Me.txt_equ_qtf_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_qtf_ec.Location = New System.Drawing.Point(28, 188)
        Me.txt_equ_qtf_ec.Name = "txt_equ_qtf_ec"
        Me.txt_equ_qtf_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_qtf_ec.TabIndex = 91
        Me.txt_equ_qtf_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57_ec
        '
        Me.Label57_ec.AutoSize = True
        Me.Label57_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57_ec.Location = New System.Drawing.Point(184, 197)
        Me.Label57_ec.Name = "Label57_ec"
        Me.Label57_ec.Size = New System.Drawing.Size(52, 24)
        Me.Label57_ec.TabIndex = 90
        Me.Label57_ec.Text = "(Variabili" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "da traffico)"
        '
        'Label58_ec
        '
        Me.Label58_ec.AutoSize = True
        Me.Label58_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58_ec.Location = New System.Drawing.Point(15, 207)
        Me.Label58_ec.Name = "Label58_ec"
        Me.Label58_ec.Size = New System.Drawing.Size(11, 10)
        Me.Label58_ec.TabIndex = 89
        Me.Label58_ec.Text = "Q"
        '
        'Label59_ec
        '
        Me.Label59_ec.AutoSize = True
        Me.Label59_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label59_ec.Location = New System.Drawing.Point(6, 196)
        Me.Label59_ec.Name = "Label59_ec"
        Me.Label59_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label59_ec.TabIndex = 88
        Me.Label59_ec.Text = "g"
        '
        'Label60_ec
        '
        Me.Label60_ec.AutoSize = True
        Me.Label60_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60_ec.Location = New System.Drawing.Point(19, 79)
        Me.Label60_ec.Name = "Label60_ec"
        Me.Label60_ec.Size = New System.Drawing.Size(9, 10)
        Me.Label60_ec.TabIndex = 87
        Me.Label60_ec.Text = "s"
        '
        'Label61_ec
        '
        Me.Label61_ec.AutoSize = True
        Me.Label61_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61_ec.Location = New System.Drawing.Point(19, 126)
        Me.Label61_ec.Name = "Label61_ec"
        Me.Label61_ec.Size = New System.Drawing.Size(9, 10)
        Me.Label61_ec.TabIndex = 86
        Me.Label61_ec.Text = "s"
        '
        'Label62_ec
        '
        Me.Label62_ec.AutoSize = True
        Me.Label62_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62_ec.Location = New System.Drawing.Point(19, 171)
        Me.Label62_ec.Name = "Label62_ec"
        Me.Label62_ec.Size = New System.Drawing.Size(9, 10)
        Me.Label62_ec.TabIndex = 85
        Me.Label62_ec.Text = "s"
        '
        'Label63_ec
        '
        Me.Label63_ec.AutoSize = True
        Me.Label63_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63_ec.Location = New System.Drawing.Point(19, 145)
        Me.Label63_ec.Name = "Label63_ec"
        Me.Label63_ec.Size = New System.Drawing.Size(7, 10)
        Me.Label63_ec.TabIndex = 84
        Me.Label63_ec.Text = "f"
        '
        'Label64_ec
        '
        Me.Label64_ec.AutoSize = True
        Me.Label64_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64_ec.Location = New System.Drawing.Point(19, 99)
        Me.Label64_ec.Name = "Label64_ec"
        Me.Label64_ec.Size = New System.Drawing.Size(7, 10)
        Me.Label64_ec.TabIndex = 83
        Me.Label64_ec.Text = "f"
        '
        'Label65_ec
        '
        Me.Label65_ec.AutoSize = True
        Me.Label65_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65_ec.Location = New System.Drawing.Point(19, 54)
        Me.Label65_ec.Name = "Label65_ec"
        Me.Label65_ec.Size = New System.Drawing.Size(7, 10)
        Me.Label65_ec.TabIndex = 82
        Me.Label65_ec.Text = "f"
        '
        'Label66_ec
        '
        Me.Label66_ec.AutoSize = True
        Me.Label66_ec.BackColor = System.Drawing.Color.Transparent
        Me.Label66_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66_ec.Location = New System.Drawing.Point(144, 17)
        Me.Label66_ec.Name = "Label66_ec"
        Me.Label66_ec.Size = New System.Drawing.Size(24, 16)
        Me.Label66_ec.TabIndex = 65
        Me.Label66_ec.Text = "A2"
        '
        'Label67_ec
        '
        Me.Label67_ec.AutoSize = True
        Me.Label67_ec.BackColor = System.Drawing.Color.Transparent
        Me.Label67_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67_ec.Location = New System.Drawing.Point(91, 17)
        Me.Label67_ec.Name = "Label67_ec"
        Me.Label67_ec.Size = New System.Drawing.Size(24, 16)
        Me.Label67_ec.TabIndex = 55
        Me.Label67_ec.Text = "A1"
        '
        'txt_A2_g1s_ec
        '
        Me.txt_A2_g1s_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_g1s_ec.Location = New System.Drawing.Point(130, 71)
        Me.txt_A2_g1s_ec.Name = "txt_A2_g1s_ec"
        Me.txt_A2_g1s_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_g1s_ec.TabIndex = 81
        Me.txt_A2_g1s_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_g1s_ec
        '
        Me.txt_A1_g1s_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_g1s_ec.Location = New System.Drawing.Point(79, 71)
        Me.txt_A1_g1s_ec.Name = "txt_A1_g1s_ec"
        Me.txt_A1_g1s_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_g1s_ec.TabIndex = 80
        Me.txt_A1_g1s_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_g1s_ec
        '
        Me.txt_equ_g1s_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_g1s_ec.Location = New System.Drawing.Point(28, 71)
        Me.txt_equ_g1s_ec.Name = "txt_equ_g1s_ec"
        Me.txt_equ_g1s_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_g1s_ec.TabIndex = 79
        Me.txt_equ_g1s_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_g2s_ec
        '
        Me.txt_equ_g2s_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_g2s_ec.Location = New System.Drawing.Point(28, 117)
        Me.txt_equ_g2s_ec.Name = "txt_equ_g2s_ec"
        Me.txt_equ_g2s_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_g2s_ec.TabIndex = 76
        Me.txt_equ_g2s_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_g2s_ec
        '
        Me.txt_A1_g2s_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_g2s_ec.Location = New System.Drawing.Point(79, 117)
        Me.txt_A1_g2s_ec.Name = "txt_A1_g2s_ec"
        Me.txt_A1_g2s_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_g2s_ec.TabIndex = 77
        Me.txt_A1_g2s_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_g2s_ec
        '
        Me.txt_A2_g2s_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_g2s_ec.Location = New System.Drawing.Point(130, 117)
        Me.txt_A2_g2s_ec.Name = "txt_A2_g2s_ec"
        Me.txt_A2_g2s_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_g2s_ec.TabIndex = 78
        Me.txt_A2_g2s_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_qs_ec
        '
        Me.txt_A2_qs_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_qs_ec.Location = New System.Drawing.Point(130, 163)
        Me.txt_A2_qs_ec.Name = "txt_A2_qs_ec"
        Me.txt_A2_qs_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_qs_ec.TabIndex = 75
        Me.txt_A2_qs_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_qs_ec
        '
        Me.txt_A1_qs_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_qs_ec.Location = New System.Drawing.Point(79, 163)
        Me.txt_A1_qs_ec.Name = "txt_A1_qs_ec"
        Me.txt_A1_qs_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_qs_ec.TabIndex = 74
        Me.txt_A1_qs_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_qs_ec
        '
        Me.txt_equ_qs_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_qs_ec.Location = New System.Drawing.Point(28, 163)
        Me.txt_equ_qs_ec.Name = "txt_equ_qs_ec"
        Me.txt_equ_qs_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_qs_ec.TabIndex = 73
        Me.txt_equ_qs_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_g2f_ec
        '
        Me.txt_equ_g2f_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_g2f_ec.Location = New System.Drawing.Point(28, 96)
        Me.txt_equ_g2f_ec.Name = "txt_equ_g2f_ec"
        Me.txt_equ_g2f_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_g2f_ec.TabIndex = 51
        Me.txt_equ_g2f_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_g2f_ec
        '
        Me.txt_A1_g2f_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_g2f_ec.Location = New System.Drawing.Point(79, 96)
        Me.txt_A1_g2f_ec.Name = "txt_A1_g2f_ec"
        Me.txt_A1_g2f_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_g2f_ec.TabIndex = 52
        Me.txt_A1_g2f_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_g2f_ec
        '
        Me.txt_A2_g2f_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_g2f_ec.Location = New System.Drawing.Point(130, 96)
        Me.txt_A2_g2f_ec.Name = "txt_A2_g2f_ec"
        Me.txt_A2_g2f_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_g2f_ec.TabIndex = 56
        Me.txt_A2_g2f_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label68_ec
        '
        Me.Label68_ec.AutoSize = True
        Me.Label68_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68_ec.Location = New System.Drawing.Point(12, 114)
        Me.Label68_ec.Name = "Label68_ec"
        Me.Label68_ec.Size = New System.Drawing.Size(15, 10)
        Me.Label68_ec.TabIndex = 63
        Me.Label68_ec.Text = "G2"
        '
        'Label69_ec
        '
        Me.Label69_ec.AutoSize = True
        Me.Label69_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label69_ec.Location = New System.Drawing.Point(3, 103)
        Me.Label69_ec.Name = "Label69_ec"
        Me.Label69_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label69_ec.TabIndex = 62
        Me.Label69_ec.Text = "g"
        '
        'txt_A2_qf_ec
        '
        Me.txt_A2_qf_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_qf_ec.Location = New System.Drawing.Point(130, 142)
        Me.txt_A2_qf_ec.Name = "txt_A2_qf_ec"
        Me.txt_A2_qf_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_qf_ec.TabIndex = 61
        Me.txt_A2_qf_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A1_qf_ec
        '
        Me.txt_A1_qf_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_qf_ec.Location = New System.Drawing.Point(79, 142)
        Me.txt_A1_qf_ec.Name = "txt_A1_qf_ec"
        Me.txt_A1_qf_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_qf_ec.TabIndex = 60
        Me.txt_A1_qf_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_qf_ec
        '
        Me.txt_equ_qf_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_qf_ec.Location = New System.Drawing.Point(28, 142)
        Me.txt_equ_qf_ec.Name = "txt_equ_qf_ec"
        Me.txt_equ_qf_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_qf_ec.TabIndex = 59
        Me.txt_equ_qf_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_A2_g1f_ec
        '
        Me.txt_A2_g1f_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A2_g1f_ec.Location = New System.Drawing.Point(130, 50)
        Me.txt_A2_g1f_ec.Name = "txt_A2_g1f_ec"
        Me.txt_A2_g1f_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A2_g1f_ec.TabIndex = 57
        Me.txt_A2_g1f_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label70_ec
        '
        Me.Label70_ec.AutoSize = True
        Me.Label70_ec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70_ec.Location = New System.Drawing.Point(39, 28)
        Me.Label70_ec.Name = "Label70_ec"
        Me.Label70_ec.Size = New System.Drawing.Size(36, 16)
        Me.Label70_ec.TabIndex = 54
        Me.Label70_ec.Text = "EQU"
        '
        'txt_A1_g1f_ec
        '
        Me.txt_A1_g1f_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_A1_g1f_ec.Location = New System.Drawing.Point(79, 50)
        Me.txt_A1_g1f_ec.Name = "txt_A1_g1f_ec"
        Me.txt_A1_g1f_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_A1_g1f_ec.TabIndex = 53
        Me.txt_A1_g1f_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_equ_g1f_ec
        '
        Me.txt_equ_g1f_ec.BackColor = System.Drawing.SystemColors.Window
        Me.txt_equ_g1f_ec.Location = New System.Drawing.Point(28, 50)
        Me.txt_equ_g1f_ec.Name = "txt_equ_g1f_ec"
        Me.txt_equ_g1f_ec.Size = New System.Drawing.Size(52, 22)
        Me.txt_equ_g1f_ec.TabIndex = 50
        Me.txt_equ_g1f_ec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71_ec
        '
        Me.Label71_ec.AutoSize = True
        Me.Label71_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71_ec.Location = New System.Drawing.Point(182, 104)
        Me.Label71_ec.Name = "Label71_ec"
        Me.Label71_ec.Size = New System.Drawing.Size(76, 24)
        Me.Label71_ec.TabIndex = 37
        Me.Label71_ec.Text = "(Permanenti non " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "strutturali)" & Global.Microsoft.VisualBasic.ChrW(13) &
    Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label72_ec
        '
        Me.Label72_ec.AutoSize = True
        Me.Label72_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72_ec.Location = New System.Drawing.Point(184, 159)
        Me.Label72_ec.Name = "Label72_ec"
        Me.Label72_ec.Size = New System.Drawing.Size(42, 12)
        Me.Label72_ec.TabIndex = 31
        Me.Label72_ec.Text = "(Variabili)"
        '
        'Label73_ec
        '
        Me.Label73_ec.AutoSize = True
        Me.Label73_ec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73_ec.Location = New System.Drawing.Point(184, 66)
        Me.Label73_ec.Name = "Label73_ec"
        Me.Label73_ec.Size = New System.Drawing.Size(58, 12)
        Me.Label73_ec.TabIndex = 30
        Me.Label73_ec.Text = "(Permanenti)"
        '
        'Label74_ec
        '
        Me.Label74_ec.AutoSize = True
        Me.Label74_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74_ec.Location = New System.Drawing.Point(15, 161)
        Me.Label74_ec.Name = "Label74_ec"
        Me.Label74_ec.Size = New System.Drawing.Size(11, 10)
        Me.Label74_ec.TabIndex = 29
        Me.Label74_ec.Text = "Q"
        '
        'Label77_ec
        '
        Me.Label77_ec.AutoSize = True
        Me.Label77_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label77_ec.Location = New System.Drawing.Point(6, 150)
        Me.Label77_ec.Name = "Label77_ec"
        Me.Label77_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label77_ec.TabIndex = 28
        Me.Label77_ec.Text = "g"
        '
        'Label78_ec
        '
        Me.Label78_ec.AutoSize = True
        Me.Label78_ec.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78_ec.Location = New System.Drawing.Point(12, 66)
        Me.Label78_ec.Name = "Label78_ec"
        Me.Label78_ec.Size = New System.Drawing.Size(15, 10)
        Me.Label78_ec.TabIndex = 21
        Me.Label78_ec.Text = "G1"
        '
        'Label79_ec
        '
        Me.Label79_ec.AutoSize = True
        Me.Label79_ec.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label79_ec.Location = New System.Drawing.Point(3, 55)
        Me.Label79_ec.Name = "Label79_ec"
        Me.Label79_ec.Size = New System.Drawing.Size(15, 19)
        Me.Label79_ec.TabIndex = 20
        Me.Label79_ec.Text = "g"
        '
        'Label80_ec
        '
        Me.Label80_ec.AutoSize = True
        Me.Label80_ec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80_ec.Location = New System.Drawing.Point(139, 35)
        Me.Label80_ec.Name = "Label80_ec"
        Me.Label80_ec.Size = New System.Drawing.Size(33, 15)
        Me.Label80_ec.TabIndex = 66
        Me.Label80_ec.Text = "GEO"
        '
        'Label81_ec
        '
        Me.Label81_ec.AutoSize = True
        Me.Label81_ec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81_ec.Location = New System.Drawing.Point(86, 35)
        Me.Label81_ec.Name = "Label81_ec"
        Me.Label81_ec.Size = New System.Drawing.Size(31, 15)
        Me.Label81_ec.TabIndex = 64
        Me.Label81_ec.Text = "STR"
        '
        'rb_approc2_ec
        '
        Me.rb_approc2_ec.AutoSize = True
        Me.rb_approc2_ec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_approc2_ec.Location = New System.Drawing.Point(14, 77)
        Me.rb_approc2_ec.Name = "rb_approc2_ec"
        Me.rb_approc2_ec.Size = New System.Drawing.Size(161, 19)
        Me.rb_approc2_ec.TabIndex = 187
        Me.rb_approc2_ec.Text = "Approccio progettuale 2"
        Me.rb_approc2_ec.UseVisualStyleBackColor = True
        '
        'rb_approc1_ec
        '
        Me.rb_approc1_ec.AutoSize = True
        Me.rb_approc1_ec.Checked = True
        Me.rb_approc1_ec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_approc1_ec.Location = New System.Drawing.Point(14, 10)
        Me.rb_approc1_ec.Name = "rb_approc1_ec"
        Me.rb_approc1_ec.Size = New System.Drawing.Size(161, 19)
        Me.rb_approc1_ec.TabIndex = 186
        Me.rb_approc1_ec.TabStop = True
        Me.rb_approc1_ec.Text = "Approccio progettuale 1"
        Me.rb_approc1_ec.UseVisualStyleBackColor = True
        '
        'Button2_ec
        '
        Me.Button2_ec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button2_ec.Image = CType(resources.GetObject("Button2_ec.Image"), System.Drawing.Image)
        Me.Button2_ec.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2_ec.Location = New System.Drawing.Point(101, 469)
        Me.Button2_ec.Name = "Button2_ec"
        Me.Button2_ec.Size = New System.Drawing.Size(83, 25)
        Me.Button2_ec.TabIndex = 198
        Me.Button2_ec.Text = "     Unitari"
        Me.Button2_ec.UseVisualStyleBackColor = False
        '
        'NormeNTC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1154, 617)
        Me.ControlBox = False
        Me.Controls.Add(Me.c_tab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NormeNTC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Normativa"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Err_prov, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_tab.ResumeLayout(False)
        Me.c_tab_ntc.ResumeLayout(False)
        Me.c_tab_ntc.PerformLayout()
        Me.c_tab_ec.ResumeLayout(False)
        Me.c_tab_ec.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6_ec.ResumeLayout(False)
        Me.GroupBox6_ec.PerformLayout()
        Me.GroupBox5_ec.ResumeLayout(False)
        Me.GroupBox5_ec.PerformLayout()
        Me.GroupBox4_ec.ResumeLayout(False)
        Me.GroupBox4_ec.PerformLayout()
        Me.GroupBox3_ec.ResumeLayout(False)
        Me.GroupBox3_ec.PerformLayout()
        Me.GroupBox2_ec.ResumeLayout(False)
        Me.GroupBox2_ec.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
