<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menu_Ferro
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Menu_Ferro))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.c_ferro = New MideVan.CtrNumero
        Me.c_lung = New MideVan.CtrNumero
        Me.c_phi = New MideVan.CtrNumero
        Me.c_numfer = New MideVan.CtrNumero
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_desc = New System.Windows.Forms.TextBox
        Me.txt_tipo = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.c_distEsplX = New MideVan.CtrNumero
        Me.Label180 = New System.Windows.Forms.Label
        Me.CtrGri_VerFer = New MideVan.CtrGriStringhe
        Me.bt_agg = New System.Windows.Forms.Button
        Me.Label178 = New System.Windows.Forms.Label
        Me.bt_elim = New System.Windows.Forms.Button
        Me.p_max = New System.Windows.Forms.Panel
        Me.p_min = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.p_f_piu = New System.Windows.Forms.Panel
        Me.p_f_meno = New System.Windows.Forms.Panel
        Me.p_maxtot = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.c_distEsplZ = New MideVan.CtrNumero
        Me.rb_rg1_0 = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.rb_rg1_1 = New System.Windows.Forms.RadioButton
        Me.rb_rg1_2 = New System.Windows.Forms.RadioButton
        Me.rb_rg2_2 = New System.Windows.Forms.RadioButton
        Me.rb_rg2_1 = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.rb_rg2_0 = New System.Windows.Forms.RadioButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.c_Xfin = New MideVan.CtrNumero
        Me.Label12 = New System.Windows.Forms.Label
        Me.c_Yfin = New MideVan.CtrNumero
        Me.Label13 = New System.Windows.Forms.Label
        Me.c_Zfin = New MideVan.CtrNumero
        Me.c_gruppo = New MideVan.CtrNumero
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cb_contin = New System.Windows.Forms.CheckBox
        Me.cb_attcontrolli = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(26, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ferro:"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(19, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "n° ferri:"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "diametro:"
        'c_ferro
        Me.c_ferro.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.c_ferro.Enabled = False
        Me.c_ferro.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ferro.ForeColor = System.Drawing.Color.Black
        Me.c_ferro.Location = New System.Drawing.Point(64, 8)
        Me.c_ferro.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ferro.Name = "c_ferro"
        Me.c_ferro.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuno, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_ferro.Size = New System.Drawing.Size(26, 20)
        Me.c_ferro.TabIndex = 56
        'c_lung
        Me.c_lung.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.c_lung.Enabled = False
        Me.c_lung.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_lung.ForeColor = System.Drawing.Color.Black
        Me.c_lung.Location = New System.Drawing.Point(64, 122)
        Me.c_lung.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_lung.Name = "c_lung"
        Me.c_lung.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_lung.Size = New System.Drawing.Size(59, 20)
        Me.c_lung.TabIndex = 57
        'c_phi
        Me.c_phi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_phi.ForeColor = System.Drawing.Color.Black
        Me.c_phi.Location = New System.Drawing.Point(64, 65)
        Me.c_phi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_phi.Name = "c_phi"
        Me.c_phi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_phi.NumIndiceUnita = 2
        Me.c_phi.Size = New System.Drawing.Size(63, 20)
        Me.c_phi.TabIndex = 58
        'c_numfer
        Me.c_numfer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_numfer.ForeColor = System.Drawing.Color.Black
        Me.c_numfer.Location = New System.Drawing.Point(64, 46)
        Me.c_numfer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_numfer.Name = "c_numfer"
        Me.c_numfer.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuno, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_numfer.Size = New System.Drawing.Size(40, 20)
        Me.c_numfer.TabIndex = 59
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(2, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 14)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "lunghezza:"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(1, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 14)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "descrizione:"
        'txt_desc
        Me.txt_desc.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_desc.Location = New System.Drawing.Point(5, 162)
        Me.txt_desc.Multiline = True
        Me.txt_desc.Name = "txt_desc"
        Me.txt_desc.Size = New System.Drawing.Size(122, 31)
        Me.txt_desc.TabIndex = 62
        'txt_tipo
        Me.txt_tipo.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txt_tipo.Enabled = False
        Me.txt_tipo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tipo.Location = New System.Drawing.Point(5, 208)
        Me.txt_tipo.Multiline = True
        Me.txt_tipo.Name = "txt_tipo"
        Me.txt_tipo.Size = New System.Drawing.Size(122, 20)
        Me.txt_tipo.TabIndex = 64
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(1, 193)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 14)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "tipo:"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(2, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 14)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "dis.X espl.:"
        'c_distEsplX
        Me.c_distEsplX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_distEsplX.ForeColor = System.Drawing.Color.Black
        Me.c_distEsplX.Location = New System.Drawing.Point(64, 84)
        Me.c_distEsplX.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_distEsplX.Name = "c_distEsplX"
        Me.c_distEsplX.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_distEsplX.Size = New System.Drawing.Size(59, 20)
        Me.c_distEsplX.TabIndex = 65
        'Label180
        Me.Label180.AutoSize = True
        Me.Label180.BackColor = System.Drawing.Color.Transparent
        Me.Label180.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.Location = New System.Drawing.Point(139, 3)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(114, 14)
        Me.Label180.TabIndex = 87
        Me.Label180.Text = "vertici forma ferro :"
        'CtrGri_VerFer
        Me.CtrGri_VerFer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtrGri_VerFer.AutoScroll = True
        Me.CtrGri_VerFer.AutoScrollMinSize = New System.Drawing.Size(121, 61)
        Me.CtrGri_VerFer.BackColor = System.Drawing.SystemColors.Window
        Me.CtrGri_VerFer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrGri_VerFer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrGri_VerFer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtrGri_VerFer.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.NumeroRiga_NumeroColonna
        Me.CtrGri_VerFer.GriTitoloColLar = 20
        Me.CtrGri_VerFer.GriTitoloColonne.Add(New MideVan.CtrGriStringhe.TabColonna("X", "", System.Drawing.SystemColors.ControlText, System.Drawing.Color.LightCyan, 50, 50, False, False, False, MideVan.CtrGriStringhe.TabTipoDato.Numero, New String(-1) {}, New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluto, 1), 0, New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ConVirgola, 2, 6, -1, 0), 0, New MideVan.CtrGriStringhe.OpzDecimale(0, New Decimal(New Integer() {-2147483648, 0, 0, -2147483648}), New Decimal(New Integer() {2147483647, 0, 0, 0}), New Decimal(New Integer() {1, 0, 0, 0}))))
        Me.CtrGri_VerFer.GriTitoloColonne.Add(New MideVan.CtrGriStringhe.TabColonna("Z", "", System.Drawing.SystemColors.ControlText, System.Drawing.Color.LightCyan, 50, 50, False, False, False, MideVan.CtrGriStringhe.TabTipoDato.Numero, New String(-1) {}, New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluto, 1), 0, New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Automatico, 2, 6, -1, 0), 0, New MideVan.CtrGriStringhe.OpzDecimale(0, New Decimal(New Integer() {-2147483648, 0, 0, -2147483648}), New Decimal(New Integer() {2147483647, 0, 0, 0}), New Decimal(New Integer() {1, 0, 0, 0}))))
        Me.CtrGri_VerFer.GriTitoloRighe.Add(New MideVan.CtrGriStringhe.TabRiga("1", "", System.Drawing.SystemColors.ControlText, System.Drawing.SystemColors.Control, 20, False, False, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.Window))
        Me.CtrGri_VerFer.GriTitoloRighe.Add(New MideVan.CtrGriStringhe.TabRiga("2", "", System.Drawing.SystemColors.ControlText, System.Drawing.SystemColors.Control, 20, False, False, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.Window))
        Me.CtrGri_VerFer.Location = New System.Drawing.Point(138, 24)
        Me.CtrGri_VerFer.Name = "CtrGri_VerFer"
        Me.CtrGri_VerFer.Size = New System.Drawing.Size(199, 171)
        Me.CtrGri_VerFer.TabIndex = 86
        'bt_agg
        Me.bt_agg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_agg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_agg.Image = CType(resources.GetObject("bt_agg.Image"), System.Drawing.Image)
        Me.bt_agg.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_agg.Location = New System.Drawing.Point(138, 203)
        Me.bt_agg.Name = "bt_agg"
        Me.bt_agg.Size = New System.Drawing.Size(25, 25)
        Me.bt_agg.TabIndex = 88
        Me.bt_agg.UseVisualStyleBackColor = False
        'Label178
        Me.Label178.AutoSize = True
        Me.Label178.BackColor = System.Drawing.Color.Transparent
        Me.Label178.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(194, 202)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(77, 24)
        Me.Label178.TabIndex = 90
        Me.Label178.Text = "(aggiungi/elimina " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vertici ferro)"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'bt_elim
        Me.bt_elim.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_elim.Image = CType(resources.GetObject("bt_elim.Image"), System.Drawing.Image)
        Me.bt_elim.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_elim.Location = New System.Drawing.Point(163, 203)
        Me.bt_elim.Name = "bt_elim"
        Me.bt_elim.Size = New System.Drawing.Size(25, 25)
        Me.bt_elim.TabIndex = 89
        Me.bt_elim.UseVisualStyleBackColor = False
        'p_max
        Me.p_max.BackColor = System.Drawing.Color.Transparent
        Me.p_max.BackgroundImage = CType(resources.GetObject("p_max.BackgroundImage"), System.Drawing.Image)
        Me.p_max.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.p_max.Location = New System.Drawing.Point(112, 8)
        Me.p_max.Name = "p_max"
        Me.p_max.Size = New System.Drawing.Size(15, 15)
        Me.p_max.TabIndex = 91
        Me.ToolTip1.SetToolTip(Me.p_max, "coordinate vertici ferro -->")
        Me.p_max.Visible = False
        'p_min
        Me.p_min.BackColor = System.Drawing.Color.Transparent
        Me.p_min.BackgroundImage = CType(resources.GetObject("p_min.BackgroundImage"), System.Drawing.Image)
        Me.p_min.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.p_min.Location = New System.Drawing.Point(112, 8)
        Me.p_min.Name = "p_min"
        Me.p_min.Size = New System.Drawing.Size(15, 15)
        Me.p_min.TabIndex = 92
        Me.p_min.Visible = False
        'p_f_piu
        Me.p_f_piu.BackColor = System.Drawing.Color.Transparent
        Me.p_f_piu.BackgroundImage = CType(resources.GetObject("p_f_piu.BackgroundImage"), System.Drawing.Image)
        Me.p_f_piu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.p_f_piu.Location = New System.Drawing.Point(88, 8)
        Me.p_f_piu.Name = "p_f_piu"
        Me.p_f_piu.Size = New System.Drawing.Size(18, 10)
        Me.p_f_piu.TabIndex = 115
        Me.ToolTip1.SetToolTip(Me.p_f_piu, "ferro successivo")
        'p_f_meno
        Me.p_f_meno.BackColor = System.Drawing.Color.Transparent
        Me.p_f_meno.BackgroundImage = CType(resources.GetObject("p_f_meno.BackgroundImage"), System.Drawing.Image)
        Me.p_f_meno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.p_f_meno.Location = New System.Drawing.Point(88, 18)
        Me.p_f_meno.Name = "p_f_meno"
        Me.p_f_meno.Size = New System.Drawing.Size(18, 10)
        Me.p_f_meno.TabIndex = 116
        Me.ToolTip1.SetToolTip(Me.p_f_meno, "ferro precedente")
        'p_maxtot
        Me.p_maxtot.BackColor = System.Drawing.Color.Transparent
        Me.p_maxtot.BackgroundImage = CType(resources.GetObject("p_maxtot.BackgroundImage"), System.Drawing.Image)
        Me.p_maxtot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.p_maxtot.Location = New System.Drawing.Point(2, 7)
        Me.p_maxtot.Name = "p_maxtot"
        Me.p_maxtot.Size = New System.Drawing.Size(15, 15)
        Me.p_maxtot.TabIndex = 93
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(2, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 14)
        Me.Label8.TabIndex = 95
        Me.Label8.Text = "dis.Z espl.:"
        'c_distEsplZ
        Me.c_distEsplZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_distEsplZ.ForeColor = System.Drawing.Color.Black
        Me.c_distEsplZ.Location = New System.Drawing.Point(64, 103)
        Me.c_distEsplZ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_distEsplZ.Name = "c_distEsplZ"
        Me.c_distEsplZ.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_distEsplZ.Size = New System.Drawing.Size(59, 20)
        Me.c_distEsplZ.TabIndex = 94
        'rb_rg1_0
        Me.rb_rg1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rb_rg1_0.Location = New System.Drawing.Point(4, 3)
        Me.rb_rg1_0.Name = "rb_rg1_0"
        Me.rb_rg1_0.Size = New System.Drawing.Size(145, 18)
        Me.rb_rg1_0.TabIndex = 96
        Me.rb_rg1_0.TabStop = True
        Me.rb_rg1_0.Text = "sul bordo"
        Me.rb_rg1_0.UseVisualStyleBackColor = False
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(3, 241)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 14)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = """regola"" primo ferro:"
        'rb_rg1_1
        Me.rb_rg1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rb_rg1_1.Location = New System.Drawing.Point(4, 18)
        Me.rb_rg1_1.Name = "rb_rg1_1"
        Me.rb_rg1_1.Size = New System.Drawing.Size(145, 18)
        Me.rb_rg1_1.TabIndex = 98
        Me.rb_rg1_1.TabStop = True
        Me.rb_rg1_1.Text = "dopo un passo intero"
        Me.rb_rg1_1.UseVisualStyleBackColor = False
        'rb_rg1_2
        Me.rb_rg1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rb_rg1_2.Location = New System.Drawing.Point(4, 33)
        Me.rb_rg1_2.Name = "rb_rg1_2"
        Me.rb_rg1_2.Size = New System.Drawing.Size(145, 18)
        Me.rb_rg1_2.TabIndex = 99
        Me.rb_rg1_2.TabStop = True
        Me.rb_rg1_2.Text = "dopo mezzo passo"
        Me.rb_rg1_2.UseVisualStyleBackColor = False
        'rb_rg2_2
        Me.rb_rg2_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rb_rg2_2.Location = New System.Drawing.Point(10, 33)
        Me.rb_rg2_2.Name = "rb_rg2_2"
        Me.rb_rg2_2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rb_rg2_2.Size = New System.Drawing.Size(145, 18)
        Me.rb_rg2_2.TabIndex = 103
        Me.rb_rg2_2.TabStop = True
        Me.rb_rg2_2.Text = "prima di mezzo passo"
        Me.rb_rg2_2.UseVisualStyleBackColor = False
        'rb_rg2_1
        Me.rb_rg2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rb_rg2_1.Location = New System.Drawing.Point(10, 18)
        Me.rb_rg2_1.Name = "rb_rg2_1"
        Me.rb_rg2_1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rb_rg2_1.Size = New System.Drawing.Size(145, 18)
        Me.rb_rg2_1.TabIndex = 102
        Me.rb_rg2_1.TabStop = True
        Me.rb_rg2_1.Text = "prima di un passo intero"
        Me.rb_rg2_1.UseVisualStyleBackColor = False
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(219, 241)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 14)
        Me.Label10.TabIndex = 101
        Me.Label10.Text = """regola"" ultimo ferro:"
        'rb_rg2_0
        Me.rb_rg2_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rb_rg2_0.Location = New System.Drawing.Point(10, 3)
        Me.rb_rg2_0.Name = "rb_rg2_0"
        Me.rb_rg2_0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rb_rg2_0.Size = New System.Drawing.Size(145, 18)
        Me.rb_rg2_0.TabIndex = 100
        Me.rb_rg2_0.TabStop = True
        Me.rb_rg2_0.Text = "sul bordo"
        Me.rb_rg2_0.UseVisualStyleBackColor = False
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(229, 318)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 14)
        Me.Label11.TabIndex = 105
        Me.Label11.Text = "X fin:"
        'c_Xfin
        Me.c_Xfin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_Xfin.ForeColor = System.Drawing.Color.Black
        Me.c_Xfin.Location = New System.Drawing.Point(263, 315)
        Me.c_Xfin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_Xfin.Name = "c_Xfin"
        Me.c_Xfin.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_Xfin.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Verde
        Me.c_Xfin.Size = New System.Drawing.Size(59, 20)
        Me.c_Xfin.TabIndex = 104
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(228, 337)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 14)
        Me.Label12.TabIndex = 107
        Me.Label12.Text = "Y fin:"
        'c_Yfin
        Me.c_Yfin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_Yfin.ForeColor = System.Drawing.Color.Black
        Me.c_Yfin.Location = New System.Drawing.Point(263, 334)
        Me.c_Yfin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_Yfin.Name = "c_Yfin"
        Me.c_Yfin.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_Yfin.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Verde
        Me.c_Yfin.Size = New System.Drawing.Size(59, 20)
        Me.c_Yfin.TabIndex = 106
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(229, 356)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 14)
        Me.Label13.TabIndex = 109
        Me.Label13.Text = "Z fin:"
        'c_Zfin
        Me.c_Zfin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_Zfin.ForeColor = System.Drawing.Color.Black
        Me.c_Zfin.Location = New System.Drawing.Point(263, 353)
        Me.c_Zfin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_Zfin.Name = "c_Zfin"
        Me.c_Zfin.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_Zfin.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Verde
        Me.c_Zfin.Size = New System.Drawing.Size(59, 20)
        Me.c_Zfin.TabIndex = 108
        'c_gruppo
        Me.c_gruppo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gruppo.ForeColor = System.Drawing.Color.Black
        Me.c_gruppo.Location = New System.Drawing.Point(64, 27)
        Me.c_gruppo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_gruppo.Name = "c_gruppo"
        Me.c_gruppo.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuno, MideVan.UMis.TipoDimensione.Assoluto, 1)
        Me.c_gruppo.Size = New System.Drawing.Size(40, 20)
        Me.c_gruppo.TabIndex = 111
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(18, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 14)
        Me.Label14.TabIndex = 110
        Me.Label14.Text = "gruppo:"
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.rb_rg1_2)
        Me.Panel1.Controls.Add(Me.rb_rg1_1)
        Me.Panel1.Controls.Add(Me.rb_rg1_0)
        Me.Panel1.Location = New System.Drawing.Point(6, 256)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(157, 58)
        Me.Panel1.TabIndex = 112
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.rb_rg2_2)
        Me.Panel2.Controls.Add(Me.rb_rg2_1)
        Me.Panel2.Controls.Add(Me.rb_rg2_0)
        Me.Panel2.Location = New System.Drawing.Point(168, 256)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(157, 58)
        Me.Panel2.TabIndex = 113
        'cb_contin
        Me.cb_contin.AutoSize = True
        Me.cb_contin.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cb_contin.Location = New System.Drawing.Point(8, 322)
        Me.cb_contin.Name = "cb_contin"
        Me.cb_contin.Size = New System.Drawing.Size(196, 32)
        Me.cb_contin.TabIndex = 104
        Me.cb_contin.Text = "ferro indefinitamente continuo " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a destra e sinistra (" & _
            "ferro passante)"
        Me.cb_contin.UseVisualStyleBackColor = False
        'cb_attcontrolli
        Me.cb_attcontrolli.AutoSize = True
        Me.cb_attcontrolli.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.cb_attcontrolli.Location = New System.Drawing.Point(8, 360)
        Me.cb_attcontrolli.Name = "cb_attcontrolli"
        Me.cb_attcontrolli.Size = New System.Drawing.Size(94, 18)
        Me.cb_attcontrolli.TabIndex = 114
        Me.cb_attcontrolli.Text = "Attiva controlli"
        Me.cb_attcontrolli.UseVisualStyleBackColor = False
        'Menu_Ferro
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(349, 381)
        Me.Controls.Add(Me.c_ferro)
        Me.Controls.Add(Me.cb_attcontrolli)
        Me.Controls.Add(Me.cb_contin)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.c_gruppo)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.c_Zfin)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.c_Yfin)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.c_Xfin)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.c_distEsplZ)
        Me.Controls.Add(Me.p_maxtot)
        Me.Controls.Add(Me.p_min)
        Me.Controls.Add(Me.p_max)
        Me.Controls.Add(Me.Label180)
        Me.Controls.Add(Me.CtrGri_VerFer)
        Me.Controls.Add(Me.bt_agg)
        Me.Controls.Add(Me.Label178)
        Me.Controls.Add(Me.bt_elim)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.c_distEsplX)
        Me.Controls.Add(Me.txt_tipo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_desc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_numfer)
        Me.Controls.Add(Me.c_phi)
        Me.Controls.Add(Me.c_lung)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.p_f_piu)
        Me.Controls.Add(Me.p_f_meno)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Menu_Ferro"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Menu Forma Ferro"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_ferro As MideVan.CtrNumero
    Friend WithEvents c_lung As MideVan.CtrNumero
    Friend WithEvents c_phi As MideVan.CtrNumero
    Friend WithEvents c_numfer As MideVan.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_desc As System.Windows.Forms.TextBox
    Friend WithEvents txt_tipo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_distEsplX As MideVan.CtrNumero
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents CtrGri_VerFer As MideVan.CtrGriStringhe
    Friend WithEvents bt_agg As System.Windows.Forms.Button
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents bt_elim As System.Windows.Forms.Button
    Friend WithEvents p_max As System.Windows.Forms.Panel
    Friend WithEvents p_min As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents p_maxtot As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_distEsplZ As MideVan.CtrNumero
    Friend WithEvents rb_rg1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rb_rg1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_rg1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_rg2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_rg2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rb_rg2_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents c_Xfin As MideVan.CtrNumero
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents c_Yfin As MideVan.CtrNumero
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents c_Zfin As MideVan.CtrNumero
    Friend WithEvents c_gruppo As MideVan.CtrNumero
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cb_contin As System.Windows.Forms.CheckBox
    Friend WithEvents cb_attcontrolli As System.Windows.Forms.CheckBox
    Friend WithEvents p_f_piu As System.Windows.Forms.Panel
    Friend WithEvents p_f_meno As System.Windows.Forms.Panel
End Class
