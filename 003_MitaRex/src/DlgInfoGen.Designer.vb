<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgInfoGen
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgInfoGen))
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.c_nv_txt = New System.Windows.Forms.Label()
        Me.c_nv = New MideVan.CtrNumero()
        Me.c_nt = New MideVan.CtrNumero()
        Me.c_nt_txt = New System.Windows.Forms.Label()
        Me.c_ibs_z = New MideVan.CtrNumero()
        Me.c_ce_txt = New System.Windows.Forms.Label()
        Me.c_ltmin = New MideVan.CtrNumero()
        Me.c_ltmin_txt = New System.Windows.Forms.Label()
        Me.c_ibs_y = New MideVan.CtrNumero()
        Me.c_ibs_x = New MideVan.CtrNumero()
        Me.c_ias_x = New MideVan.CtrNumero()
        Me.c_ias_y = New MideVan.CtrNumero()
        Me.c_ias_z = New MideVan.CtrNumero()
        Me.c_ibd_x = New MideVan.CtrNumero()
        Me.c_ibd_y = New MideVan.CtrNumero()
        Me.c_ibd_z = New MideVan.CtrNumero()
        Me.c_iad_x = New MideVan.CtrNumero()
        Me.c_iad_y = New MideVan.CtrNumero()
        Me.c_iad_z = New MideVan.CtrNumero()
        Me.c_ltmax = New MideVan.CtrNumero()
        Me.c_ltmax_txt = New System.Windows.Forms.Label()
        Me.c_ltmed = New MideVan.CtrNumero()
        Me.c_ltmed_txt = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.c_st = New MideVan.CtrNumero()
        Me.c_st_txt = New System.Windows.Forms.Label()
        Me.c_tter = New MideVan.CtrGriStringhe()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(651, 312)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 15
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_nv_txt
        '
        Me.c_nv_txt.AutoSize = True
        Me.c_nv_txt.Location = New System.Drawing.Point(3, 8)
        Me.c_nv_txt.Name = "c_nv_txt"
        Me.c_nv_txt.Size = New System.Drawing.Size(86, 13)
        Me.c_nv_txt.TabIndex = 17
        Me.c_nv_txt.Text = "Numero di vertici"
        '
        'c_nv
        '
        Me.c_nv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nv.ForeColor = System.Drawing.Color.Black
        Me.c_nv.Location = New System.Drawing.Point(267, 4)
        Me.c_nv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_nv.Name = "c_nv"
        Me.c_nv.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_nv.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_nv.NumReadOnly = True
        Me.c_nv.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_nv.Size = New System.Drawing.Size(80, 20)
        Me.c_nv.TabIndex = 85
        '
        'c_nt
        '
        Me.c_nt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nt.ForeColor = System.Drawing.Color.Black
        Me.c_nt.Location = New System.Drawing.Point(267, 32)
        Me.c_nt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_nt.Name = "c_nt"
        Me.c_nt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_nt.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_nt.NumReadOnly = True
        Me.c_nt.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_nt.Size = New System.Drawing.Size(80, 20)
        Me.c_nt.TabIndex = 87
        '
        'c_nt_txt
        '
        Me.c_nt_txt.AutoSize = True
        Me.c_nt_txt.Location = New System.Drawing.Point(3, 36)
        Me.c_nt_txt.Name = "c_nt_txt"
        Me.c_nt_txt.Size = New System.Drawing.Size(94, 13)
        Me.c_nt_txt.TabIndex = 86
        Me.c_nt_txt.Text = "Numero di triangoli"
        '
        'c_ibs_z
        '
        Me.c_ibs_z.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ibs_z.ForeColor = System.Drawing.Color.Black
        Me.c_ibs_z.Location = New System.Drawing.Point(287, 4)
        Me.c_ibs_z.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ibs_z.Name = "c_ibs_z"
        Me.c_ibs_z.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ibs_z.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ibs_z.NumReadOnly = True
        Me.c_ibs_z.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ibs_z.Size = New System.Drawing.Size(60, 20)
        Me.c_ibs_z.TabIndex = 89
        '
        'c_ce_txt
        '
        Me.c_ce_txt.AutoSize = True
        Me.c_ce_txt.Location = New System.Drawing.Point(3, 8)
        Me.c_ce_txt.Name = "c_ce_txt"
        Me.c_ce_txt.Size = New System.Drawing.Size(98, 13)
        Me.c_ce_txt.TabIndex = 88
        Me.c_ce_txt.Text = "Coordinate estreme"
        '
        'c_ltmin
        '
        Me.c_ltmin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ltmin.ForeColor = System.Drawing.Color.Black
        Me.c_ltmin.Location = New System.Drawing.Point(267, 4)
        Me.c_ltmin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ltmin.Name = "c_ltmin"
        Me.c_ltmin.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ltmin.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ltmin.NumReadOnly = True
        Me.c_ltmin.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ltmin.Size = New System.Drawing.Size(80, 20)
        Me.c_ltmin.TabIndex = 91
        '
        'c_ltmin_txt
        '
        Me.c_ltmin_txt.AutoSize = True
        Me.c_ltmin_txt.Location = New System.Drawing.Point(3, 8)
        Me.c_ltmin_txt.Name = "c_ltmin_txt"
        Me.c_ltmin_txt.Size = New System.Drawing.Size(157, 13)
        Me.c_ltmin_txt.TabIndex = 90
        Me.c_ltmin_txt.Text = "Lunghezza minima lato triangolo"
        '
        'c_ibs_y
        '
        Me.c_ibs_y.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ibs_y.ForeColor = System.Drawing.Color.Black
        Me.c_ibs_y.Location = New System.Drawing.Point(221, 4)
        Me.c_ibs_y.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ibs_y.Name = "c_ibs_y"
        Me.c_ibs_y.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ibs_y.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ibs_y.NumReadOnly = True
        Me.c_ibs_y.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ibs_y.Size = New System.Drawing.Size(60, 20)
        Me.c_ibs_y.TabIndex = 92
        '
        'c_ibs_x
        '
        Me.c_ibs_x.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ibs_x.ForeColor = System.Drawing.Color.Black
        Me.c_ibs_x.Location = New System.Drawing.Point(155, 4)
        Me.c_ibs_x.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ibs_x.Name = "c_ibs_x"
        Me.c_ibs_x.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ibs_x.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ibs_x.NumReadOnly = True
        Me.c_ibs_x.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ibs_x.Size = New System.Drawing.Size(60, 20)
        Me.c_ibs_x.TabIndex = 93
        '
        'c_ias_x
        '
        Me.c_ias_x.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ias_x.ForeColor = System.Drawing.Color.Black
        Me.c_ias_x.Location = New System.Drawing.Point(155, 32)
        Me.c_ias_x.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ias_x.Name = "c_ias_x"
        Me.c_ias_x.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ias_x.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ias_x.NumReadOnly = True
        Me.c_ias_x.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ias_x.Size = New System.Drawing.Size(60, 20)
        Me.c_ias_x.TabIndex = 96
        '
        'c_ias_y
        '
        Me.c_ias_y.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ias_y.ForeColor = System.Drawing.Color.Black
        Me.c_ias_y.Location = New System.Drawing.Point(221, 32)
        Me.c_ias_y.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ias_y.Name = "c_ias_y"
        Me.c_ias_y.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ias_y.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ias_y.NumReadOnly = True
        Me.c_ias_y.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ias_y.Size = New System.Drawing.Size(60, 20)
        Me.c_ias_y.TabIndex = 95
        '
        'c_ias_z
        '
        Me.c_ias_z.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ias_z.ForeColor = System.Drawing.Color.Black
        Me.c_ias_z.Location = New System.Drawing.Point(287, 32)
        Me.c_ias_z.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ias_z.Name = "c_ias_z"
        Me.c_ias_z.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ias_z.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ias_z.NumReadOnly = True
        Me.c_ias_z.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ias_z.Size = New System.Drawing.Size(60, 20)
        Me.c_ias_z.TabIndex = 94
        '
        'c_ibd_x
        '
        Me.c_ibd_x.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ibd_x.ForeColor = System.Drawing.Color.Black
        Me.c_ibd_x.Location = New System.Drawing.Point(155, 60)
        Me.c_ibd_x.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ibd_x.Name = "c_ibd_x"
        Me.c_ibd_x.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ibd_x.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ibd_x.NumReadOnly = True
        Me.c_ibd_x.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ibd_x.Size = New System.Drawing.Size(60, 20)
        Me.c_ibd_x.TabIndex = 99
        '
        'c_ibd_y
        '
        Me.c_ibd_y.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ibd_y.ForeColor = System.Drawing.Color.Black
        Me.c_ibd_y.Location = New System.Drawing.Point(221, 60)
        Me.c_ibd_y.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ibd_y.Name = "c_ibd_y"
        Me.c_ibd_y.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ibd_y.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ibd_y.NumReadOnly = True
        Me.c_ibd_y.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ibd_y.Size = New System.Drawing.Size(60, 20)
        Me.c_ibd_y.TabIndex = 98
        '
        'c_ibd_z
        '
        Me.c_ibd_z.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ibd_z.ForeColor = System.Drawing.Color.Black
        Me.c_ibd_z.Location = New System.Drawing.Point(287, 60)
        Me.c_ibd_z.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ibd_z.Name = "c_ibd_z"
        Me.c_ibd_z.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ibd_z.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ibd_z.NumReadOnly = True
        Me.c_ibd_z.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ibd_z.Size = New System.Drawing.Size(60, 20)
        Me.c_ibd_z.TabIndex = 97
        '
        'c_iad_x
        '
        Me.c_iad_x.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_iad_x.ForeColor = System.Drawing.Color.Black
        Me.c_iad_x.Location = New System.Drawing.Point(155, 88)
        Me.c_iad_x.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_iad_x.Name = "c_iad_x"
        Me.c_iad_x.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_iad_x.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_iad_x.NumReadOnly = True
        Me.c_iad_x.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_iad_x.Size = New System.Drawing.Size(60, 20)
        Me.c_iad_x.TabIndex = 102
        '
        'c_iad_y
        '
        Me.c_iad_y.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_iad_y.ForeColor = System.Drawing.Color.Black
        Me.c_iad_y.Location = New System.Drawing.Point(221, 88)
        Me.c_iad_y.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_iad_y.Name = "c_iad_y"
        Me.c_iad_y.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_iad_y.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_iad_y.NumReadOnly = True
        Me.c_iad_y.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_iad_y.Size = New System.Drawing.Size(60, 20)
        Me.c_iad_y.TabIndex = 101
        '
        'c_iad_z
        '
        Me.c_iad_z.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_iad_z.ForeColor = System.Drawing.Color.Black
        Me.c_iad_z.Location = New System.Drawing.Point(287, 88)
        Me.c_iad_z.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_iad_z.Name = "c_iad_z"
        Me.c_iad_z.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_iad_z.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_iad_z.NumReadOnly = True
        Me.c_iad_z.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_iad_z.Size = New System.Drawing.Size(60, 20)
        Me.c_iad_z.TabIndex = 100
        '
        'c_ltmax
        '
        Me.c_ltmax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ltmax.ForeColor = System.Drawing.Color.Black
        Me.c_ltmax.Location = New System.Drawing.Point(267, 32)
        Me.c_ltmax.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ltmax.Name = "c_ltmax"
        Me.c_ltmax.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ltmax.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ltmax.NumReadOnly = True
        Me.c_ltmax.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ltmax.Size = New System.Drawing.Size(80, 20)
        Me.c_ltmax.TabIndex = 104
        '
        'c_ltmax_txt
        '
        Me.c_ltmax_txt.AutoSize = True
        Me.c_ltmax_txt.Location = New System.Drawing.Point(3, 36)
        Me.c_ltmax_txt.Name = "c_ltmax_txt"
        Me.c_ltmax_txt.Size = New System.Drawing.Size(165, 13)
        Me.c_ltmax_txt.TabIndex = 103
        Me.c_ltmax_txt.Text = "Lunghezza massima lato triangolo"
        '
        'c_ltmed
        '
        Me.c_ltmed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ltmed.ForeColor = System.Drawing.Color.Black
        Me.c_ltmed.Location = New System.Drawing.Point(267, 60)
        Me.c_ltmed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ltmed.Name = "c_ltmed"
        Me.c_ltmed.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_ltmed.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_ltmed.NumReadOnly = True
        Me.c_ltmed.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_ltmed.Size = New System.Drawing.Size(80, 20)
        Me.c_ltmed.TabIndex = 106
        '
        'c_ltmed_txt
        '
        Me.c_ltmed_txt.AutoSize = True
        Me.c_ltmed_txt.Location = New System.Drawing.Point(3, 64)
        Me.c_ltmed_txt.Name = "c_ltmed_txt"
        Me.c_ltmed_txt.Size = New System.Drawing.Size(153, 13)
        Me.c_ltmed_txt.TabIndex = 105
        Me.c_ltmed_txt.Text = "Lunghezza media lato triangolo"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.c_nv)
        Me.Panel1.Controls.Add(Me.c_nv_txt)
        Me.Panel1.Controls.Add(Me.c_nt_txt)
        Me.Panel1.Controls.Add(Me.c_nt)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 58)
        Me.Panel1.TabIndex = 107
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.c_ibs_z)
        Me.Panel2.Controls.Add(Me.c_ce_txt)
        Me.Panel2.Controls.Add(Me.c_ibs_y)
        Me.Panel2.Controls.Add(Me.c_ibs_x)
        Me.Panel2.Controls.Add(Me.c_ias_z)
        Me.Panel2.Controls.Add(Me.c_ias_y)
        Me.Panel2.Controls.Add(Me.c_iad_x)
        Me.Panel2.Controls.Add(Me.c_ias_x)
        Me.Panel2.Controls.Add(Me.c_iad_y)
        Me.Panel2.Controls.Add(Me.c_ibd_z)
        Me.Panel2.Controls.Add(Me.c_iad_z)
        Me.Panel2.Controls.Add(Me.c_ibd_y)
        Me.Panel2.Controls.Add(Me.c_ibd_x)
        Me.Panel2.Location = New System.Drawing.Point(3, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(350, 116)
        Me.Panel2.TabIndex = 108
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel4)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(714, 294)
        Me.FlowLayoutPanel1.TabIndex = 109
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.c_ltmin)
        Me.Panel3.Controls.Add(Me.c_ltmin_txt)
        Me.Panel3.Controls.Add(Me.c_ltmed)
        Me.Panel3.Controls.Add(Me.c_ltmax_txt)
        Me.Panel3.Controls.Add(Me.c_ltmed_txt)
        Me.Panel3.Controls.Add(Me.c_ltmax)
        Me.Panel3.Location = New System.Drawing.Point(3, 189)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(350, 88)
        Me.Panel3.TabIndex = 110
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.c_tter)
        Me.Panel4.Controls.Add(Me.c_st)
        Me.Panel4.Controls.Add(Me.c_st_txt)
        Me.Panel4.Location = New System.Drawing.Point(359, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(350, 274)
        Me.Panel4.TabIndex = 111
        '
        'c_st
        '
        Me.c_st.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_st.ForeColor = System.Drawing.Color.Black
        Me.c_st.Location = New System.Drawing.Point(268, 4)
        Me.c_st.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_st.Name = "c_st"
        Me.c_st.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Superficie, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.c_st.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.commerciale, 2, 6, -1, 0)
        Me.c_st.NumReadOnly = True
        Me.c_st.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SfondoGiallo
        Me.c_st.Size = New System.Drawing.Size(80, 20)
        Me.c_st.TabIndex = 93
        '
        'c_st_txt
        '
        Me.c_st_txt.AutoSize = True
        Me.c_st_txt.Location = New System.Drawing.Point(4, 8)
        Me.c_st_txt.Name = "c_st_txt"
        Me.c_st_txt.Size = New System.Drawing.Size(83, 13)
        Me.c_st_txt.TabIndex = 92
        Me.c_st_txt.Text = "Superficie totale"
        '
        'c_tter
        '
        Me.c_tter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tter.AutoScroll = True
        Me.c_tter.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_tter.BackColor = System.Drawing.SystemColors.Window
        Me.c_tter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_tter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_tter.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.SfondoGiallo
        Me.c_tter.GriTitoloColLar = 20
        Me.c_tter.Location = New System.Drawing.Point(3, 31)
        Me.c_tter.Name = "c_tter"
        Me.c_tter.Size = New System.Drawing.Size(342, 238)
        Me.c_tter.TabIndex = 94
        '
        'DlgInfoGen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(738, 347)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgInfoGen"
        Me.ShowInTaskbar = False
        Me.Text = "Informazioni Generali"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_nv_txt As System.Windows.Forms.Label
    Friend WithEvents c_nv As MideVan.CtrNumero
    Friend WithEvents c_nt As MideVan.CtrNumero
    Friend WithEvents c_nt_txt As System.Windows.Forms.Label
    Friend WithEvents c_ibs_z As MideVan.CtrNumero
    Friend WithEvents c_ce_txt As System.Windows.Forms.Label
    Friend WithEvents c_ltmin As MideVan.CtrNumero
    Friend WithEvents c_ltmin_txt As System.Windows.Forms.Label
    Friend WithEvents c_ibs_y As MideVan.CtrNumero
    Friend WithEvents c_ibs_x As MideVan.CtrNumero
    Friend WithEvents c_ias_x As MideVan.CtrNumero
    Friend WithEvents c_ias_y As MideVan.CtrNumero
    Friend WithEvents c_ias_z As MideVan.CtrNumero
    Friend WithEvents c_ibd_x As MideVan.CtrNumero
    Friend WithEvents c_ibd_y As MideVan.CtrNumero
    Friend WithEvents c_ibd_z As MideVan.CtrNumero
    Friend WithEvents c_iad_x As MideVan.CtrNumero
    Friend WithEvents c_iad_y As MideVan.CtrNumero
    Friend WithEvents c_iad_z As MideVan.CtrNumero
    Friend WithEvents c_ltmax As MideVan.CtrNumero
    Friend WithEvents c_ltmax_txt As System.Windows.Forms.Label
    Friend WithEvents c_ltmed As MideVan.CtrNumero
    Friend WithEvents c_ltmed_txt As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents c_st As MideVan.CtrNumero
    Friend WithEvents c_st_txt As System.Windows.Forms.Label
    Friend WithEvents c_tter As MideVan.CtrGriStringhe
End Class
