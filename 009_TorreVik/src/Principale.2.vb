Imports MideVan.UMis
Imports System.Drawing.Drawing2D
Imports MideVan
Imports IS_MideVanBase.Editor
Imports IS_MideVanBase.Disegno.AutoCAD_04

Partial Public Class Principale

    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form. 
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'Label86
        '
        Me.Label86.Size = New System.Drawing.Size(98, 12)
        Me.Label86.TabIndex = 127
        Me.Label86.Text = "(tipo terreno zona 1)"
        '
        'cmb_str_zona2
        '
        Me.cmb_str_zona2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_str_zona2.FormattingEnabled = True
        Me.cmb_str_zona2.Location = New System.Drawing.Point(65, 47)
        Me.cmb_str_zona2.Name = "cmb_str_zona2"
        Me.cmb_str_zona2.Size = New System.Drawing.Size(130, 22)
        Me.cmb_str_zona2.TabIndex = 125
        '
        'cmb_str_zona1
        '
        Me.cmb_str_zona1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_str_zona1.FormattingEnabled = True
        Me.cmb_str_zona1.Location = New System.Drawing.Point(65, 24)
        Me.cmb_str_zona1.Name = "cmb_str_zona1"
        Me.cmb_str_zona1.Size = New System.Drawing.Size(130, 22)
        Me.cmb_str_zona1.TabIndex = 124
        '
        'cb_str_zona2
        '
        Me.cb_str_zona2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_str_zona2.Location = New System.Drawing.Point(4, 49)
        Me.cb_str_zona2.Name = "cb_str_zona2"
        Me.cb_str_zona2.Size = New System.Drawing.Size(79, 18)
        Me.cb_str_zona2.TabIndex = 55
        Me.cb_str_zona2.Text = "Zona 2"
        Me.cb_str_zona2.UseVisualStyleBackColor = True
        '
        'cb_str_zona1
        '
        Me.cb_str_zona1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_str_zona1.Location = New System.Drawing.Point(4, 26)
        Me.cb_str_zona1.Name = "cb_str_zona1"
        Me.cb_str_zona1.Size = New System.Drawing.Size(79, 18)
        Me.cb_str_zona1.TabIndex = 54
        Me.cb_str_zona1.Text = "Zona 1"
        Me.cb_str_zona1.UseVisualStyleBackColor = True
        '
        'CtrPanTendinaTer_falda
        '
        Me.CtrPanTendinaTer_falda.BackColor = System.Drawing.Color.White
        Me.CtrPanTendinaTer_falda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendinaTer_falda.Controls.Add(Me.cb_falda_attiva)
        Me.CtrPanTendinaTer_falda.Controls.Add(Me.p_falda)
        Me.CtrPanTendinaTer_falda.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendinaTer_falda.Location = New System.Drawing.Point(3, 422)
        Me.CtrPanTendinaTer_falda.Name = "CtrPanTendinaTer_falda"
        Me.CtrPanTendinaTer_falda.PanColoreSfondo0 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CtrPanTendinaTer_falda.PanColoreSfondo1 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CtrPanTendinaTer_falda.PanColoreSfondoTitolo0 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CtrPanTendinaTer_falda.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CtrPanTendinaTer_falda.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendinaTer_falda.PanImmagine = Nothing
        Me.CtrPanTendinaTer_falda.PanTitolo = "  Falda"
        Me.CtrPanTendinaTer_falda.Size = New System.Drawing.Size(318, 131)
        Me.CtrPanTendinaTer_falda.TabIndex = 2
        '
        'cb_falda_attiva
        '
        Me.cb_falda_attiva.AutoSize = True
        Me.cb_falda_attiva.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cb_falda_attiva.Location = New System.Drawing.Point(3, 21)
        Me.cb_falda_attiva.Name = "cb_falda_attiva"
        Me.cb_falda_attiva.Size = New System.Drawing.Size(155, 18)
        Me.cb_falda_attiva.TabIndex = 54
        Me.cb_falda_attiva.Text = "attiva falda"
        Me.cb_falda_attiva.UseVisualStyleBackColor = False
        '
        'p_falda
        '
        Me.p_falda.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.p_falda.Controls.Add(Me.Label312)
        Me.p_falda.Controls.Add(Me.c_fld_iv)
        Me.p_falda.Controls.Add(Me.Label313)
        Me.p_falda.Controls.Add(Me.Label314)
        Me.p_falda.Controls.Add(Me.c_fld_im)
        Me.p_falda.Controls.Add(Me.Label315)
        Me.p_falda.Controls.Add(Me.rb_falda_hi_fond)
        Me.p_falda.Controls.Add(Me.rb_falda_hi_lib)
        Me.p_falda.Controls.Add(Me.cb_fld_grd)
        Me.p_falda.Controls.Add(Me.Label110)
        Me.p_falda.Controls.Add(Me.Label89)
        Me.p_falda.Controls.Add(Me.Label111)
        Me.p_falda.Controls.Add(Me.c_fld_hv)
        Me.p_falda.Controls.Add(Me.c_fld_hi)
        Me.p_falda.Controls.Add(Me.Label90)
        Me.p_falda.Controls.Add(Me.Label91)
        Me.p_falda.Controls.Add(Me.c_fld_hm)
        Me.p_falda.Controls.Add(Me.Label106)
        Me.p_falda.Location = New System.Drawing.Point(4, 23)
        Me.p_falda.Name = "p_falda"
        Me.p_falda.Size = New System.Drawing.Size(334, 103)
        Me.p_falda.TabIndex = 2
        '
        'Label312
        '
        Me.Label312.AutoSize = True
        Me.Label312.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label312.Location = New System.Drawing.Point(9, 62)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(30, 14)
        Me.Label312.TabIndex = 68
        Me.Label312.Text = "i v. ="
        '
        'c_fld_iv
        '
        Me.c_fld_iv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fld_iv.ForeColor = System.Drawing.Color.Black
        Me.c_fld_iv.Location = New System.Drawing.Point(46, 59)
        Me.c_fld_iv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_fld_iv.Name = "c_fld_iv"
        Me.c_fld_iv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.angolo, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_fld_iv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_fld_iv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessun_Escluso
        Me.c_fld_iv.Size = New System.Drawing.Size(48, 20)
        Me.c_fld_iv.TabIndex = 67
        '
        'Label313
        '
        Me.Label313.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label313.Location = New System.Drawing.Point(96, 64)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(71, 12)
        Me.Label313.TabIndex = 69
        Me.Label313.Text = "(inclin. a valle)"
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label314.Location = New System.Drawing.Point(4, 81)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(36, 14)
        Me.Label314.TabIndex = 71
        Me.Label314.Text = "i m. ="
        '
        'c_fld_im
        '
        Me.c_fld_im.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fld_im.ForeColor = System.Drawing.Color.Black
        Me.c_fld_im.Location = New System.Drawing.Point(46, 78)
        Me.c_fld_im.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_fld_im.Name = "c_fld_im"
        Me.c_fld_im.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.angolo, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_fld_im.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_fld_im.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessun_Escluso
        Me.c_fld_im.Size = New System.Drawing.Size(48, 20)
        Me.c_fld_im.TabIndex = 70
        '
        'Label315
        '
        Me.Label315.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label315.Location = New System.Drawing.Point(96, 83)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(75, 12)
        Me.Label315.TabIndex = 72
        Me.Label315.Text = "(inclin. a monte)"
        '
        'rb_falda_hi_fond
        '
        Me.rb_falda_hi_fond.BackColor = System.Drawing.Color.Transparent
        Me.rb_falda_hi_fond.Checked = True
        Me.rb_falda_hi_fond.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rb_falda_hi_fond.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_falda_hi_fond.Location = New System.Drawing.Point(183, 39)
        Me.rb_falda_hi_fond.Name = "rb_falda_hi_fond"
        Me.rb_falda_hi_fond.Size = New System.Drawing.Size(48, 15)
        Me.rb_falda_hi_fond.TabIndex = 66
        Me.rb_falda_hi_fond.TabStop = True
        Me.rb_falda_hi_fond.Text = "fond."
        Me.rb_falda_hi_fond.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rb_falda_hi_fond.UseVisualStyleBackColor = False
        '
        'rb_falda_hi_lib
        '
        Me.rb_falda_hi_lib.BackColor = System.Drawing.Color.Transparent
        Me.rb_falda_hi_lib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rb_falda_hi_lib.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_falda_hi_lib.Location = New System.Drawing.Point(231, 39)
        Me.rb_falda_hi_lib.Name = "rb_falda_hi_lib"
        Me.rb_falda_hi_lib.Size = New System.Drawing.Size(48, 15)
        Me.rb_falda_hi_lib.TabIndex = 65
        Me.rb_falda_hi_lib.Text = "libera"
        Me.rb_falda_hi_lib.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rb_falda_hi_lib.UseVisualStyleBackColor = False
        '
        'cb_fld_grd
        '
        Me.cb_fld_grd.AutoSize = True
        Me.cb_fld_grd.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_fld_grd.Location = New System.Drawing.Point(182, 80)
        Me.cb_fld_grd.Name = "cb_fld_grd"
        Me.cb_fld_grd.Size = New System.Drawing.Size(114, 16)
        Me.cb_fld_grd.TabIndex = 64
        Me.cb_fld_grd.Text = "inversione ""a gradino"""
        Me.ToolTip1.SetToolTip(Me.cb_fld_grd, "Cambia la modalità di visione del punto di inversione")
        Me.cb_fld_grd.UseVisualStyleBackColor = True
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(185, 60)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(32, 14)
        Me.Label110.TabIndex = 62
        Me.Label110.Text = "h i. ="
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(9, 24)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(34, 14)
        Me.Label89.TabIndex = 56
        Me.Label89.Text = "h v. ="
        '
        'Label111
        '
        Me.Label111.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(182, 26)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(110, 12)
        Me.Label111.TabIndex = 63
        Me.Label111.Text = "(quota di inversione)"
        '
        'c_fld_hv
        '
        Me.c_fld_hv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fld_hv.ForeColor = System.Drawing.Color.Black
        Me.c_fld_hv.Location = New System.Drawing.Point(46, 21)
        Me.c_fld_hv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_fld_hv.Name = "c_fld_hv"
        Me.c_fld_hv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_fld_hv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_fld_hv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessun_Escluso
        Me.c_fld_hv.Size = New System.Drawing.Size(48, 20)
        Me.c_fld_hv.TabIndex = 55
        '
        'c_fld_hi
        '
        Me.c_fld_hi.Enabled = False
        Me.c_fld_hi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fld_hi.ForeColor = System.Drawing.Color.Black
        Me.c_fld_hi.Location = New System.Drawing.Point(219, 58)
        Me.c_fld_hi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_fld_hi.Name = "c_fld_hi"
        Me.c_fld_hi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_fld_hi.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_fld_hi.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessun_Escluso
        Me.c_fld_hi.Size = New System.Drawing.Size(60, 20)
        Me.c_fld_hi.TabIndex = 61
        '
        'Label90
        '
        Me.Label90.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(96, 26)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(71, 12)
        Me.Label90.TabIndex = 57
        Me.Label90.Text = "(quota a valle)"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(4, 43)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(40, 14)
        Me.Label91.TabIndex = 59
        Me.Label91.Text = "h m. ="
        '
        'c_fld_hm
        '
        Me.c_fld_hm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fld_hm.ForeColor = System.Drawing.Color.Black
        Me.c_fld_hm.Location = New System.Drawing.Point(46, 40)
        Me.c_fld_hm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_fld_hm.Name = "c_fld_hm"
        Me.c_fld_hm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.lunghezza, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_fld_hm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_fld_hm.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessun_Escluso
        Me.c_fld_hm.Size = New System.Drawing.Size(48, 20)
        Me.c_fld_hm.TabIndex = 58
        '
        'Label106
        '
        Me.Label106.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(96, 45)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(75, 12)
        Me.Label106.TabIndex = 60
        Me.Label106.Text = "(quota a monte)"
        '
        'CtrPanTendinaTer_terreni
        '
        Me.CtrPanTendinaTer_terreni.BackColor = System.Drawing.Color.White
        Me.CtrPanTendinaTer_terreni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.c_ter_su_sugg)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.c_ter_phi_sugg)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Button57)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Panel53)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Panel52)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label259)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.c_ter_k0)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label165)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.rb_ter_qu)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.rb_ter_cu)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.rb_ter_c)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Button30)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label81)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.pb_ter)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.c_ter_qu)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.txt_ter_descr)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Button26)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Button29)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.cmb_ter_terreno)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.cmb_ter_tipo)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label171)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.c_ter_phi)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label172)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label170)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.c_ter_coe)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label173)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label169)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.c_ter_gt)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.c_ter_gd)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label175)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.c_ter_su)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label82)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label167)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label166)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label164)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label162)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label163)
        Me.CtrPanTendinaTer_terreni.Controls.Add(Me.Label257)
        Me.CtrPanTendinaTer_terreni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrPanTendinaTer_terreni.Location = New System.Drawing.Point(3, 559)
        Me.CtrPanTendinaTer_terreni.Name = "CtrPanTendinaTer_terreni"
        Me.CtrPanTendinaTer_terreni.PanColoreSfondo0 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CtrPanTendinaTer_terreni.PanColoreSfondo1 = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CtrPanTendinaTer_terreni.PanColoreSfondoTitolo0 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CtrPanTendinaTer_terreni.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CtrPanTendinaTer_terreni.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrPanTendinaTer_terreni.PanImmagine = Nothing
        Me.CtrPanTendinaTer_terreni.PanTitolo = "  Terreni"
        Me.CtrPanTendinaTer_terreni.Size = New System.Drawing.Size(318, 261)
        Me.CtrPanTendinaTer_terreni.TabIndex = 5
        '
        'c_ter_su_sugg
        '
        Me.c_ter_su_sugg.Image = CType(resources.GetObject("c_ter_su_sugg.Image"), System.Drawing.Image)
        Me.c_ter_su_sugg.Location = New System.Drawing.Point(129, 135)
        Me.c_ter_su_sugg.Name = "c_ter_su_sugg"
        Me.c_ter_su_sugg.Size = New System.Drawing.Size(22, 22)
        Me.c_ter_su_sugg.TabIndex = 244
        Me.ToolTip1.SetToolTip(Me.c_ter_su_sugg, "Correlazioni")
        Me.c_ter_su_sugg.UseVisualStyleBackColor = True
        '
        'c_ter_phi_sugg
        '
        Me.c_ter_phi_sugg.Image = CType(resources.GetObject("c_ter_phi_sugg.Image"), System.Drawing.Image)
        Me.c_ter_phi_sugg.Location = New System.Drawing.Point(129, 114)
        Me.c_ter_phi_sugg.Name = "c_ter_phi_sugg"
        Me.c_ter_phi_sugg.Size = New System.Drawing.Size(22, 22)
        Me.c_ter_phi_sugg.TabIndex = 243
        Me.ToolTip1.SetToolTip(Me.c_ter_phi_sugg, "Correlazioni")
        Me.c_ter_phi_sugg.UseVisualStyleBackColor = True
        '
        'Button57
        '
        Me.Button57.BackgroundImage = CType(resources.GetObject("Button57.BackgroundImage"), System.Drawing.Image)
        Me.Button57.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button57.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button57.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button57.Location = New System.Drawing.Point(74, 237)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(22, 22)
        Me.Button57.TabIndex = 242
        Me.ToolTip1.SetToolTip(Me.Button57, "calcola k0 con la formula di jaky")
        Me.Button57.UseVisualStyleBackColor = False
        '
        'Panel53
        '
        Me.Panel53.BackgroundImage = CType(resources.GetObject("Panel53.BackgroundImage"), System.Drawing.Image)
        Me.Panel53.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel53.Location = New System.Drawing.Point(6, 213)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(11, 24)
        Me.Panel53.TabIndex = 236
        Me.Panel53.Visible = False
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Panel52.Controls.Add(Me.c_ter_G)
        Me.Panel52.Controls.Add(Me.Label168)
        Me.Panel52.Controls.Add(Me.c_ter_pois)
        Me.Panel52.Controls.Add(Me.Button50)
        Me.Panel52.Controls.Add(Me.Label174)
        Me.Panel52.Controls.Add(Me.Label161)
        Me.Panel52.Location = New System.Drawing.Point(16, 212)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(271, 25)
        Me.Panel52.TabIndex = 236
        '
        'c_ter_G
        '
        Me.c_ter_G.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.c_ter_G.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_G.Location = New System.Drawing.Point(26, 3)
        Me.c_ter_G.Margin = New System.Windows.Forms.Padding(4)
        Me.c_ter_G.Name = "c_ter_G"
        Me.c_ter_G.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.tensione, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_ter_G.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_ter_G.Size = New System.Drawing.Size(86, 20)
        Me.c_ter_G.TabIndex = 97
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label168.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label168.Location = New System.Drawing.Point(173, 12)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(73, 12)
        Me.Label168.TabIndex = 117
        Me.Label168.Text = "(coeff. Poisson)"
        '
        'c_ter_pois
        '
        Me.c_ter_pois.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.c_ter_pois.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_pois.Location = New System.Drawing.Point(117, 3)
        Me.c_ter_pois.Margin = New System.Windows.Forms.Padding(4)
        Me.c_ter_pois.Name = "c_ter_pois"
        Me.c_ter_pois.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_ter_pois.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_ter_pois.Size = New System.Drawing.Size(49, 20)
        Me.c_ter_pois.TabIndex = 116
        '
        'Button50
        '
        Me.Button50.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Button50.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button50.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button50.Location = New System.Drawing.Point(251, 3)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(18, 21)
        Me.Button50.TabIndex = 214
        Me.Button50.Text = "<"
        Me.Button50.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Button50, "valori di G suggeriti")
        Me.Button50.UseVisualStyleBackColor = False
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label174.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.Location = New System.Drawing.Point(173, 1)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(76, 12)
        Me.Label174.TabIndex = 98
        Me.Label174.Text = "(modulo di taglio)"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label161.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.Location = New System.Drawing.Point(2, 6)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(25, 14)
        Me.Label161.TabIndex = 115
        Me.Label161.Text = "G ="
        '
        'Label259
        '
        Me.Label259.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label259.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label259.Location = New System.Drawing.Point(96, 242)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(246, 12)
        Me.Label259.TabIndex = 241
        Me.Label259.Text = "(Spinte con K0 se si abilita il metodo nelle opzioni)"
        '
        'c_ter_k0
        '
        Me.c_ter_k0.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.c_ter_k0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_k0.Location = New System.Drawing.Point(42, 238)
        Me.c_ter_k0.Margin = New System.Windows.Forms.Padding(4)
        Me.c_ter_k0.Name = "c_ter_k0"
        Me.c_ter_k0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_ter_k0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_ter_k0.Size = New System.Drawing.Size(32, 20)
        Me.c_ter_k0.TabIndex = 239
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label165.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label165.Location = New System.Drawing.Point(17, 116)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(12, 15)
        Me.Label165.TabIndex = 110
        Me.Label165.Text = "f"
        '
        'rb_ter_qu
        '
        Me.rb_ter_qu.BackColor = System.Drawing.Color.Transparent
        Me.rb_ter_qu.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_ter_qu.Location = New System.Drawing.Point(1, 158)
        Me.rb_ter_qu.Name = "rb_ter_qu"
        Me.rb_ter_qu.Size = New System.Drawing.Size(13, 13)
        Me.rb_ter_qu.TabIndex = 238
        Me.rb_ter_qu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rb_ter_qu.UseVisualStyleBackColor = False
        '
        'rb_ter_cu
        '
        Me.rb_ter_cu.BackColor = System.Drawing.Color.Transparent
        Me.rb_ter_cu.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_ter_cu.Location = New System.Drawing.Point(1, 138)
        Me.rb_ter_cu.Name = "rb_ter_cu"
        Me.rb_ter_cu.Size = New System.Drawing.Size(13, 13)
        Me.rb_ter_cu.TabIndex = 237
        Me.rb_ter_cu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rb_ter_cu.UseVisualStyleBackColor = False
        '
        'rb_ter_c
        '
        Me.rb_ter_c.BackColor = System.Drawing.Color.Transparent
        Me.rb_ter_c.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_ter_c.Location = New System.Drawing.Point(1, 108)
        Me.rb_ter_c.Name = "rb_ter_c"
        Me.rb_ter_c.Size = New System.Drawing.Size(14, 15)
        Me.rb_ter_c.TabIndex = 236
        Me.rb_ter_c.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rb_ter_c.UseVisualStyleBackColor = False
        '
        'Button30
        '
        Me.Button30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button30.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Image = CType(resources.GetObject("Button30.Image"), System.Drawing.Image)
        Me.Button30.Location = New System.Drawing.Point(179, 68)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(25, 25)
        Me.Button30.TabIndex = 129
        Me.ToolTip1.SetToolTip(Me.Button30, "colore del tipo di terreno")
        Me.Button30.UseVisualStyleBackColor = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label81.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(147, 158)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(199, 12)
        Me.Label81.TabIndex = 127
        Me.Label81.Text = "(resistenza a comp. monoassiale della roccia)"
        '
        'pb_ter
        '
        Me.pb_ter.BackColor = System.Drawing.Color.White
        Me.pb_ter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb_ter.Location = New System.Drawing.Point(178, 23)
        Me.pb_ter.Name = "pb_ter"
        Me.pb_ter.Size = New System.Drawing.Size(114, 71)
        Me.pb_ter.TabIndex = 2
        Me.pb_ter.TabStop = False
        '
        'c_ter_qu
        '
        Me.c_ter_qu.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.c_ter_qu.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_qu.Location = New System.Drawing.Point(42, 153)
        Me.c_ter_qu.Margin = New System.Windows.Forms.Padding(4)
        Me.c_ter_qu.Name = "c_ter_qu"
        Me.c_ter_qu.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.tensione, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_ter_qu.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_ter_qu.Size = New System.Drawing.Size(86, 20)
        Me.c_ter_qu.TabIndex = 126
        '
        'txt_ter_descr
        '
        Me.txt_ter_descr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ter_descr.Location = New System.Drawing.Point(10, 47)
        Me.txt_ter_descr.Name = "txt_ter_descr"
        Me.txt_ter_descr.Size = New System.Drawing.Size(154, 20)
        Me.txt_ter_descr.TabIndex = 125
        Me.txt_ter_descr.Text = "descrizione"
        '
        'Button26
        '
        Me.Button26.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Image = CType(resources.GetObject("Button26.Image"), System.Drawing.Image)
        Me.Button26.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button26.Location = New System.Drawing.Point(139, 21)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(25, 25)
        Me.Button26.TabIndex = 124
        Me.ToolTip1.SetToolTip(Me.Button26, "elimina tipo terreno")
        Me.Button26.UseVisualStyleBackColor = False
        '
        'Button29
        '
        Me.Button29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button29.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Image = CType(resources.GetObject("Button29.Image"), System.Drawing.Image)
        Me.Button29.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button29.Location = New System.Drawing.Point(114, 21)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(25, 25)
        Me.Button29.TabIndex = 123
        Me.ToolTip1.SetToolTip(Me.Button29, "aggiunge tipo terreno")
        Me.Button29.UseVisualStyleBackColor = False
        '
        'cmb_ter_terreno
        '
        Me.cmb_ter_terreno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ter_terreno.FormattingEnabled = True
        Me.cmb_ter_terreno.Location = New System.Drawing.Point(10, 23)
        Me.cmb_ter_terreno.Name = "cmb_ter_terreno"
        Me.cmb_ter_terreno.Size = New System.Drawing.Size(100, 22)
        Me.cmb_ter_terreno.TabIndex = 122
        '
        'cmb_ter_tipo
        '
        Me.cmb_ter_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ter_tipo.FormattingEnabled = True
        Me.cmb_ter_tipo.Items.AddRange(New Object() {"coesivo", "non coesivo", "roccia"})
        Me.cmb_ter_tipo.Location = New System.Drawing.Point(40, 69)
        Me.cmb_ter_tipo.Name = "cmb_ter_tipo"
        Me.cmb_ter_tipo.Size = New System.Drawing.Size(124, 22)
        Me.cmb_ter_tipo.TabIndex = 93
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label171.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.Location = New System.Drawing.Point(147, 196)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(107, 12)
        Me.Label171.TabIndex = 104
        Me.Label171.Text = "(peso di volume saturo) "
        '
        'c_ter_phi
        '
        Me.c_ter_phi.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.c_ter_phi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_phi.Location = New System.Drawing.Point(42, 115)
        Me.c_ter_phi.Margin = New System.Windows.Forms.Padding(4)
        Me.c_ter_phi.Name = "c_ter_phi"
        Me.c_ter_phi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.angolo, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_ter_phi.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_ter_phi.Size = New System.Drawing.Size(45, 20)
        Me.c_ter_phi.TabIndex = 107
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label172.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.Location = New System.Drawing.Point(147, 177)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(106, 12)
        Me.Label172.TabIndex = 102
        Me.Label172.Text = "(peso di volume secco) "
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label170.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.Location = New System.Drawing.Point(147, 101)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(89, 12)
        Me.Label170.TabIndex = 106
        Me.Label170.Text = "(coesione efficace) "
        '
        'c_ter_coe
        '
        Me.c_ter_coe.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.c_ter_coe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_coe.Location = New System.Drawing.Point(42, 96)
        Me.c_ter_coe.Margin = New System.Windows.Forms.Padding(4)
        Me.c_ter_coe.Name = "c_ter_coe"
        Me.c_ter_coe.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.tensione, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_ter_coe.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_ter_coe.Size = New System.Drawing.Size(86, 20)
        Me.c_ter_coe.TabIndex = 105
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label173.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.Location = New System.Drawing.Point(152, 139)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(140, 12)
        Me.Label173.TabIndex = 100
        Me.Label173.Text = "(resistenza al taglio non drenata)"
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label169.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.Location = New System.Drawing.Point(152, 120)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(106, 12)
        Me.Label169.TabIndex = 108
        Me.Label169.Text = "(angolo di attrito interno)"
        '
        'c_ter_gt
        '
        Me.c_ter_gt.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.c_ter_gt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_gt.Location = New System.Drawing.Point(42, 191)
        Me.c_ter_gt.Margin = New System.Windows.Forms.Padding(4)
        Me.c_ter_gt.Name = "c_ter_gt"
        Me.c_ter_gt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.densità, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_ter_gt.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_ter_gt.Size = New System.Drawing.Size(100, 20)
        Me.c_ter_gt.TabIndex = 103
        '
        'c_ter_gd
        '
        Me.c_ter_gd.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.c_ter_gd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_gd.Location = New System.Drawing.Point(42, 172)
        Me.c_ter_gd.Margin = New System.Windows.Forms.Padding(4)
        Me.c_ter_gd.Name = "c_ter_gd"
        Me.c_ter_gd.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.densità, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_ter_gd.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_ter_gd.Size = New System.Drawing.Size(100, 20)
        Me.c_ter_gd.TabIndex = 101
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label175.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.Location = New System.Drawing.Point(5, 73)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(33, 14)
        Me.Label175.TabIndex = 95
        Me.Label175.Text = "tipo ="
        '
        'c_ter_su
        '
        Me.c_ter_su.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.c_ter_su.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_su.Location = New System.Drawing.Point(42, 134)
        Me.c_ter_su.Margin = New System.Windows.Forms.Padding(4)
        Me.c_ter_su.Name = "c_ter_su"
        Me.c_ter_su.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.tensione, MideVan.UMis.TipoDimensione.lunghezza, 1.0R)
        Me.c_ter_su.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.daImpostazioni, 2, 6, -1, MideVan.UMis.SistemaUnitàMisura.Nessuno)
        Me.c_ter_su.Size = New System.Drawing.Size(86, 20)
        Me.c_ter_su.TabIndex = 99
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label82.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(14, 156)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(29, 14)
        Me.Label82.TabIndex = 128
        Me.Label82.Text = "qu ="
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label167.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.Location = New System.Drawing.Point(19, 99)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(24, 14)
        Me.Label167.TabIndex = 109
        Me.Label167.Text = "c' ="
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label166.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.Location = New System.Drawing.Point(25, 118)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(18, 14)
        Me.Label166.TabIndex = 111
        Me.Label166.Text = "' ="
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label164.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.Location = New System.Drawing.Point(12, 137)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(31, 14)
        Me.Label164.TabIndex = 112
        Me.Label164.Text = "Cu ="
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
    End Sub

End Class
