<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SismaEC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SismaEC))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.c_rM = New MideVan.CtrNumero()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c_kh_sg = New MideVan.CtrNumero()
        Me.c_kv_sg = New MideVan.CtrNumero()
        Me.rb_3 = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.rb_1 = New System.Windows.Forms.RadioButton()
        Me.rb_2 = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.c_kh = New MideVan.CtrNumero()
        Me.c_kv = New MideVan.CtrNumero()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Cb_sisma_si = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btn_datiGen_annulla = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cb_tipspe = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.c_coetop = New MideVan.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.c_avg = New MideVan.CtrNumero()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.c_desloc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cb_catsot = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_ag = New MideVan.CtrNumero()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.c_rM)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.c_kh_sg)
        Me.Panel4.Controls.Add(Me.c_kv_sg)
        Me.Panel4.Controls.Add(Me.rb_3)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.rb_1)
        Me.Panel4.Controls.Add(Me.rb_2)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.c_kh)
        Me.Panel4.Controls.Add(Me.c_kv)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Location = New System.Drawing.Point(134, 192)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(354, 94)
        Me.Panel4.TabIndex = 190
        '
        'c_rM
        '
        Me.c_rM.BackColor = System.Drawing.Color.White
        Me.c_rM.Enabled = False
        Me.c_rM.Location = New System.Drawing.Point(234, 18)
        Me.c_rM.Name = "c_rM"
        Me.c_rM.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_rM.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -2, 0)
        Me.c_rM.Size = New System.Drawing.Size(54, 20)
        Me.c_rM.TabIndex = 187
        '
        'Label16
        '
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(190, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 14)
        Me.Label16.TabIndex = 188
        Me.Label16.Text = "r ="
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(302, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 12)
        Me.Label11.TabIndex = 186
        Me.Label11.Text = "(pendio)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(243, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 12)
        Me.Label10.TabIndex = 185
        Me.Label10.Text = "(muro)"
        '
        'c_kh_sg
        '
        Me.c_kh_sg.BackColor = System.Drawing.Color.White
        Me.c_kh_sg.Enabled = False
        Me.c_kh_sg.Location = New System.Drawing.Point(294, 39)
        Me.c_kh_sg.Name = "c_kh_sg"
        Me.c_kh_sg.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_kh_sg.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -2, 0)
        Me.c_kh_sg.Size = New System.Drawing.Size(54, 20)
        Me.c_kh_sg.TabIndex = 183
        '
        'c_kv_sg
        '
        Me.c_kv_sg.BackColor = System.Drawing.Color.White
        Me.c_kv_sg.Enabled = False
        Me.c_kv_sg.Location = New System.Drawing.Point(294, 60)
        Me.c_kv_sg.Name = "c_kv_sg"
        Me.c_kv_sg.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_kv_sg.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -2, 0)
        Me.c_kv_sg.Size = New System.Drawing.Size(54, 20)
        Me.c_kv_sg.TabIndex = 184
        '
        'rb_3
        '
        Me.rb_3.AutoSize = True
        Me.rb_3.Location = New System.Drawing.Point(3, 41)
        Me.rb_3.Name = "rb_3"
        Me.rb_3.Size = New System.Drawing.Size(145, 18)
        Me.rb_3.TabIndex = 182
        Me.rb_3.TabStop = True
        Me.rb_3.Text = "solo kh calcolato (kv = 0)"
        Me.rb_3.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Image = CType(resources.GetObject("Label17.Image"), System.Drawing.Image)
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(172, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 14)
        Me.Label17.TabIndex = 181
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rb_1
        '
        Me.rb_1.AutoSize = True
        Me.rb_1.Location = New System.Drawing.Point(3, 20)
        Me.rb_1.Name = "rb_1"
        Me.rb_1.Size = New System.Drawing.Size(101, 18)
        Me.rb_1.TabIndex = 179
        Me.rb_1.TabStop = True
        Me.rb_1.Text = "kh e kv calcolati"
        Me.rb_1.UseVisualStyleBackColor = True
        '
        'rb_2
        '
        Me.rb_2.AutoSize = True
        Me.rb_2.Location = New System.Drawing.Point(3, 62)
        Me.rb_2.Name = "rb_2"
        Me.rb_2.Size = New System.Drawing.Size(106, 18)
        Me.rb_2.TabIndex = 180
        Me.rb_2.TabStop = True
        Me.rb_2.Text = "kh e kv ""manuali"""
        Me.rb_2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(203, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 14)
        Me.Label15.TabIndex = 64
        Me.Label15.Text = "kh ="
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_kh
        '
        Me.c_kh.BackColor = System.Drawing.Color.White
        Me.c_kh.Enabled = False
        Me.c_kh.Location = New System.Drawing.Point(234, 39)
        Me.c_kh.Name = "c_kh"
        Me.c_kh.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_kh.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -2, 0)
        Me.c_kh.Size = New System.Drawing.Size(54, 20)
        Me.c_kh.TabIndex = 63
        '
        'c_kv
        '
        Me.c_kv.BackColor = System.Drawing.Color.White
        Me.c_kv.Enabled = False
        Me.c_kv.Location = New System.Drawing.Point(234, 60)
        Me.c_kv.Name = "c_kv"
        Me.c_kv.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_kv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -2, 0)
        Me.c_kv.Size = New System.Drawing.Size(54, 20)
        Me.c_kv.TabIndex = 65
        '
        'Label14
        '
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(206, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 14)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "kv ="
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(465, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(130, 76)
        Me.Panel2.TabIndex = 182
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(30, 266)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 12)
        Me.Label13.TabIndex = 189
        Me.Label13.Text = "(reimposta il default)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(203, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(143, 14)
        Me.Label12.TabIndex = 188
        Me.Label12.Text = "(Rif.: EN1998-1 e EN1998-5)"
        '
        'Cb_sisma_si
        '
        Me.Cb_sisma_si.AutoSize = True
        Me.Cb_sisma_si.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb_sisma_si.Location = New System.Drawing.Point(13, 7)
        Me.Cb_sisma_si.Name = "Cb_sisma_si"
        Me.Cb_sisma_si.Size = New System.Drawing.Size(92, 18)
        Me.Cb_sisma_si.TabIndex = 187
        Me.Cb_sisma_si.Text = "attiva Sisma"
        Me.Cb_sisma_si.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button1.Location = New System.Drawing.Point(513, 228)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 25)
        Me.Button1.TabIndex = 186
        Me.Button1.Text = "      Conferma"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button3.Location = New System.Drawing.Point(5, 260)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 25)
        Me.Button3.TabIndex = 185
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btn_datiGen_annulla
        '
        Me.btn_datiGen_annulla.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_datiGen_annulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_datiGen_annulla.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_datiGen_annulla.Image = CType(resources.GetObject("btn_datiGen_annulla.Image"), System.Drawing.Image)
        Me.btn_datiGen_annulla.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_datiGen_annulla.Location = New System.Drawing.Point(513, 259)
        Me.btn_datiGen_annulla.Name = "btn_datiGen_annulla"
        Me.btn_datiGen_annulla.Size = New System.Drawing.Size(83, 25)
        Me.btn_datiGen_annulla.TabIndex = 184
        Me.btn_datiGen_annulla.Text = "     Annulla"
        Me.btn_datiGen_annulla.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cb_tipspe)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.c_coetop)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.c_avg)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.c_desloc)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cb_catsot)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.c_ag)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(1, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(595, 160)
        Me.Panel1.TabIndex = 183
        '
        'cb_tipspe
        '
        Me.cb_tipspe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_tipspe.FormattingEnabled = True
        Me.cb_tipspe.Items.AddRange(New Object() {"Tipo 1", "Tipo 2"})
        Me.cb_tipspe.Location = New System.Drawing.Point(131, 3)
        Me.cb_tipspe.Name = "cb_tipspe"
        Me.cb_tipspe.Size = New System.Drawing.Size(135, 22)
        Me.cb_tipspe.TabIndex = 233
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(4, 7)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(113, 14)
        Me.Label22.TabIndex = 234
        Me.Label22.Text = "Tipo di Spettro ="
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(273, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(175, 12)
        Me.Label23.TabIndex = 235
        Me.Label23.Text = "(tipo di spettro (3.2.2.2))"
        '
        'c_coetop
        '
        Me.c_coetop.Location = New System.Drawing.Point(133, 29)
        Me.c_coetop.Name = "c_coetop"
        Me.c_coetop.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_coetop.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -2, 0)
        Me.c_coetop.Size = New System.Drawing.Size(54, 20)
        Me.c_coetop.TabIndex = 232
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(486, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 12)
        Me.Label5.TabIndex = 231
        Me.Label5.Text = "(3.2.2.3))"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(453, 140)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 12)
        Me.Label19.TabIndex = 230
        Me.Label19.Text = "[m/s^2]"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(187, 140)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(258, 12)
        Me.Label20.TabIndex = 229
        Me.Label20.Text = "(accelerazione di progetto del terreno nella direzione verticale"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(4, 138)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(115, 14)
        Me.Label21.TabIndex = 228
        Me.Label21.Text = "avg ="
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_avg
        '
        Me.c_avg.Location = New System.Drawing.Point(130, 135)
        Me.c_avg.Name = "c_avg"
        Me.c_avg.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_avg.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -2, 0)
        Me.c_avg.Size = New System.Drawing.Size(54, 20)
        Me.c_avg.TabIndex = 227
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(4, 85)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(116, 14)
        Me.Label18.TabIndex = 226
        Me.Label18.Text = "Località ="
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_desloc
        '
        Me.c_desloc.Location = New System.Drawing.Point(131, 83)
        Me.c_desloc.Name = "c_desloc"
        Me.c_desloc.Size = New System.Drawing.Size(393, 20)
        Me.c_desloc.TabIndex = 225
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(466, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 12)
        Me.Label9.TabIndex = 221
        Me.Label9.Text = "(3.2.2.2))"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(433, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 220
        Me.Label8.Text = "[m/s^2]"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ampl. Topografica = "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cb_catsot
        '
        Me.cb_catsot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_catsot.FormattingEnabled = True
        Me.cb_catsot.Items.AddRange(New Object() {"cat. sottosuolo A", "cat. sottosuolo B", "cat. sottosuolo C", "cat. sottosuolo D", "cat. sottosuolo E"})
        Me.cb_catsot.Location = New System.Drawing.Point(131, 53)
        Me.cb_catsot.Name = "cb_catsot"
        Me.cb_catsot.Size = New System.Drawing.Size(135, 22)
        Me.cb_catsot.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Cat. Sottosuolo ="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(198, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(260, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "(coefficiente di amplificazione topografica (Appendice A))"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(273, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(175, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "(categoria di sottosuolo (Tab. 3.2 e 3.3))"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(187, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(240, 12)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "(accelerazione di progetto del terreno su terreno di tipo A"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 14)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "ag ="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_ag
        '
        Me.c_ag.Location = New System.Drawing.Point(130, 109)
        Me.c_ag.Name = "c_ag"
        Me.c_ag.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_ag.NumOpzioni = New MideVan.UMis.OpzTestoNumero(CType(0, MideVan.UMis.OpzTestoNumero.MetodoArrotondamento), 2, 6, -2, 0)
        Me.c_ag.Size = New System.Drawing.Size(54, 20)
        Me.c_ag.TabIndex = 54
        '
        'SismaEC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(597, 291)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Cb_sisma_si)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btn_datiGen_annulla)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SismaEC"
        Me.ShowInTaskbar = False
        Me.Text = "Sisma - Metodo EN1998-5 per il calcolo della forza sismica"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents c_rM As MideVan.CtrNumero
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_kh_sg As MideVan.CtrNumero
    Friend WithEvents c_kv_sg As MideVan.CtrNumero
    Friend WithEvents rb_3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents rb_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents c_kh As MideVan.CtrNumero
    Friend WithEvents c_kv As MideVan.CtrNumero
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Cb_sisma_si As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btn_datiGen_annulla As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents c_desloc As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cb_catsot As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_ag As MideVan.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents c_avg As MideVan.CtrNumero
    Friend WithEvents c_coetop As MideVan.CtrNumero
    Friend WithEvents cb_tipspe As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
End Class
