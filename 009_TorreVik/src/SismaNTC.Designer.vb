<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SismaNTC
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
    'Non modificarla tramite l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SismaNTC))
        Me.cb_cattop = New System.Windows.Forms.ComboBox()
        Me.cb_catsot = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.c_fov = New MideVan.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_agv = New MideVan.CtrNumero()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.c_fod = New MideVan.CtrNumero()
        Me.c_agd = New MideVan.CtrNumero()
        Me.c_dessle = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.c_desloc = New System.Windows.Forms.TextBox()
        Me.c_desvno = New System.Windows.Forms.TextBox()
        Me.c_descus = New System.Windows.Forms.TextBox()
        Me.c_desslu = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c_kvv = New MideVan.CtrNumero()
        Me.c_khv = New MideVan.CtrNumero()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btn_datiGen_annulla = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Cb_sisma_si = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rb_1 = New System.Windows.Forms.RadioButton()
        Me.rb_2 = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.c_khd_sg = New MideVan.CtrNumero()
        Me.c_kvd_sg = New MideVan.CtrNumero()
        Me.c_khd = New MideVan.CtrNumero()
        Me.c_kvd = New MideVan.CtrNumero()
        Me.c_khv_sg = New MideVan.CtrNumero()
        Me.c_kvv_sg = New MideVan.CtrNumero()
        Me.rb_3 = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.c_betaSd = New MideVan.CtrNumero()
        Me.c_betaMd = New MideVan.CtrNumero()
        Me.c_betaSv = New MideVan.CtrNumero()
        Me.c_betaMv = New MideVan.CtrNumero()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rbeta_1 = New System.Windows.Forms.RadioButton()
        Me.rbeta_2 = New System.Windows.Forms.RadioButton()
        Me.c_betaRv = New MideVan.CtrNumero()
        Me.c_khv_ri = New MideVan.CtrNumero()
        Me.c_kvv_ri = New MideVan.CtrNumero()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cb_cattop
        '
        Me.cb_cattop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_cattop.FormattingEnabled = True
        Me.cb_cattop.Items.AddRange(New Object() {"categoria T1", "categoria T2", "categoria T3", "categoria T4"})
        Me.cb_cattop.Location = New System.Drawing.Point(133, 4)
        Me.cb_cattop.Name = "cb_cattop"
        Me.cb_cattop.Size = New System.Drawing.Size(135, 22)
        Me.cb_cattop.TabIndex = 0
        '
        'cb_catsot
        '
        Me.cb_catsot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_catsot.FormattingEnabled = True
        Me.cb_catsot.Items.AddRange(New Object() {"cat. sottosuolo A", "cat. sottosuolo B", "cat. sottosuolo C", "cat. sottosuolo D", "cat. sottosuolo E"})
        Me.cb_catsot.Location = New System.Drawing.Point(133, 32)
        Me.cb_catsot.Name = "cb_catsot"
        Me.cb_catsot.Size = New System.Drawing.Size(135, 22)
        Me.cb_catsot.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cat. Topografica = "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(39, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Cat. Sottosuolo = "
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(273, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "(categoria topografica (Tab. 3.2.IV))"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(273, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(175, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "(categoria di sottosuolo (Tab. 3.2.II))"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(103, 111)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 14)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Fo"
        '
        'c_fov
        '
        Me.c_fov.Location = New System.Drawing.Point(506, 109)
        Me.c_fov.Name = "c_fov"
        Me.c_fov.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_fov.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_fov.Size = New System.Drawing.Size(40, 20)
        Me.c_fov.TabIndex = 51
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(139, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(348, 12)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "(valore max del fattore di amplif. dello spettro di accelerazione orizzontale (3.2" & _
            "))"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(139, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 12)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "(accelerazione orizzontale massima al sito"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(103, 137)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 14)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "ag"
        '
        'c_agv
        '
        Me.c_agv.Location = New System.Drawing.Point(506, 135)
        Me.c_agv.Name = "c_agv"
        Me.c_agv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_agv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_agv.Size = New System.Drawing.Size(40, 20)
        Me.c_agv.TabIndex = 54
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.c_fod)
        Me.Panel1.Controls.Add(Me.c_agd)
        Me.Panel1.Controls.Add(Me.c_dessle)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.c_desloc)
        Me.Panel1.Controls.Add(Me.c_desvno)
        Me.Panel1.Controls.Add(Me.c_descus)
        Me.Panel1.Controls.Add(Me.c_desslu)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button25)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cb_cattop)
        Me.Panel1.Controls.Add(Me.cb_catsot)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.c_fov)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.c_agv)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(1, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(595, 160)
        Me.Panel1.TabIndex = 63
        '
        'c_fod
        '
        Me.c_fod.Location = New System.Drawing.Point(544, 109)
        Me.c_fod.Name = "c_fod"
        Me.c_fod.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_fod.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_fod.Size = New System.Drawing.Size(40, 20)
        Me.c_fod.TabIndex = 231
        '
        'c_agd
        '
        Me.c_agd.Location = New System.Drawing.Point(544, 135)
        Me.c_agd.Name = "c_agd"
        Me.c_agd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_agd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_agd.Size = New System.Drawing.Size(40, 20)
        Me.c_agd.TabIndex = 232
        '
        'c_dessle
        '
        Me.c_dessle.Location = New System.Drawing.Point(545, 84)
        Me.c_dessle.Name = "c_dessle"
        Me.c_dessle.ReadOnly = True
        Me.c_dessle.Size = New System.Drawing.Size(40, 20)
        Me.c_dessle.TabIndex = 230
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(427, 87)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 14)
        Me.Label22.TabIndex = 229
        Me.Label22.Text = "Tipo di SL ="
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(260, 87)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 14)
        Me.Label21.TabIndex = 228
        Me.Label21.Text = "Classe d'uso ="
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(103, 87)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 14)
        Me.Label20.TabIndex = 227
        Me.Label20.Text = "Vita nominale ="
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(103, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 14)
        Me.Label18.TabIndex = 226
        Me.Label18.Text = "Località ="
        '
        'c_desloc
        '
        Me.c_desloc.Location = New System.Drawing.Point(192, 59)
        Me.c_desloc.Name = "c_desloc"
        Me.c_desloc.ReadOnly = True
        Me.c_desloc.Size = New System.Drawing.Size(393, 20)
        Me.c_desloc.TabIndex = 225
        '
        'c_desvno
        '
        Me.c_desvno.Location = New System.Drawing.Point(192, 84)
        Me.c_desvno.Name = "c_desvno"
        Me.c_desvno.ReadOnly = True
        Me.c_desvno.Size = New System.Drawing.Size(62, 20)
        Me.c_desvno.TabIndex = 224
        '
        'c_descus
        '
        Me.c_descus.Location = New System.Drawing.Point(348, 84)
        Me.c_descus.Name = "c_descus"
        Me.c_descus.ReadOnly = True
        Me.c_descus.Size = New System.Drawing.Size(62, 20)
        Me.c_descus.TabIndex = 223
        '
        'c_desslu
        '
        Me.c_desslu.Location = New System.Drawing.Point(506, 84)
        Me.c_desslu.Name = "c_desslu"
        Me.c_desslu.ReadOnly = True
        Me.c_desslu.Size = New System.Drawing.Size(40, 20)
        Me.c_desslu.TabIndex = 222
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(358, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 12)
        Me.Label9.TabIndex = 221
        Me.Label9.Text = "(3.2))"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(325, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 220
        Me.Label8.Text = "[m/s^2]"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(13, 121)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 25)
        Me.Button2.TabIndex = 67
        Me.Button2.Text = "C.S.LL.PP."
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.Location = New System.Drawing.Point(13, 96)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(83, 25)
        Me.Button5.TabIndex = 219
        Me.Button5.Text = "   da DW"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(13, 71)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(83, 25)
        Me.Button4.TabIndex = 182
        Me.Button4.Text = "automatico"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button25.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button25.Location = New System.Drawing.Point(430, 18)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(18, 21)
        Me.Button25.TabIndex = 218
        Me.Button25.Text = "?"
        Me.Button25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(196, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 14)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "kv ="
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_kvv
        '
        Me.c_kvv.BackColor = System.Drawing.Color.White
        Me.c_kvv.Enabled = False
        Me.c_kvv.Location = New System.Drawing.Point(224, 42)
        Me.c_kvv.Name = "c_kvv"
        Me.c_kvv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_kvv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_kvv.Size = New System.Drawing.Size(54, 20)
        Me.c_kvv.TabIndex = 65
        '
        'c_khv
        '
        Me.c_khv.BackColor = System.Drawing.Color.White
        Me.c_khv.Enabled = False
        Me.c_khv.Location = New System.Drawing.Point(224, 21)
        Me.c_khv.Name = "c_khv"
        Me.c_khv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_khv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_khv.Size = New System.Drawing.Size(54, 20)
        Me.c_khv.TabIndex = 63
        '
        'Label15
        '
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(193, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 14)
        Me.Label15.TabIndex = 64
        Me.Label15.Text = "kh ="
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button3.Location = New System.Drawing.Point(554, 224)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 25)
        Me.Button3.TabIndex = 172
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btn_datiGen_annulla
        '
        Me.btn_datiGen_annulla.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_datiGen_annulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_datiGen_annulla.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_datiGen_annulla.Image = CType(resources.GetObject("btn_datiGen_annulla.Image"), System.Drawing.Image)
        Me.btn_datiGen_annulla.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_datiGen_annulla.Location = New System.Drawing.Point(513, 290)
        Me.btn_datiGen_annulla.Name = "btn_datiGen_annulla"
        Me.btn_datiGen_annulla.Size = New System.Drawing.Size(83, 25)
        Me.btn_datiGen_annulla.TabIndex = 171
        Me.btn_datiGen_annulla.Text = "     Annulla"
        Me.btn_datiGen_annulla.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button1.Location = New System.Drawing.Point(513, 259)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 25)
        Me.Button1.TabIndex = 173
        Me.Button1.Text = "      Conferma"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Cb_sisma_si
        '
        Me.Cb_sisma_si.AutoSize = True
        Me.Cb_sisma_si.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb_sisma_si.Location = New System.Drawing.Point(13, 7)
        Me.Cb_sisma_si.Name = "Cb_sisma_si"
        Me.Cb_sisma_si.Size = New System.Drawing.Size(92, 18)
        Me.Cb_sisma_si.TabIndex = 174
        Me.Cb_sisma_si.Text = "attiva Sisma"
        Me.Cb_sisma_si.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(203, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(191, 14)
        Me.Label12.TabIndex = 175
        Me.Label12.Text = "(Rif.: Decreto Ministeriale 17/01/2018 )"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(543, 197)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 26)
        Me.Label13.TabIndex = 176
        Me.Label13.Text = "(reimposta" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "il default)"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(465, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(130, 76)
        Me.Panel2.TabIndex = 63
        '
        'rb_1
        '
        Me.rb_1.AutoSize = True
        Me.rb_1.Location = New System.Drawing.Point(3, 6)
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
        Me.rb_2.Location = New System.Drawing.Point(3, 48)
        Me.rb_2.Name = "rb_2"
        Me.rb_2.Size = New System.Drawing.Size(106, 18)
        Me.rb_2.TabIndex = 180
        Me.rb_2.TabStop = True
        Me.rb_2.Text = "kh e kv ""manuali"""
        Me.rb_2.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.c_khv_ri)
        Me.Panel4.Controls.Add(Me.c_kvv_ri)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.c_khd_sg)
        Me.Panel4.Controls.Add(Me.c_kvd_sg)
        Me.Panel4.Controls.Add(Me.c_khd)
        Me.Panel4.Controls.Add(Me.c_kvd)
        Me.Panel4.Controls.Add(Me.c_khv_sg)
        Me.Panel4.Controls.Add(Me.c_kvv_sg)
        Me.Panel4.Controls.Add(Me.rb_3)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.rb_1)
        Me.Panel4.Controls.Add(Me.rb_2)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.c_khv)
        Me.Panel4.Controls.Add(Me.c_kvv)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Location = New System.Drawing.Point(1, 252)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(506, 67)
        Me.Panel4.TabIndex = 181
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(402, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 12)
        Me.Label23.TabIndex = 197
        Me.Label23.Text = "(SLV - pendio - SLD)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(237, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 12)
        Me.Label24.TabIndex = 196
        Me.Label24.Text = "(SLV - muro - SLD)"
        '
        'c_khd_sg
        '
        Me.c_khd_sg.BackColor = System.Drawing.Color.White
        Me.c_khd_sg.Enabled = False
        Me.c_khd_sg.Location = New System.Drawing.Point(445, 21)
        Me.c_khd_sg.Name = "c_khd_sg"
        Me.c_khd_sg.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_khd_sg.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_khd_sg.Size = New System.Drawing.Size(54, 20)
        Me.c_khd_sg.TabIndex = 193
        '
        'c_kvd_sg
        '
        Me.c_kvd_sg.BackColor = System.Drawing.Color.White
        Me.c_kvd_sg.Enabled = False
        Me.c_kvd_sg.Location = New System.Drawing.Point(445, 42)
        Me.c_kvd_sg.Name = "c_kvd_sg"
        Me.c_kvd_sg.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_kvd_sg.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_kvd_sg.Size = New System.Drawing.Size(54, 20)
        Me.c_kvd_sg.TabIndex = 194
        '
        'c_khd
        '
        Me.c_khd.BackColor = System.Drawing.Color.White
        Me.c_khd.Enabled = False
        Me.c_khd.Location = New System.Drawing.Point(276, 21)
        Me.c_khd.Name = "c_khd"
        Me.c_khd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_khd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_khd.Size = New System.Drawing.Size(54, 20)
        Me.c_khd.TabIndex = 190
        '
        'c_kvd
        '
        Me.c_kvd.BackColor = System.Drawing.Color.White
        Me.c_kvd.Enabled = False
        Me.c_kvd.Location = New System.Drawing.Point(276, 42)
        Me.c_kvd.Name = "c_kvd"
        Me.c_kvd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_kvd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_kvd.Size = New System.Drawing.Size(54, 20)
        Me.c_kvd.TabIndex = 191
        '
        'c_khv_sg
        '
        Me.c_khv_sg.BackColor = System.Drawing.Color.White
        Me.c_khv_sg.Enabled = False
        Me.c_khv_sg.Location = New System.Drawing.Point(393, 21)
        Me.c_khv_sg.Name = "c_khv_sg"
        Me.c_khv_sg.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_khv_sg.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_khv_sg.Size = New System.Drawing.Size(54, 20)
        Me.c_khv_sg.TabIndex = 183
        '
        'c_kvv_sg
        '
        Me.c_kvv_sg.BackColor = System.Drawing.Color.White
        Me.c_kvv_sg.Enabled = False
        Me.c_kvv_sg.Location = New System.Drawing.Point(393, 42)
        Me.c_kvv_sg.Name = "c_kvv_sg"
        Me.c_kvv_sg.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_kvv_sg.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_kvv_sg.Size = New System.Drawing.Size(54, 20)
        Me.c_kvv_sg.TabIndex = 184
        '
        'rb_3
        '
        Me.rb_3.AutoSize = True
        Me.rb_3.Location = New System.Drawing.Point(3, 27)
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
        Me.Label17.Location = New System.Drawing.Point(162, 30)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 14)
        Me.Label17.TabIndex = 181
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'c_betaSd
        '
        Me.c_betaSd.BackColor = System.Drawing.Color.White
        Me.c_betaSd.Enabled = False
        Me.c_betaSd.Location = New System.Drawing.Point(445, 21)
        Me.c_betaSd.Name = "c_betaSd"
        Me.c_betaSd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_betaSd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_betaSd.Size = New System.Drawing.Size(54, 20)
        Me.c_betaSd.TabIndex = 195
        '
        'c_betaMd
        '
        Me.c_betaMd.BackColor = System.Drawing.Color.White
        Me.c_betaMd.Enabled = False
        Me.c_betaMd.Location = New System.Drawing.Point(275, 21)
        Me.c_betaMd.Name = "c_betaMd"
        Me.c_betaMd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_betaMd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_betaMd.Size = New System.Drawing.Size(54, 20)
        Me.c_betaMd.TabIndex = 192
        '
        'c_betaSv
        '
        Me.c_betaSv.BackColor = System.Drawing.Color.White
        Me.c_betaSv.Enabled = False
        Me.c_betaSv.Location = New System.Drawing.Point(393, 21)
        Me.c_betaSv.Name = "c_betaSv"
        Me.c_betaSv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_betaSv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_betaSv.Size = New System.Drawing.Size(54, 20)
        Me.c_betaSv.TabIndex = 189
        '
        'c_betaMv
        '
        Me.c_betaMv.BackColor = System.Drawing.Color.White
        Me.c_betaMv.Enabled = False
        Me.c_betaMv.Location = New System.Drawing.Point(223, 21)
        Me.c_betaMv.Name = "c_betaMv"
        Me.c_betaMv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_betaMv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_betaMv.Size = New System.Drawing.Size(54, 20)
        Me.c_betaMv.TabIndex = 187
        '
        'Label16
        '
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(177, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 14)
        Me.Label16.TabIndex = 188
        Me.Label16.Text = "beta ="
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(400, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 12)
        Me.Label11.TabIndex = 186
        Me.Label11.Text = "(SLV - pendio - SLD)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(235, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 12)
        Me.Label10.TabIndex = 185
        Me.Label10.Text = "(SLV - muro - SLD)"
        '
        'Label25
        '
        Me.Label25.Image = CType(resources.GetObject("Label25.Image"), System.Drawing.Image)
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.Location = New System.Drawing.Point(161, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 14)
        Me.Label25.TabIndex = 198
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.c_betaRv)
        Me.Panel3.Controls.Add(Me.c_betaMd)
        Me.Panel3.Controls.Add(Me.rbeta_1)
        Me.Panel3.Controls.Add(Me.rbeta_2)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.c_betaSd)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.c_betaMv)
        Me.Panel3.Controls.Add(Me.c_betaSv)
        Me.Panel3.Location = New System.Drawing.Point(1, 197)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(506, 49)
        Me.Panel3.TabIndex = 182
        '
        'rbeta_1
        '
        Me.rbeta_1.AutoSize = True
        Me.rbeta_1.Location = New System.Drawing.Point(4, 4)
        Me.rbeta_1.Name = "rbeta_1"
        Me.rbeta_1.Size = New System.Drawing.Size(178, 18)
        Me.rbeta_1.TabIndex = 199
        Me.rbeta_1.TabStop = True
        Me.rbeta_1.Text = "beta calcolati (7.11.4 e 7.11.6.2)"
        Me.rbeta_1.UseVisualStyleBackColor = True
        '
        'rbeta_2
        '
        Me.rbeta_2.AutoSize = True
        Me.rbeta_2.Location = New System.Drawing.Point(4, 28)
        Me.rbeta_2.Name = "rbeta_2"
        Me.rbeta_2.Size = New System.Drawing.Size(93, 18)
        Me.rbeta_2.TabIndex = 200
        Me.rbeta_2.TabStop = True
        Me.rbeta_2.Text = "beta ""manuali"""
        Me.rbeta_2.UseVisualStyleBackColor = True
        '
        'c_betaRv
        '
        Me.c_betaRv.BackColor = System.Drawing.Color.White
        Me.c_betaRv.Enabled = False
        Me.c_betaRv.Location = New System.Drawing.Point(334, 21)
        Me.c_betaRv.Name = "c_betaRv"
        Me.c_betaRv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_betaRv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_betaRv.Size = New System.Drawing.Size(54, 20)
        Me.c_betaRv.TabIndex = 201
        '
        'c_khv_ri
        '
        Me.c_khv_ri.BackColor = System.Drawing.Color.White
        Me.c_khv_ri.Enabled = False
        Me.c_khv_ri.Location = New System.Drawing.Point(334, 21)
        Me.c_khv_ri.Name = "c_khv_ri"
        Me.c_khv_ri.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_khv_ri.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_khv_ri.Size = New System.Drawing.Size(54, 20)
        Me.c_khv_ri.TabIndex = 198
        '
        'c_kvv_ri
        '
        Me.c_kvv_ri.BackColor = System.Drawing.Color.White
        Me.c_kvv_ri.Enabled = False
        Me.c_kvv_ri.Location = New System.Drawing.Point(334, 43)
        Me.c_kvv_ri.Name = "c_kvv_ri"
        Me.c_kvv_ri.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_kvv_ri.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Commerciale, 2, 6, -2, 0)
        Me.c_kvv_ri.Size = New System.Drawing.Size(54, 20)
        Me.c_kvv_ri.TabIndex = 199
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(330, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 12)
        Me.Label26.TabIndex = 202
        Me.Label26.Text = "(ribaltamento)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(330, 5)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(62, 12)
        Me.Label27.TabIndex = 203
        Me.Label27.Text = "(ribaltamento)"
        '
        'SismaNTC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(597, 323)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Cb_sisma_si)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btn_datiGen_annulla)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SismaNTC"
        Me.ShowInTaskbar = False
        Me.Text = "Sisma - Metodo NTC 18 per il calcolo della forza sismica"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cb_cattop As System.Windows.Forms.ComboBox
    Friend WithEvents cb_catsot As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents c_fov As MideVan.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_agv As MideVan.CtrNumero
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btn_datiGen_annulla As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Cb_sisma_si As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents c_kvv As MideVan.CtrNumero
    Friend WithEvents c_khv As MideVan.CtrNumero
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents rb_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rb_3 As System.Windows.Forms.RadioButton
    Friend WithEvents c_khv_sg As MideVan.CtrNumero
    Friend WithEvents c_kvv_sg As MideVan.CtrNumero
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_betaSv As MideVan.CtrNumero
    Friend WithEvents c_betaMv As MideVan.CtrNumero
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents c_desslu As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents c_desloc As System.Windows.Forms.TextBox
    Friend WithEvents c_desvno As System.Windows.Forms.TextBox
    Friend WithEvents c_descus As System.Windows.Forms.TextBox
    Friend WithEvents c_dessle As System.Windows.Forms.TextBox
    Friend WithEvents c_betaSd As MideVan.CtrNumero
    Friend WithEvents c_khd_sg As MideVan.CtrNumero
    Friend WithEvents c_kvd_sg As MideVan.CtrNumero
    Friend WithEvents c_betaMd As MideVan.CtrNumero
    Friend WithEvents c_khd As MideVan.CtrNumero
    Friend WithEvents c_kvd As MideVan.CtrNumero
    Friend WithEvents c_fod As MideVan.CtrNumero
    Friend WithEvents c_agd As MideVan.CtrNumero
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rbeta_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbeta_2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents c_khv_ri As MideVan.CtrNumero
    Friend WithEvents c_kvv_ri As MideVan.CtrNumero
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents c_betaRv As MideVan.CtrNumero
End Class
