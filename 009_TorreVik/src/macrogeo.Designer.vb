<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroGeo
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MacroGeo))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rb_1 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rb_0 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.c_0_ter_qu = New MideVan.CtrNumero()
        Me.cmb_0_ter_tipo = New System.Windows.Forms.ComboBox()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.c_0_ter_phi = New MideVan.CtrNumero()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.c_0_ter_coe = New MideVan.CtrNumero()
        Me.c_0_ter_gt = New MideVan.CtrNumero()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.c_0_ter_gd = New MideVan.CtrNumero()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.c_0_ter_su = New MideVan.CtrNumero()
        Me.rb_0_vI = New System.Windows.Forms.RadioButton()
        Me.rb_0_vS = New System.Windows.Forms.RadioButton()
        Me.c_0_lv = New MideVan.CtrNumero()
        Me.c_0_lm = New MideVan.CtrNumero()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_1_0_ter_qu = New MideVan.CtrNumero()
        Me.cmb_1_0_ter_tipo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c_1_0_ter_phi = New MideVan.CtrNumero()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.c_1_0_ter_coe = New MideVan.CtrNumero()
        Me.c_1_0_ter_gt = New MideVan.CtrNumero()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.c_1_0_ter_gd = New MideVan.CtrNumero()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c_1_0_ter_su = New MideVan.CtrNumero()
        Me.rb_1_vI = New System.Windows.Forms.RadioButton()
        Me.rb_1_vS = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_1_1_ter_qu = New MideVan.CtrNumero()
        Me.cmb_1_1_ter_tipo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_1_1_ter_phi = New MideVan.CtrNumero()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c_1_1_ter_coe = New MideVan.CtrNumero()
        Me.c_1_1_ter_gt = New MideVan.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_1_1_ter_gd = New MideVan.CtrNumero()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_1_1_ter_su = New MideVan.CtrNumero()
        Me.c_1_lv = New MideVan.CtrNumero()
        Me.c_1_lm = New MideVan.CtrNumero()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button2.Location = New System.Drawing.Point(404, 435)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 25)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "annulla"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rb_1)
        Me.Panel2.Location = New System.Drawing.Point(2, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(144, 62)
        Me.Panel2.TabIndex = 16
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
        Me.rb_1.Text = "due strati" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(terreno di fondazione)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rb_1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rb_0)
        Me.Panel1.Location = New System.Drawing.Point(2, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(144, 62)
        Me.Panel1.TabIndex = 13
        '
        'rb_0
        '
        Me.rb_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rb_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb_0.Checked = True
        Me.rb_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb_0.Location = New System.Drawing.Point(0, 0)
        Me.rb_0.Name = "rb_0"
        Me.rb_0.Size = New System.Drawing.Size(142, 60)
        Me.rb_0.TabIndex = 0
        Me.rb_0.TabStop = True
        Me.rb_0.Text = "monostrato" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "orizzontale"
        Me.rb_0.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button1.Location = New System.Drawing.Point(477, 435)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 25)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Imposta"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(19, 20)
        Me.TabControl1.Location = New System.Drawing.Point(147, 2)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(408, 432)
        Me.TabControl1.TabIndex = 14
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
        Me.TabPage1.Size = New System.Drawing.Size(380, 424)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "|               |"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel4.Controls.Add(Me.Label165)
        Me.Panel4.Controls.Add(Me.Label82)
        Me.Panel4.Controls.Add(Me.c_0_ter_qu)
        Me.Panel4.Controls.Add(Me.cmb_0_ter_tipo)
        Me.Panel4.Controls.Add(Me.Label167)
        Me.Panel4.Controls.Add(Me.c_0_ter_phi)
        Me.Panel4.Controls.Add(Me.Label166)
        Me.Panel4.Controls.Add(Me.c_0_ter_coe)
        Me.Panel4.Controls.Add(Me.c_0_ter_gt)
        Me.Panel4.Controls.Add(Me.Label164)
        Me.Panel4.Controls.Add(Me.c_0_ter_gd)
        Me.Panel4.Controls.Add(Me.Label162)
        Me.Panel4.Controls.Add(Me.Label163)
        Me.Panel4.Controls.Add(Me.c_0_ter_su)
        Me.Panel4.Controls.Add(Me.rb_0_vI)
        Me.Panel4.Controls.Add(Me.rb_0_vS)
        Me.Panel4.Controls.Add(Me.c_0_lv)
        Me.Panel4.Controls.Add(Me.c_0_lm)
        Me.Panel4.Location = New System.Drawing.Point(4, 8)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(370, 406)
        Me.Panel4.TabIndex = 11
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.BackColor = System.Drawing.Color.Transparent
        Me.Label165.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label165.Location = New System.Drawing.Point(194, 299)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(12, 15)
        Me.Label165.TabIndex = 148
        Me.Label165.Text = "f"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(191, 338)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(28, 14)
        Me.Label82.TabIndex = 147
        Me.Label82.Text = "qu ="
        '
        'c_0_ter_qu
        '
        Me.c_0_ter_qu.BackColor = System.Drawing.Color.Transparent
        Me.c_0_ter_qu.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_0_ter_qu.Location = New System.Drawing.Point(222, 335)
        Me.c_0_ter_qu.Margin = New System.Windows.Forms.Padding(4)
        Me.c_0_ter_qu.Name = "c_0_ter_qu"
        Me.c_0_ter_qu.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Pressione, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_0_ter_qu.NumToolTip = "(resistenza a comp. monoassiale della roccia)"
        Me.c_0_ter_qu.NumValore = 250.0R
        Me.c_0_ter_qu.Size = New System.Drawing.Size(86, 20)
        Me.c_0_ter_qu.TabIndex = 145
        Me.ToolTip1.SetToolTip(Me.c_0_ter_qu, "(resistenza a comp. monoassiale della roccia)")
        '
        'cmb_0_ter_tipo
        '
        Me.cmb_0_ter_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_0_ter_tipo.FormattingEnabled = True
        Me.cmb_0_ter_tipo.Items.AddRange(New Object() {"coesivo", "non coesivo", "roccia"})
        Me.cmb_0_ter_tipo.Location = New System.Drawing.Point(222, 251)
        Me.cmb_0_ter_tipo.Name = "cmb_0_ter_tipo"
        Me.cmb_0_ter_tipo.Size = New System.Drawing.Size(124, 22)
        Me.cmb_0_ter_tipo.TabIndex = 129
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.BackColor = System.Drawing.Color.Transparent
        Me.Label167.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.Location = New System.Drawing.Point(196, 281)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(24, 14)
        Me.Label167.TabIndex = 140
        Me.Label167.Text = "c' ="
        '
        'c_0_ter_phi
        '
        Me.c_0_ter_phi.BackColor = System.Drawing.Color.Transparent
        Me.c_0_ter_phi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_0_ter_phi.Location = New System.Drawing.Point(222, 297)
        Me.c_0_ter_phi.Margin = New System.Windows.Forms.Padding(4)
        Me.c_0_ter_phi.Name = "c_0_ter_phi"
        Me.c_0_ter_phi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.AngPiani, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_0_ter_phi.NumToolTip = "(angolo di attrito interno)"
        Me.c_0_ter_phi.NumValore = 28.0R
        Me.c_0_ter_phi.Size = New System.Drawing.Size(45, 20)
        Me.c_0_ter_phi.TabIndex = 138
        Me.ToolTip1.SetToolTip(Me.c_0_ter_phi, "(angolo di attrito interno)")
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.BackColor = System.Drawing.Color.Transparent
        Me.Label166.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.Location = New System.Drawing.Point(202, 300)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(18, 14)
        Me.Label166.TabIndex = 141
        Me.Label166.Text = "' ="
        '
        'c_0_ter_coe
        '
        Me.c_0_ter_coe.BackColor = System.Drawing.Color.Transparent
        Me.c_0_ter_coe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_0_ter_coe.Location = New System.Drawing.Point(222, 278)
        Me.c_0_ter_coe.Margin = New System.Windows.Forms.Padding(4)
        Me.c_0_ter_coe.Name = "c_0_ter_coe"
        Me.c_0_ter_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Pressione, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_0_ter_coe.NumToolTip = "(coesione efficace) "
        Me.c_0_ter_coe.Size = New System.Drawing.Size(86, 20)
        Me.c_0_ter_coe.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.c_0_ter_coe, "(coesione efficace) ")
        '
        'c_0_ter_gt
        '
        Me.c_0_ter_gt.BackColor = System.Drawing.Color.Transparent
        Me.c_0_ter_gt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_0_ter_gt.Location = New System.Drawing.Point(222, 373)
        Me.c_0_ter_gt.Margin = New System.Windows.Forms.Padding(4)
        Me.c_0_ter_gt.Name = "c_0_ter_gt"
        Me.c_0_ter_gt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.PesoSpecifico, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_0_ter_gt.NumToolTip = "(peso di volume saturo) "
        Me.c_0_ter_gt.NumValore = 0.0021R
        Me.c_0_ter_gt.Size = New System.Drawing.Size(100, 20)
        Me.c_0_ter_gt.TabIndex = 134
        Me.ToolTip1.SetToolTip(Me.c_0_ter_gt, "(peso di volume saturo) ")
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.BackColor = System.Drawing.Color.Transparent
        Me.Label164.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.Location = New System.Drawing.Point(191, 319)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(29, 14)
        Me.Label164.TabIndex = 142
        Me.Label164.Text = "Su ="
        '
        'c_0_ter_gd
        '
        Me.c_0_ter_gd.BackColor = System.Drawing.Color.Transparent
        Me.c_0_ter_gd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_0_ter_gd.Location = New System.Drawing.Point(222, 354)
        Me.c_0_ter_gd.Margin = New System.Windows.Forms.Padding(4)
        Me.c_0_ter_gd.Name = "c_0_ter_gd"
        Me.c_0_ter_gd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.PesoSpecifico, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_0_ter_gd.NumToolTip = "(peso di volume secco) "
        Me.c_0_ter_gd.NumValore = 0.00185R
        Me.c_0_ter_gd.Size = New System.Drawing.Size(100, 20)
        Me.c_0_ter_gd.TabIndex = 132
        Me.ToolTip1.SetToolTip(Me.c_0_ter_gd, "(peso di volume secco) ")
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.BackColor = System.Drawing.Color.Transparent
        Me.Label162.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.Location = New System.Drawing.Point(195, 376)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(25, 14)
        Me.Label162.TabIndex = 144
        Me.Label162.Text = "gt ="
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.BackColor = System.Drawing.Color.Transparent
        Me.Label163.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.Location = New System.Drawing.Point(192, 357)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(28, 14)
        Me.Label163.TabIndex = 143
        Me.Label163.Text = "gd ="
        '
        'c_0_ter_su
        '
        Me.c_0_ter_su.BackColor = System.Drawing.Color.Transparent
        Me.c_0_ter_su.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_0_ter_su.Location = New System.Drawing.Point(222, 316)
        Me.c_0_ter_su.Margin = New System.Windows.Forms.Padding(4)
        Me.c_0_ter_su.Name = "c_0_ter_su"
        Me.c_0_ter_su.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Pressione, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_0_ter_su.NumToolTip = "(resistenza al taglio non drenata)"
        Me.c_0_ter_su.NumValore = 0.08R
        Me.c_0_ter_su.Size = New System.Drawing.Size(86, 20)
        Me.c_0_ter_su.TabIndex = 130
        Me.ToolTip1.SetToolTip(Me.c_0_ter_su, "(resistenza al taglio non drenata)")
        '
        'rb_0_vI
        '
        Me.rb_0_vI.AutoSize = True
        Me.rb_0_vI.BackColor = System.Drawing.Color.Transparent
        Me.rb_0_vI.Location = New System.Drawing.Point(48, 232)
        Me.rb_0_vI.Name = "rb_0_vI"
        Me.rb_0_vI.Size = New System.Drawing.Size(14, 13)
        Me.rb_0_vI.TabIndex = 14
        Me.rb_0_vI.UseVisualStyleBackColor = False
        '
        'rb_0_vS
        '
        Me.rb_0_vS.AutoSize = True
        Me.rb_0_vS.BackColor = System.Drawing.Color.Transparent
        Me.rb_0_vS.Checked = True
        Me.rb_0_vS.Location = New System.Drawing.Point(48, 215)
        Me.rb_0_vS.Name = "rb_0_vS"
        Me.rb_0_vS.Size = New System.Drawing.Size(14, 13)
        Me.rb_0_vS.TabIndex = 13
        Me.rb_0_vS.TabStop = True
        Me.rb_0_vS.UseVisualStyleBackColor = False
        '
        'c_0_lv
        '
        Me.c_0_lv.Location = New System.Drawing.Point(1, 184)
        Me.c_0_lv.Name = "c_0_lv"
        Me.c_0_lv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_0_lv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, 0)
        Me.c_0_lv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positivo
        Me.c_0_lv.NumValore = 200.0R
        Me.c_0_lv.Size = New System.Drawing.Size(56, 20)
        Me.c_0_lv.TabIndex = 12
        '
        'c_0_lm
        '
        Me.c_0_lm.Location = New System.Drawing.Point(211, 33)
        Me.c_0_lm.Name = "c_0_lm"
        Me.c_0_lm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_0_lm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, 0)
        Me.c_0_lm.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positivo
        Me.c_0_lm.NumValore = 600.0R
        Me.c_0_lm.Size = New System.Drawing.Size(56, 20)
        Me.c_0_lm.TabIndex = 6
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Location = New System.Drawing.Point(24, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(380, 424)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "|               |"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.c_1_0_ter_qu)
        Me.Panel5.Controls.Add(Me.cmb_1_0_ter_tipo)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.c_1_0_ter_phi)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.c_1_0_ter_coe)
        Me.Panel5.Controls.Add(Me.c_1_0_ter_gt)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.c_1_0_ter_gd)
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Controls.Add(Me.c_1_0_ter_su)
        Me.Panel5.Controls.Add(Me.rb_1_vI)
        Me.Panel5.Controls.Add(Me.rb_1_vS)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.c_1_1_ter_qu)
        Me.Panel5.Controls.Add(Me.cmb_1_1_ter_tipo)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.c_1_1_ter_phi)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.c_1_1_ter_coe)
        Me.Panel5.Controls.Add(Me.c_1_1_ter_gt)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.c_1_1_ter_gd)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.c_1_1_ter_su)
        Me.Panel5.Controls.Add(Me.c_1_lv)
        Me.Panel5.Controls.Add(Me.c_1_lm)
        Me.Panel5.Location = New System.Drawing.Point(4, 8)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(370, 406)
        Me.Panel5.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label8.Location = New System.Drawing.Point(194, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 15)
        Me.Label8.TabIndex = 178
        Me.Label8.Text = "f"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(191, 164)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 14)
        Me.Label9.TabIndex = 177
        Me.Label9.Text = "qu ="
        '
        'c_1_0_ter_qu
        '
        Me.c_1_0_ter_qu.BackColor = System.Drawing.Color.Transparent
        Me.c_1_0_ter_qu.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_0_ter_qu.Location = New System.Drawing.Point(222, 161)
        Me.c_1_0_ter_qu.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_0_ter_qu.Name = "c_1_0_ter_qu"
        Me.c_1_0_ter_qu.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Pressione, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_0_ter_qu.NumToolTip = "(resistenza a comp. monoassiale della roccia)"
        Me.c_1_0_ter_qu.NumValore = 250.0R
        Me.c_1_0_ter_qu.Size = New System.Drawing.Size(86, 20)
        Me.c_1_0_ter_qu.TabIndex = 176
        Me.ToolTip1.SetToolTip(Me.c_1_0_ter_qu, "(resistenza a comp. monoassiale della roccia)")
        '
        'cmb_1_0_ter_tipo
        '
        Me.cmb_1_0_ter_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_1_0_ter_tipo.FormattingEnabled = True
        Me.cmb_1_0_ter_tipo.Items.AddRange(New Object() {"coesivo", "non coesivo", "roccia"})
        Me.cmb_1_0_ter_tipo.Location = New System.Drawing.Point(222, 77)
        Me.cmb_1_0_ter_tipo.Name = "cmb_1_0_ter_tipo"
        Me.cmb_1_0_ter_tipo.Size = New System.Drawing.Size(124, 22)
        Me.cmb_1_0_ter_tipo.TabIndex = 165
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(196, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 14)
        Me.Label10.TabIndex = 171
        Me.Label10.Text = "c' ="
        '
        'c_1_0_ter_phi
        '
        Me.c_1_0_ter_phi.BackColor = System.Drawing.Color.Transparent
        Me.c_1_0_ter_phi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_0_ter_phi.Location = New System.Drawing.Point(222, 123)
        Me.c_1_0_ter_phi.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_0_ter_phi.Name = "c_1_0_ter_phi"
        Me.c_1_0_ter_phi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.AngPiani, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_0_ter_phi.NumToolTip = "(angolo di attrito interno)"
        Me.c_1_0_ter_phi.NumValore = 28.0R
        Me.c_1_0_ter_phi.Size = New System.Drawing.Size(45, 20)
        Me.c_1_0_ter_phi.TabIndex = 170
        Me.ToolTip1.SetToolTip(Me.c_1_0_ter_phi, "(angolo di attrito interno)")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(202, 126)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 14)
        Me.Label11.TabIndex = 172
        Me.Label11.Text = "' ="
        '
        'c_1_0_ter_coe
        '
        Me.c_1_0_ter_coe.BackColor = System.Drawing.Color.Transparent
        Me.c_1_0_ter_coe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_0_ter_coe.Location = New System.Drawing.Point(222, 104)
        Me.c_1_0_ter_coe.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_0_ter_coe.Name = "c_1_0_ter_coe"
        Me.c_1_0_ter_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Pressione, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_0_ter_coe.NumToolTip = "(coesione efficace) "
        Me.c_1_0_ter_coe.Size = New System.Drawing.Size(86, 20)
        Me.c_1_0_ter_coe.TabIndex = 169
        Me.ToolTip1.SetToolTip(Me.c_1_0_ter_coe, "(coesione efficace) ")
        '
        'c_1_0_ter_gt
        '
        Me.c_1_0_ter_gt.BackColor = System.Drawing.Color.Transparent
        Me.c_1_0_ter_gt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_0_ter_gt.Location = New System.Drawing.Point(222, 199)
        Me.c_1_0_ter_gt.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_0_ter_gt.Name = "c_1_0_ter_gt"
        Me.c_1_0_ter_gt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.PesoSpecifico, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_0_ter_gt.NumToolTip = "(peso di volume saturo) "
        Me.c_1_0_ter_gt.NumValore = 0.0021R
        Me.c_1_0_ter_gt.Size = New System.Drawing.Size(100, 20)
        Me.c_1_0_ter_gt.TabIndex = 168
        Me.ToolTip1.SetToolTip(Me.c_1_0_ter_gt, "(peso di volume saturo) ")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(191, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 14)
        Me.Label12.TabIndex = 173
        Me.Label12.Text = "Su ="
        '
        'c_1_0_ter_gd
        '
        Me.c_1_0_ter_gd.BackColor = System.Drawing.Color.Transparent
        Me.c_1_0_ter_gd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_0_ter_gd.Location = New System.Drawing.Point(222, 180)
        Me.c_1_0_ter_gd.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_0_ter_gd.Name = "c_1_0_ter_gd"
        Me.c_1_0_ter_gd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.PesoSpecifico, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_0_ter_gd.NumToolTip = "(peso di volume secco) "
        Me.c_1_0_ter_gd.NumValore = 0.00185R
        Me.c_1_0_ter_gd.Size = New System.Drawing.Size(100, 20)
        Me.c_1_0_ter_gd.TabIndex = 167
        Me.ToolTip1.SetToolTip(Me.c_1_0_ter_gd, "(peso di volume secco) ")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(195, 202)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 14)
        Me.Label13.TabIndex = 175
        Me.Label13.Text = "gt ="
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(192, 183)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 14)
        Me.Label14.TabIndex = 174
        Me.Label14.Text = "gd ="
        '
        'c_1_0_ter_su
        '
        Me.c_1_0_ter_su.BackColor = System.Drawing.Color.Transparent
        Me.c_1_0_ter_su.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_0_ter_su.Location = New System.Drawing.Point(222, 142)
        Me.c_1_0_ter_su.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_0_ter_su.Name = "c_1_0_ter_su"
        Me.c_1_0_ter_su.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Pressione, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_0_ter_su.NumToolTip = "(resistenza al taglio non drenata)"
        Me.c_1_0_ter_su.NumValore = 0.08R
        Me.c_1_0_ter_su.Size = New System.Drawing.Size(86, 20)
        Me.c_1_0_ter_su.TabIndex = 166
        Me.ToolTip1.SetToolTip(Me.c_1_0_ter_su, "(resistenza al taglio non drenata)")
        '
        'rb_1_vI
        '
        Me.rb_1_vI.AutoSize = True
        Me.rb_1_vI.BackColor = System.Drawing.Color.Transparent
        Me.rb_1_vI.Location = New System.Drawing.Point(48, 232)
        Me.rb_1_vI.Name = "rb_1_vI"
        Me.rb_1_vI.Size = New System.Drawing.Size(14, 13)
        Me.rb_1_vI.TabIndex = 164
        Me.rb_1_vI.UseVisualStyleBackColor = False
        '
        'rb_1_vS
        '
        Me.rb_1_vS.AutoSize = True
        Me.rb_1_vS.BackColor = System.Drawing.Color.Transparent
        Me.rb_1_vS.Checked = True
        Me.rb_1_vS.Location = New System.Drawing.Point(48, 215)
        Me.rb_1_vS.Name = "rb_1_vS"
        Me.rb_1_vS.Size = New System.Drawing.Size(14, 13)
        Me.rb_1_vS.TabIndex = 163
        Me.rb_1_vS.TabStop = True
        Me.rb_1_vS.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.Location = New System.Drawing.Point(194, 299)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 15)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "f"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(191, 338)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 14)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "qu ="
        '
        'c_1_1_ter_qu
        '
        Me.c_1_1_ter_qu.BackColor = System.Drawing.Color.Transparent
        Me.c_1_1_ter_qu.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_1_ter_qu.Location = New System.Drawing.Point(222, 335)
        Me.c_1_1_ter_qu.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_1_ter_qu.Name = "c_1_1_ter_qu"
        Me.c_1_1_ter_qu.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Pressione, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_1_ter_qu.NumToolTip = "(resistenza a comp. monoassiale della roccia)"
        Me.c_1_1_ter_qu.NumValore = 250.0R
        Me.c_1_1_ter_qu.Size = New System.Drawing.Size(86, 20)
        Me.c_1_1_ter_qu.TabIndex = 145
        Me.ToolTip1.SetToolTip(Me.c_1_1_ter_qu, "(resistenza a comp. monoassiale della roccia)")
        '
        'cmb_1_1_ter_tipo
        '
        Me.cmb_1_1_ter_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_1_1_ter_tipo.FormattingEnabled = True
        Me.cmb_1_1_ter_tipo.Items.AddRange(New Object() {"coesivo", "non coesivo", "roccia"})
        Me.cmb_1_1_ter_tipo.Location = New System.Drawing.Point(222, 251)
        Me.cmb_1_1_ter_tipo.Name = "cmb_1_1_ter_tipo"
        Me.cmb_1_1_ter_tipo.Size = New System.Drawing.Size(124, 22)
        Me.cmb_1_1_ter_tipo.TabIndex = 129
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(196, 281)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 14)
        Me.Label3.TabIndex = 140
        Me.Label3.Text = "c' ="
        '
        'c_1_1_ter_phi
        '
        Me.c_1_1_ter_phi.BackColor = System.Drawing.Color.Transparent
        Me.c_1_1_ter_phi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_1_ter_phi.Location = New System.Drawing.Point(222, 297)
        Me.c_1_1_ter_phi.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_1_ter_phi.Name = "c_1_1_ter_phi"
        Me.c_1_1_ter_phi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.AngPiani, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_1_ter_phi.NumToolTip = "(angolo di attrito interno)"
        Me.c_1_1_ter_phi.NumValore = 30.0R
        Me.c_1_1_ter_phi.Size = New System.Drawing.Size(45, 20)
        Me.c_1_1_ter_phi.TabIndex = 138
        Me.ToolTip1.SetToolTip(Me.c_1_1_ter_phi, "(angolo di attrito interno)")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(202, 300)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 14)
        Me.Label4.TabIndex = 141
        Me.Label4.Text = "' ="
        '
        'c_1_1_ter_coe
        '
        Me.c_1_1_ter_coe.BackColor = System.Drawing.Color.Transparent
        Me.c_1_1_ter_coe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_1_ter_coe.Location = New System.Drawing.Point(222, 278)
        Me.c_1_1_ter_coe.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_1_ter_coe.Name = "c_1_1_ter_coe"
        Me.c_1_1_ter_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Pressione, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_1_ter_coe.NumToolTip = "(coesione efficace) "
        Me.c_1_1_ter_coe.Size = New System.Drawing.Size(86, 20)
        Me.c_1_1_ter_coe.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.c_1_1_ter_coe, "(coesione efficace) ")
        '
        'c_1_1_ter_gt
        '
        Me.c_1_1_ter_gt.BackColor = System.Drawing.Color.Transparent
        Me.c_1_1_ter_gt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_1_ter_gt.Location = New System.Drawing.Point(222, 373)
        Me.c_1_1_ter_gt.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_1_ter_gt.Name = "c_1_1_ter_gt"
        Me.c_1_1_ter_gt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.PesoSpecifico, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_1_ter_gt.NumToolTip = "(peso di volume saturo) "
        Me.c_1_1_ter_gt.NumValore = 0.0021R
        Me.c_1_1_ter_gt.Size = New System.Drawing.Size(100, 20)
        Me.c_1_1_ter_gt.TabIndex = 134
        Me.ToolTip1.SetToolTip(Me.c_1_1_ter_gt, "(peso di volume saturo) ")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(191, 319)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 14)
        Me.Label5.TabIndex = 142
        Me.Label5.Text = "Su ="
        '
        'c_1_1_ter_gd
        '
        Me.c_1_1_ter_gd.BackColor = System.Drawing.Color.Transparent
        Me.c_1_1_ter_gd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_1_ter_gd.Location = New System.Drawing.Point(222, 354)
        Me.c_1_1_ter_gd.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_1_ter_gd.Name = "c_1_1_ter_gd"
        Me.c_1_1_ter_gd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.PesoSpecifico, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_1_ter_gd.NumToolTip = "(peso di volume secco) "
        Me.c_1_1_ter_gd.NumValore = 0.00185R
        Me.c_1_1_ter_gd.Size = New System.Drawing.Size(100, 20)
        Me.c_1_1_ter_gd.TabIndex = 132
        Me.ToolTip1.SetToolTip(Me.c_1_1_ter_gd, "(peso di volume secco) ")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(195, 376)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 14)
        Me.Label6.TabIndex = 144
        Me.Label6.Text = "gt ="
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(192, 357)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 14)
        Me.Label7.TabIndex = 143
        Me.Label7.Text = "gd ="
        '
        'c_1_1_ter_su
        '
        Me.c_1_1_ter_su.BackColor = System.Drawing.Color.Transparent
        Me.c_1_1_ter_su.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_1_1_ter_su.Location = New System.Drawing.Point(222, 316)
        Me.c_1_1_ter_su.Margin = New System.Windows.Forms.Padding(4)
        Me.c_1_1_ter_su.Name = "c_1_1_ter_su"
        Me.c_1_1_ter_su.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Pressione, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_1_ter_su.NumToolTip = "(resistenza al taglio non drenata)"
        Me.c_1_1_ter_su.NumValore = 0.08R
        Me.c_1_1_ter_su.Size = New System.Drawing.Size(86, 20)
        Me.c_1_1_ter_su.TabIndex = 130
        Me.ToolTip1.SetToolTip(Me.c_1_1_ter_su, "(resistenza al taglio non drenata)")
        '
        'c_1_lv
        '
        Me.c_1_lv.Location = New System.Drawing.Point(1, 184)
        Me.c_1_lv.Name = "c_1_lv"
        Me.c_1_lv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_lv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, 0)
        Me.c_1_lv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positivo
        Me.c_1_lv.NumValore = 200.0R
        Me.c_1_lv.Size = New System.Drawing.Size(56, 20)
        Me.c_1_lv.TabIndex = 12
        '
        'c_1_lm
        '
        Me.c_1_lm.Location = New System.Drawing.Point(211, 33)
        Me.c_1_lm.Name = "c_1_lm"
        Me.c_1_lm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.peso, 1.0R)
        Me.c_1_lm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2, 6, -1, 0)
        Me.c_1_lm.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Positivo
        Me.c_1_lm.NumValore = 600.0R
        Me.c_1_lm.Size = New System.Drawing.Size(56, 20)
        Me.c_1_lm.TabIndex = 6
        '
        'MacroGeo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(557, 463)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MacroGeo"
        Me.ShowInTaskbar = False
        Me.Text = "Macro Geotecnica : imposta stratigrafia"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rb_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rb_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents c_0_lv As MideVan.CtrNumero
    Friend WithEvents c_0_lm As MideVan.CtrNumero
    Friend WithEvents rb_0_vI As System.Windows.Forms.RadioButton
    Friend WithEvents rb_0_vS As System.Windows.Forms.RadioButton
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents c_0_ter_qu As MideVan.CtrNumero
    Friend WithEvents cmb_0_ter_tipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents c_0_ter_phi As MideVan.CtrNumero
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents c_0_ter_coe As MideVan.CtrNumero
    Friend WithEvents c_0_ter_gt As MideVan.CtrNumero
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents c_0_ter_gd As MideVan.CtrNumero
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents c_0_ter_su As MideVan.CtrNumero
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_1_1_ter_qu As MideVan.CtrNumero
    Friend WithEvents cmb_1_1_ter_tipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_1_1_ter_phi As MideVan.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_1_1_ter_coe As MideVan.CtrNumero
    Friend WithEvents c_1_1_ter_gt As MideVan.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_1_1_ter_gd As MideVan.CtrNumero
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_1_1_ter_su As MideVan.CtrNumero
    Friend WithEvents c_1_lv As MideVan.CtrNumero
    Friend WithEvents c_1_lm As MideVan.CtrNumero
    Friend WithEvents rb_1_vI As System.Windows.Forms.RadioButton
    Friend WithEvents rb_1_vS As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_1_0_ter_qu As MideVan.CtrNumero
    Friend WithEvents cmb_1_0_ter_tipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_1_0_ter_phi As MideVan.CtrNumero
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents c_1_0_ter_coe As MideVan.CtrNumero
    Friend WithEvents c_1_0_ter_gt As MideVan.CtrNumero
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents c_1_0_ter_gd As MideVan.CtrNumero
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents c_1_0_ter_su As MideVan.CtrNumero
End Class
