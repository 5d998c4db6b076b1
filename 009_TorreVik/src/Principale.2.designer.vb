Partial Class Principale
    Inherits System.Windows.Forms.Form


    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata con Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'Label159
        '
        Me.Label159.Location = New System.Drawing.Point(7, 50)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(76, 14)
        Me.Label159.TabIndex = 211
        Me.Label159.Text = "- descrizione :"
        '
        'c_muro_riv_spess
        '
        Me.c_muro_riv_spess.Enabled = False
        Me.c_muro_riv_spess.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_riv_spess.ForeColor = System.Drawing.Color.Black
        Me.c_muro_riv_spess.Location = New System.Drawing.Point(179, 25)
        Me.c_muro_riv_spess.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_muro_riv_spess.Name = "c_muro_riv_spess"
        Me.c_muro_riv_spess.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_riv_spess.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_riv_spess.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_riv_spess.Size = New System.Drawing.Size(51, 20)
        Me.c_muro_riv_spess.TabIndex = 210
        '
        'c_muro_riv_ps
        '
        Me.c_muro_riv_ps.Enabled = False
        Me.c_muro_riv_ps.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_riv_ps.ForeColor = System.Drawing.Color.Black
        Me.c_muro_riv_ps.Location = New System.Drawing.Point(179, 6)
        Me.c_muro_riv_ps.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_muro_riv_ps.Name = "c_muro_riv_ps"
        Me.c_muro_riv_ps.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Peso, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_riv_ps.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_riv_ps.NumValore = 0.0025R
        Me.c_muro_riv_ps.Size = New System.Drawing.Size(93, 20)
        Me.c_muro_riv_ps.TabIndex = 207
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(108, 28)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(69, 14)
        Me.Label98.TabIndex = 209
        Me.Label98.Text = "- spessore ="
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label258.Location = New System.Drawing.Point(83, 9)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(97, 14)
        Me.Label258.TabIndex = 208
        Me.Label258.Text = "- peso specifico = "
        '
        'CtrTendinaMuro_Mensola
        '
        Me.CtrTendinaMuro_Mensola.BackColor = System.Drawing.Color.White
        Me.CtrTendinaMuro_Mensola.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrTendinaMuro_Mensola.Controls.Add(Me.Panel18)
        Me.CtrTendinaMuro_Mensola.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrTendinaMuro_Mensola.Location = New System.Drawing.Point(3, 407)
        Me.CtrTendinaMuro_Mensola.Name = "CtrTendinaMuro_Mensola"
        Me.CtrTendinaMuro_Mensola.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrTendinaMuro_Mensola.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrTendinaMuro_Mensola.PanColoreSfondoTitolo0 = System.Drawing.Color.Gray
        Me.CtrTendinaMuro_Mensola.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CtrTendinaMuro_Mensola.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrTendinaMuro_Mensola.PanImmagine = Nothing
        Me.CtrTendinaMuro_Mensola.PanTitolo = "  Geometria Mensola di Fondazione"
        Me.CtrTendinaMuro_Mensola.Size = New System.Drawing.Size(318, 362)
        Me.CtrTendinaMuro_Mensola.TabIndex = 4
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel18.Controls.Add(Me.c_muro_mens_lv)
        Me.Panel18.Controls.Add(Me.Label301)
        Me.Panel18.Controls.Add(Me.Label308)
        Me.Panel18.Controls.Add(Me.c_muro_mens_ls)
        Me.Panel18.Controls.Add(Me.c_muro_mens_lm)
        Me.Panel18.Controls.Add(Me.c_muro_mens_sm)
        Me.Panel18.Controls.Add(Me.c_muro_mens_dsm)
        Me.Panel18.Controls.Add(Me.c_muro_mens_sv)
        Me.Panel18.Controls.Add(Me.c_muro_mens_dsv)
        Me.Panel18.Controls.Add(Me.c_muro_mens_dmv)
        Me.Panel18.Controls.Add(Me.c_muro_mens_is)
        Me.Panel18.Controls.Add(Me.c_muro_mens_iv)
        Me.Panel18.Controls.Add(Me.c_muro_mens_im)
        Me.Panel18.Controls.Add(Me.c_muro_magr_mf)
        Me.Panel18.Controls.Add(Me.c_muro_magr_ms)
        Me.Panel18.Controls.Add(Me.lb13)
        Me.Panel18.Controls.Add(Me.lb14)
        Me.Panel18.Controls.Add(Me.lb1)
        Me.Panel18.Controls.Add(Me.lb7)
        Me.Panel18.Controls.Add(Me.lb3)
        Me.Panel18.Controls.Add(Me.lb9)
        Me.Panel18.Controls.Add(Me.rb_mensF_tipo_2)
        Me.Panel18.Controls.Add(Me.rb_mensF_tipo_1)
        Me.Panel18.Controls.Add(Me.rb_mensF_tipo_0)
        Me.Panel18.Controls.Add(Me.Label19)
        Me.Panel18.Controls.Add(Me.cb_muro_att_magr)
        Me.Panel18.Controls.Add(Me.lb12)
        Me.Panel18.Controls.Add(Me.Label23)
        Me.Panel18.Controls.Add(Me.Label24)
        Me.Panel18.Controls.Add(Me.Label25)
        Me.Panel18.Controls.Add(Me.lb2)
        Me.Panel18.Controls.Add(Me.lb6)
        Me.Panel18.Controls.Add(Me.Label26)
        Me.Panel18.Controls.Add(Me.Label16)
        Me.Panel18.Controls.Add(Me.Label22)
        Me.Panel18.Controls.Add(Me.lb8)
        Me.Panel18.Controls.Add(Me.Label21)
        Me.Panel18.Controls.Add(Me.Label14)
        Me.Panel18.Controls.Add(Me.lb11)
        Me.Panel18.Controls.Add(Me.Label13)
        Me.Panel18.Controls.Add(Me.lb10)
        Me.Panel18.Controls.Add(Me.lb4)
        Me.Panel18.Controls.Add(Me.lb5)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(0, 20)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(316, 340)
        Me.Panel18.TabIndex = 2
        '
        'c_muro_mens_lv
        '
        Me.c_muro_mens_lv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_lv.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_lv.Location = New System.Drawing.Point(55, 98)
        Me.c_muro_mens_lv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_lv.Name = "c_muro_mens_lv"
        Me.c_muro_mens_lv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_lv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_lv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_lv.NumValore = 40.0R
        Me.c_muro_mens_lv.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_mens_lv.TabIndex = 73
        '
        'Label301
        '
        Me.Label301.AutoSize = True
        Me.Label301.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label301.Location = New System.Drawing.Point(23, 101)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(25, 14)
        Me.Label301.TabIndex = 74
        Me.Label301.Text = "lv ="
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label308.Location = New System.Drawing.Point(109, 103)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(109, 12)
        Me.Label308.TabIndex = 75
        Me.Label308.Text = "(lunghezza suola di valle)"
        '
        'c_muro_mens_ls
        '
        Me.c_muro_mens_ls.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_ls.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_ls.Location = New System.Drawing.Point(55, 60)
        Me.c_muro_mens_ls.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_ls.Name = "c_muro_mens_ls"
        Me.c_muro_mens_ls.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_ls.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_ls.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_ls.NumValore = 40.0R
        Me.c_muro_mens_ls.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_mens_ls.TabIndex = 1
        '
        'c_muro_mens_lm
        '
        Me.c_muro_mens_lm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_lm.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_lm.Location = New System.Drawing.Point(55, 79)
        Me.c_muro_mens_lm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_lm.Name = "c_muro_mens_lm"
        Me.c_muro_mens_lm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_lm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_lm.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_lm.NumValore = 40.0R
        Me.c_muro_mens_lm.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_mens_lm.TabIndex = 2
        '
        'c_muro_mens_sm
        '
        Me.c_muro_mens_sm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_sm.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_sm.Location = New System.Drawing.Point(55, 118)
        Me.c_muro_mens_sm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_sm.Name = "c_muro_mens_sm"
        Me.c_muro_mens_sm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_sm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_sm.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_sm.NumValore = 40.0R
        Me.c_muro_mens_sm.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_mens_sm.TabIndex = 3
        '
        'c_muro_mens_dsm
        '
        Me.c_muro_mens_dsm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_dsm.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_dsm.Location = New System.Drawing.Point(55, 137)
        Me.c_muro_mens_dsm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_dsm.Name = "c_muro_mens_dsm"
        Me.c_muro_mens_dsm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_dsm.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_dsm.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_dsm.NumValore = 40.0R
        Me.c_muro_mens_dsm.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_mens_dsm.TabIndex = 4
        '
        'c_muro_mens_sv
        '
        Me.c_muro_mens_sv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_sv.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_sv.Location = New System.Drawing.Point(55, 156)
        Me.c_muro_mens_sv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_sv.Name = "c_muro_mens_sv"
        Me.c_muro_mens_sv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_sv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_sv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_sv.NumValore = 40.0R
        Me.c_muro_mens_sv.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_mens_sv.TabIndex = 5
        '
        'c_muro_mens_dsv
        '
        Me.c_muro_mens_dsv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_dsv.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_dsv.Location = New System.Drawing.Point(55, 175)
        Me.c_muro_mens_dsv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_dsv.Name = "c_muro_mens_dsv"
        Me.c_muro_mens_dsv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_dsv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_dsv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_dsv.NumValore = 40.0R
        Me.c_muro_mens_dsv.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_mens_dsv.TabIndex = 6
        '
        'c_muro_mens_dmv
        '
        Me.c_muro_mens_dmv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_dmv.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_dmv.Location = New System.Drawing.Point(55, 194)
        Me.c_muro_mens_dmv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_dmv.Name = "c_muro_mens_dmv"
        Me.c_muro_mens_dmv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_dmv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_dmv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_dmv.NumValore = 40.0R
        Me.c_muro_mens_dmv.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_mens_dmv.TabIndex = 7
        '
        'c_muro_mens_is
        '
        Me.c_muro_mens_is.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_is.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_is.Location = New System.Drawing.Point(55, 213)
        Me.c_muro_mens_is.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_is.Name = "c_muro_mens_is"
        Me.c_muro_mens_is.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_is.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_is.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_is.Size = New System.Drawing.Size(37, 20)
        Me.c_muro_mens_is.TabIndex = 8
        '
        'c_muro_mens_iv
        '
        Me.c_muro_mens_iv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_iv.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_iv.Location = New System.Drawing.Point(55, 232)
        Me.c_muro_mens_iv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_iv.Name = "c_muro_mens_iv"
        Me.c_muro_mens_iv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_iv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_iv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_iv.Size = New System.Drawing.Size(37, 20)
        Me.c_muro_mens_iv.TabIndex = 9
        '
        'c_muro_mens_im
        '
        Me.c_muro_mens_im.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_mens_im.ForeColor = System.Drawing.Color.Black
        Me.c_muro_mens_im.Location = New System.Drawing.Point(55, 251)
        Me.c_muro_mens_im.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_mens_im.Name = "c_muro_mens_im"
        Me.c_muro_mens_im.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Angolo, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_mens_im.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_mens_im.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_mens_im.Size = New System.Drawing.Size(37, 20)
        Me.c_muro_mens_im.TabIndex = 10
        '
        'c_muro_magr_mf
        '
        Me.c_muro_magr_mf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_muro_magr_mf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_magr_mf.ForeColor = System.Drawing.Color.Black
        Me.c_muro_magr_mf.Location = New System.Drawing.Point(55, 297)
        Me.c_muro_magr_mf.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_magr_mf.Name = "c_muro_magr_mf"
        Me.c_muro_magr_mf.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_magr_mf.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_magr_mf.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_magr_mf.NumValore = 40.0R
        Me.c_muro_magr_mf.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_magr_mf.TabIndex = 11
        '
        'c_muro_magr_ms
        '
        Me.c_muro_magr_ms.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_muro_magr_ms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_muro_magr_ms.ForeColor = System.Drawing.Color.Black
        Me.c_muro_magr_ms.Location = New System.Drawing.Point(55, 316)
        Me.c_muro_magr_ms.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_muro_magr_ms.Name = "c_muro_magr_ms"
        Me.c_muro_magr_ms.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_muro_magr_ms.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_muro_magr_ms.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.erroreSeVuoto
        Me.c_muro_magr_ms.NumValore = 40.0R
        Me.c_muro_magr_ms.Size = New System.Drawing.Size(48, 20)
        Me.c_muro_magr_ms.TabIndex = 12
        '
        'lb13
        '
        Me.lb13.AutoSize = True
        Me.lb13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb13.Location = New System.Drawing.Point(13, 197)
        Me.lb13.Name = "lb13"
        Me.lb13.Size = New System.Drawing.Size(40, 14)
        Me.lb13.TabIndex = 71
        Me.lb13.Text = "dmv ="
        '
        'lb14
        '
        Me.lb14.AutoSize = True
        Me.lb14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb14.Location = New System.Drawing.Point(109, 199)
        Me.lb14.Name = "lb14"
        Me.lb14.Size = New System.Drawing.Size(83, 12)
        Me.lb14.TabIndex = 72
        Me.lb14.Text = "(delta monte/valle)"
        '
        'lb1
        '
        Me.lb1.AutoSize = True
        Me.lb1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.Location = New System.Drawing.Point(12, 140)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(41, 14)
        Me.lb1.TabIndex = 68
        Me.lb1.Text = "dsm ="
        '
        'lb7
        '
        Me.lb7.AutoSize = True
        Me.lb7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb7.Location = New System.Drawing.Point(109, 142)
        Me.lb7.Name = "lb7"
        Me.lb7.Size = New System.Drawing.Size(95, 12)
        Me.lb7.TabIndex = 69
        Me.lb7.Text = "(delta suola di monte)"
        '
        'lb3
        '
        Me.lb3.AutoSize = True
        Me.lb3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb3.Location = New System.Drawing.Point(17, 178)
        Me.lb3.Name = "lb3"
        Me.lb3.Size = New System.Drawing.Size(36, 14)
        Me.lb3.TabIndex = 65
        Me.lb3.Text = "dsv ="
        '
        'lb9
        '
        Me.lb9.AutoSize = True
        Me.lb9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb9.Location = New System.Drawing.Point(109, 180)
        Me.lb9.Name = "lb9"
        Me.lb9.Size = New System.Drawing.Size(89, 12)
        Me.lb9.TabIndex = 66
        Me.lb9.Text = "(delta suola di valle)"
        '
        'rb_mensF_tipo_2
        '
        Me.rb_mensF_tipo_2.AutoSize = True
        Me.rb_mensF_tipo_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_mensF_tipo_2.Location = New System.Drawing.Point(7, 39)
        Me.rb_mensF_tipo_2.Name = "rb_mensF_tipo_2"
        Me.rb_mensF_tipo_2.Size = New System.Drawing.Size(165, 18)
        Me.rb_mensF_tipo_2.TabIndex = 63
        Me.rb_mensF_tipo_2.Text = "fondazione varia (dati angoli)"
        Me.rb_mensF_tipo_2.UseVisualStyleBackColor = True
        '
        'rb_mensF_tipo_1
        '
        Me.rb_mensF_tipo_1.AutoSize = True
        Me.rb_mensF_tipo_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_mensF_tipo_1.Location = New System.Drawing.Point(7, 22)
        Me.rb_mensF_tipo_1.Name = "rb_mensF_tipo_1"
        Me.rb_mensF_tipo_1.Size = New System.Drawing.Size(191, 18)
        Me.rb_mensF_tipo_1.TabIndex = 62
        Me.rb_mensF_tipo_1.Text = "fondazione varia (date lunghezze)"
        Me.rb_mensF_tipo_1.UseVisualStyleBackColor = True
        '
        'rb_mensF_tipo_0
        '
        Me.rb_mensF_tipo_0.AutoSize = True
        Me.rb_mensF_tipo_0.Checked = True
        Me.rb_mensF_tipo_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_mensF_tipo_0.Location = New System.Drawing.Point(7, 5)
        Me.rb_mensF_tipo_0.Name = "rb_mensF_tipo_0"
        Me.rb_mensF_tipo_0.Size = New System.Drawing.Size(252, 18)
        Me.rb_mensF_tipo_0.TabIndex = 61
        Me.rb_mensF_tipo_0.TabStop = True
        Me.rb_mensF_tipo_0.Text = "fondazione semplice (rettangolare, orizzontale)"
        Me.rb_mensF_tipo_0.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(23, 82)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 14)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "lm ="
        '
        'cb_muro_att_magr
        '
        Me.cb_muro_att_magr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cb_muro_att_magr.AutoSize = True
        Me.cb_muro_att_magr.Location = New System.Drawing.Point(7, 277)
        Me.cb_muro_att_magr.Name = "cb_muro_att_magr"
        Me.cb_muro_att_magr.Size = New System.Drawing.Size(108, 18)
        Me.cb_muro_att_magr.TabIndex = 53
        Me.cb_muro_att_magr.Text = "attiva magrone"
        Me.cb_muro_att_magr.UseVisualStyleBackColor = True
        '
        'lb12
        '
        Me.lb12.AutoSize = True
        Me.lb12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb12.Location = New System.Drawing.Point(109, 256)
        Me.lb12.Name = "lb12"
        Me.lb12.Size = New System.Drawing.Size(112, 12)
        Me.lb12.TabIndex = 51
        Me.lb12.Text = "(inclinazione suola monte)"
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(109, 321)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 12)
        Me.Label23.TabIndex = 52
        Me.Label23.Text = "(spessore magrone)"
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(109, 302)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(94, 12)
        Me.Label24.TabIndex = 51
        Me.Label24.Text = "(fuoriuscita magrone)"
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(19, 319)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(34, 14)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "ms ="
        '
        'lb2
        '
        Me.lb2.AutoSize = True
        Me.lb2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb2.Location = New System.Drawing.Point(24, 159)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(29, 14)
        Me.lb2.TabIndex = 31
        Me.lb2.Text = "sv ="
        '
        'lb6
        '
        Me.lb6.AutoSize = True
        Me.lb6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb6.Location = New System.Drawing.Point(23, 254)
        Me.lb6.Name = "lb6"
        Me.lb6.Size = New System.Drawing.Size(30, 14)
        Me.lb6.TabIndex = 50
        Me.lb6.Text = "im ="
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(22, 300)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 14)
        Me.Label26.TabIndex = 48
        Me.Label26.Text = "mf ="
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(109, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(115, 12)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "(lunghezza suola di monte)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(27, 63)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(26, 14)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "ls ="
        '
        'lb8
        '
        Me.lb8.AutoSize = True
        Me.lb8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb8.Location = New System.Drawing.Point(109, 161)
        Me.lb8.Name = "lb8"
        Me.lb8.Size = New System.Drawing.Size(107, 12)
        Me.lb8.TabIndex = 34
        Me.lb8.Text = "(spessore suola di valle)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(109, 65)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 12)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "(lunghezza suola)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(19, 121)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 14)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "sm ="
        '
        'lb11
        '
        Me.lb11.AutoSize = True
        Me.lb11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb11.Location = New System.Drawing.Point(109, 237)
        Me.lb11.Name = "lb11"
        Me.lb11.Size = New System.Drawing.Size(106, 12)
        Me.lb11.TabIndex = 48
        Me.lb11.Text = "(inclinazione suola valle)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(109, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 12)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "(spessore suola di monte)"
        '
        'lb10
        '
        Me.lb10.AutoSize = True
        Me.lb10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb10.Location = New System.Drawing.Point(109, 218)
        Me.lb10.Name = "lb10"
        Me.lb10.Size = New System.Drawing.Size(120, 12)
        Me.lb10.TabIndex = 40
        Me.lb10.Text = "(inclinazione suola inferiore)"
        '
        'lb4
        '
        Me.lb4.AutoSize = True
        Me.lb4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb4.Location = New System.Drawing.Point(27, 216)
        Me.lb4.Name = "lb4"
        Me.lb4.Size = New System.Drawing.Size(26, 14)
        Me.lb4.TabIndex = 39
        Me.lb4.Text = "is ="
        '
        'lb5
        '
        Me.lb5.AutoSize = True
        Me.lb5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb5.Location = New System.Drawing.Point(28, 235)
        Me.lb5.Name = "lb5"
        Me.lb5.Size = New System.Drawing.Size(25, 14)
        Me.lb5.TabIndex = 47
        Me.lb5.Text = "iv ="
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.CtrPanColonna_Mens)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 54)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(348, 751)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Mensole"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'CtrPanColonna_Mens
        '
        Me.CtrPanColonna_Mens.AutoSize = True
        Me.CtrPanColonna_Mens.BackColor = System.Drawing.Color.Transparent
        Me.CtrPanColonna_Mens.Controls.Add(Me.CtrTendinaMens_monte)
        Me.CtrPanColonna_Mens.Controls.Add(Me.CtrTendinaMens_valle)
        Me.CtrPanColonna_Mens.Location = New System.Drawing.Point(0, 0)
        Me.CtrPanColonna_Mens.Name = "CtrPanColonna_Mens"
        Me.CtrPanColonna_Mens.Size = New System.Drawing.Size(324, 0)
        Me.CtrPanColonna_Mens.TabIndex = 13
        '
        'CtrTendinaMens_monte
        '
        Me.CtrTendinaMens_monte.BackColor = System.Drawing.Color.White
        Me.CtrTendinaMens_monte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrTendinaMens_monte.Controls.Add(Me.Panel10)
        Me.CtrTendinaMens_monte.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrTendinaMens_monte.Location = New System.Drawing.Point(3, 3)
        Me.CtrTendinaMens_monte.Name = "CtrTendinaMens_monte"
        Me.CtrTendinaMens_monte.PanColoreSfondo0 = System.Drawing.SystemColors.InactiveCaptionText
        Me.CtrTendinaMens_monte.PanColoreSfondo1 = System.Drawing.Color.AliceBlue
        Me.CtrTendinaMens_monte.PanColoreSfondoTitolo0 = System.Drawing.Color.Gray
        Me.CtrTendinaMens_monte.PanColoreSfondoTitolo1 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CtrTendinaMens_monte.PanColoreTestoTitolo = System.Drawing.Color.Black
        Me.CtrTendinaMens_monte.PanImmagine = Nothing
        Me.CtrTendinaMens_monte.PanTitolo = " Mensola a monte"
        Me.CtrTendinaMens_monte.Size = New System.Drawing.Size(318, 215)
        Me.CtrTendinaMens_monte.TabIndex = 2
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel10.Controls.Add(Me.Label206)
        Me.Panel10.Controls.Add(Me.Button1)
        Me.Panel10.Controls.Add(Me.Button2)
        Me.Panel10.Controls.Add(Me.ComboBox3)
        Me.Panel10.Controls.Add(Me.GroupBox3)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.cb_mens_att_mensM)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Enabled = False
        Me.Panel10.Location = New System.Drawing.Point(0, 20)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(316, 193)
        Me.Panel10.TabIndex = 2
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.Location = New System.Drawing.Point(156, 5)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(86, 12)
        Me.Label206.TabIndex = 61
        Me.Label206.Text = "(presto disponibile!)"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button1.Location = New System.Drawing.Point(140, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 25)
        Me.Button1.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.Button1, "elimina concio selezionato")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button2.Location = New System.Drawing.Point(115, 21)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 25)
        Me.Button2.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.Button2, "aggiunge concio sotto")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(11, 23)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(100, 22)
        Me.ComboBox3.TabIndex = 56
        Me.ComboBox3.Text = "mens. m. 1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label68)
        Me.GroupBox3.Controls.Add(Me.Label69)
        Me.GroupBox3.Controls.Add(Me.c_mens_M_num)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.c_mens_M_s)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.c_mens_M_h2)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.c_mens_M_h1)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.c_mens_M_d2)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.c_mens_M_d1)
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.c_mens_M_lm)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(4, 27)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(195, 160)
        Me.GroupBox3.TabIndex = 55
        Me.GroupBox3.TabStop = False
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(89, 141)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(105, 12)
        Me.Label68.TabIndex = 39
        Me.Label68.Text = "(n° di mensole al metro)"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(6, 139)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(27, 14)
        Me.Label69.TabIndex = 38
        Me.Label69.Text = "n° ="
        '
        'c_mens_M_num
        '
        Me.c_mens_M_num.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_M_num.ForeColor = System.Drawing.Color.Black
        Me.c_mens_M_num.Location = New System.Drawing.Point(35, 136)
        Me.c_mens_M_num.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_M_num.Name = "c_mens_M_num"
        Me.c_mens_M_num.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_mens_M_num.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_mens_M_num.NumValore = 40.0R
        Me.c_mens_M_num.Size = New System.Drawing.Size(35, 20)
        Me.c_mens_M_num.TabIndex = 37
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(89, 122)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(87, 12)
        Me.Label48.TabIndex = 36
        Me.Label48.Text = "(spessore mensola)"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(10, 120)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(23, 14)
        Me.Label55.TabIndex = 35
        Me.Label55.Text = "s ="
        '
        'c_mens_M_s
        '
        Me.c_mens_M_s.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_mens_M_s.ForeColor = System.Drawing.Color.Black
        Me.c_mens_M_s.Location = New System.Drawing.Point(35, 117)
        Me.c_mens_M_s.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_mens_M_s.Name = "c_mens_M_s"
        Me.c_mens_M_s.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Base, 1.0R)
        Me.c_mens_M_s.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 2, 6, -1, 0)
        Me.c_mens_M_s.NumValore = 40.0R
        Me.c_mens_M_s.Size = New System.Drawing.Size(48, 20)
        Me.c_mens_M_s.TabIndex = 34
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(89, 103)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(96, 12)
        Me.Label44.TabIndex = 33
        Me.Label44.Text = "(altezza fine mensola)"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(4, 101)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 14)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "h2 ="
    End Sub

End Class
