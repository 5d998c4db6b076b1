<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_materiali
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_materiali))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Bt_Chiudi_mat = New System.Windows.Forms.Button()
        Me.Bt_Annulla_mat = New System.Windows.Forms.Button()
        Me.Bt_SalvaChiu_mat = New System.Windows.Forms.Button()
        Me.Lb_generazione_mat = New System.Windows.Forms.Label()
        Me.Pb_generazione_mat = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cmb_cl_espo_fond_mat = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Tb_Dmax_fond_mat = New System.Windows.Forms.TextBox()
        Me.Cmb_slump_fond_mat = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Ck_cls_fond_mat = New System.Windows.Forms.CheckBox()
        Me.Ck_prescrizioni_mat = New System.Windows.Forms.CheckBox()
        Me.Bt_aggiorna_mat = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Cmb_cl_espo_elev_mat = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Tb_Dmax_elev_mat = New System.Windows.Forms.TextBox()
        Me.Cmb_slump_elev_mat = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Ck_acciaioCarp_mat = New System.Windows.Forms.CheckBox()
        Me.Ck_cls_elev_mat = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Bt_SalvaVis_mat = New System.Windows.Forms.Button()
        Me.Lb_titolo_cap = New System.Windows.Forms.Label()
        Me.Rt_materiali = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2.SuspendLayout()
        CType(Me.Pb_generazione_mat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Bt_Chiudi_mat)
        Me.Panel2.Controls.Add(Me.Bt_Annulla_mat)
        Me.Panel2.Controls.Add(Me.Bt_SalvaChiu_mat)
        Me.Panel2.Controls.Add(Me.Lb_generazione_mat)
        Me.Panel2.Controls.Add(Me.Pb_generazione_mat)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Cmb_cl_espo_fond_mat)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Tb_Dmax_fond_mat)
        Me.Panel2.Controls.Add(Me.Cmb_slump_fond_mat)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Ck_cls_fond_mat)
        Me.Panel2.Controls.Add(Me.Ck_prescrizioni_mat)
        Me.Panel2.Controls.Add(Me.Bt_aggiorna_mat)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Cmb_cl_espo_elev_mat)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Tb_Dmax_elev_mat)
        Me.Panel2.Controls.Add(Me.Cmb_slump_elev_mat)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Ck_acciaioCarp_mat)
        Me.Panel2.Controls.Add(Me.Ck_cls_elev_mat)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Bt_SalvaVis_mat)
        Me.Panel2.Controls.Add(Me.Lb_titolo_cap)
        Me.Panel2.Location = New System.Drawing.Point(0, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(354, 656)
        Me.Panel2.TabIndex = 9
        '
        'Bt_Chiudi_mat
        '
        Me.Bt_Chiudi_mat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Chiudi_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Chiudi_mat.ForeColor = System.Drawing.Color.Black
        Me.Bt_Chiudi_mat.Image = CType(resources.GetObject("Bt_Chiudi_mat.Image"), System.Drawing.Image)
        Me.Bt_Chiudi_mat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Chiudi_mat.Location = New System.Drawing.Point(162, 599)
        Me.Bt_Chiudi_mat.Name = "Bt_Chiudi_mat"
        Me.Bt_Chiudi_mat.Size = New System.Drawing.Size(70, 25)
        Me.Bt_Chiudi_mat.TabIndex = 13
        Me.Bt_Chiudi_mat.Text = "Chiudi"
        Me.Bt_Chiudi_mat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Chiudi_mat.UseVisualStyleBackColor = True
        '
        'Bt_Annulla_mat
        '
        Me.Bt_Annulla_mat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Annulla_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Annulla_mat.ForeColor = System.Drawing.Color.Black
        Me.Bt_Annulla_mat.Image = CType(resources.GetObject("Bt_Annulla_mat.Image"), System.Drawing.Image)
        Me.Bt_Annulla_mat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Annulla_mat.Location = New System.Drawing.Point(238, 600)
        Me.Bt_Annulla_mat.Name = "Bt_Annulla_mat"
        Me.Bt_Annulla_mat.Size = New System.Drawing.Size(80, 25)
        Me.Bt_Annulla_mat.TabIndex = 14
        Me.Bt_Annulla_mat.Text = "Annulla"
        Me.Bt_Annulla_mat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Annulla_mat.UseVisualStyleBackColor = True
        '
        'Bt_SalvaChiu_mat
        '
        Me.Bt_SalvaChiu_mat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaChiu_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaChiu_mat.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaChiu_mat.Image = CType(resources.GetObject("Bt_SalvaChiu_mat.Image"), System.Drawing.Image)
        Me.Bt_SalvaChiu_mat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaChiu_mat.Location = New System.Drawing.Point(34, 599)
        Me.Bt_SalvaChiu_mat.Name = "Bt_SalvaChiu_mat"
        Me.Bt_SalvaChiu_mat.Size = New System.Drawing.Size(125, 25)
        Me.Bt_SalvaChiu_mat.TabIndex = 12
        Me.Bt_SalvaChiu_mat.Text = "Salva e Chiudi"
        Me.Bt_SalvaChiu_mat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaChiu_mat.UseVisualStyleBackColor = True
        '
        'Lb_generazione_mat
        '
        Me.Lb_generazione_mat.AutoSize = True
        Me.Lb_generazione_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_generazione_mat.ForeColor = System.Drawing.Color.ForestGreen
        Me.Lb_generazione_mat.Location = New System.Drawing.Point(103, 489)
        Me.Lb_generazione_mat.Name = "Lb_generazione_mat"
        Me.Lb_generazione_mat.Size = New System.Drawing.Size(196, 14)
        Me.Lb_generazione_mat.TabIndex = 129
        Me.Lb_generazione_mat.Text = "Sto generando la relazione..."
        Me.Lb_generazione_mat.Visible = False
        '
        'Pb_generazione_mat
        '
        Me.Pb_generazione_mat.Image = CType(resources.GetObject("Pb_generazione_mat.Image"), System.Drawing.Image)
        Me.Pb_generazione_mat.Location = New System.Drawing.Point(65, 479)
        Me.Pb_generazione_mat.Name = "Pb_generazione_mat"
        Me.Pb_generazione_mat.Size = New System.Drawing.Size(32, 32)
        Me.Pb_generazione_mat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_generazione_mat.TabIndex = 128
        Me.Pb_generazione_mat.TabStop = False
        Me.Pb_generazione_mat.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(62, 267)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(241, 14)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Classificazione secondo UNI-EN 206-1:"
        '
        'Cmb_cl_espo_fond_mat
        '
        Me.Cmb_cl_espo_fond_mat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_cl_espo_fond_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_cl_espo_fond_mat.FormattingEnabled = True
        Me.Cmb_cl_espo_fond_mat.Location = New System.Drawing.Point(196, 354)
        Me.Cmb_cl_espo_fond_mat.Name = "Cmb_cl_espo_fond_mat"
        Me.Cmb_cl_espo_fond_mat.Size = New System.Drawing.Size(117, 22)
        Me.Cmb_cl_espo_fond_mat.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label9.Location = New System.Drawing.Point(62, 357)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 13)
        Me.Label9.TabIndex = 92
        Me.Label9.Text = "Classe esposizione"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label10.Location = New System.Drawing.Point(98, 324)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 91
        Me.Label10.Text = "[mm]"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label11.Location = New System.Drawing.Point(62, 324)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 88
        Me.Label11.Text = "D"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label12.Location = New System.Drawing.Point(76, 331)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 90
        Me.Label12.Text = "max"
        '
        'Tb_Dmax_fond_mat
        '
        Me.Tb_Dmax_fond_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_Dmax_fond_mat.Location = New System.Drawing.Point(196, 321)
        Me.Tb_Dmax_fond_mat.Name = "Tb_Dmax_fond_mat"
        Me.Tb_Dmax_fond_mat.Size = New System.Drawing.Size(117, 22)
        Me.Tb_Dmax_fond_mat.TabIndex = 6
        '
        'Cmb_slump_fond_mat
        '
        Me.Cmb_slump_fond_mat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_slump_fond_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_slump_fond_mat.FormattingEnabled = True
        Me.Cmb_slump_fond_mat.Location = New System.Drawing.Point(196, 288)
        Me.Cmb_slump_fond_mat.Name = "Cmb_slump_fond_mat"
        Me.Cmb_slump_fond_mat.Size = New System.Drawing.Size(117, 22)
        Me.Cmb_slump_fond_mat.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label13.Location = New System.Drawing.Point(62, 291)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 86
        Me.Label13.Text = "Slump"
        '
        'Ck_cls_fond_mat
        '
        Me.Ck_cls_fond_mat.AutoSize = True
        Me.Ck_cls_fond_mat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_cls_fond_mat.Location = New System.Drawing.Point(47, 243)
        Me.Ck_cls_fond_mat.Name = "Ck_cls_fond_mat"
        Me.Ck_cls_fond_mat.Size = New System.Drawing.Size(219, 17)
        Me.Ck_cls_fond_mat.TabIndex = 4
        Me.Ck_cls_fond_mat.Text = "Calcestruzzo armato (fondazione)"
        Me.Ck_cls_fond_mat.UseVisualStyleBackColor = True
        '
        'Ck_prescrizioni_mat
        '
        Me.Ck_prescrizioni_mat.AutoSize = True
        Me.Ck_prescrizioni_mat.Checked = True
        Me.Ck_prescrizioni_mat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ck_prescrizioni_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_prescrizioni_mat.Location = New System.Drawing.Point(11, 436)
        Me.Ck_prescrizioni_mat.Name = "Ck_prescrizioni_mat"
        Me.Ck_prescrizioni_mat.Size = New System.Drawing.Size(182, 18)
        Me.Ck_prescrizioni_mat.TabIndex = 9
        Me.Ck_prescrizioni_mat.Text = "2 - Prescrizioni Esecutive"
        Me.Ck_prescrizioni_mat.UseVisualStyleBackColor = True
        '
        'Bt_aggiorna_mat
        '
        Me.Bt_aggiorna_mat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_aggiorna_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_aggiorna_mat.ForeColor = System.Drawing.Color.Black
        Me.Bt_aggiorna_mat.Image = CType(resources.GetObject("Bt_aggiorna_mat.Image"), System.Drawing.Image)
        Me.Bt_aggiorna_mat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_aggiorna_mat.Location = New System.Drawing.Point(18, 568)
        Me.Bt_aggiorna_mat.Name = "Bt_aggiorna_mat"
        Me.Bt_aggiorna_mat.Size = New System.Drawing.Size(160, 25)
        Me.Bt_aggiorna_mat.TabIndex = 10
        Me.Bt_aggiorna_mat.Text = "Aggiorna anteprima"
        Me.Bt_aggiorna_mat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_aggiorna_mat.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label8.Location = New System.Drawing.Point(62, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(241, 14)
        Me.Label8.TabIndex = 82
        Me.Label8.Text = "Classificazione secondo UNI-EN 206-1:"
        '
        'Cmb_cl_espo_elev_mat
        '
        Me.Cmb_cl_espo_elev_mat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_cl_espo_elev_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_cl_espo_elev_mat.FormattingEnabled = True
        Me.Cmb_cl_espo_elev_mat.Location = New System.Drawing.Point(196, 192)
        Me.Cmb_cl_espo_elev_mat.Name = "Cmb_cl_espo_elev_mat"
        Me.Cmb_cl_espo_elev_mat.Size = New System.Drawing.Size(117, 22)
        Me.Cmb_cl_espo_elev_mat.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label7.Location = New System.Drawing.Point(62, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 13)
        Me.Label7.TabIndex = 80
        Me.Label7.Text = "Classe esposizione"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(98, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = "[mm]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(62, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "D"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(76, 169)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "max"
        '
        'Tb_Dmax_elev_mat
        '
        Me.Tb_Dmax_elev_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_Dmax_elev_mat.Location = New System.Drawing.Point(196, 159)
        Me.Tb_Dmax_elev_mat.Name = "Tb_Dmax_elev_mat"
        Me.Tb_Dmax_elev_mat.Size = New System.Drawing.Size(117, 22)
        Me.Tb_Dmax_elev_mat.TabIndex = 2
        '
        'Cmb_slump_elev_mat
        '
        Me.Cmb_slump_elev_mat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_slump_elev_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_slump_elev_mat.FormattingEnabled = True
        Me.Cmb_slump_elev_mat.Location = New System.Drawing.Point(196, 126)
        Me.Cmb_slump_elev_mat.Name = "Cmb_slump_elev_mat"
        Me.Cmb_slump_elev_mat.Size = New System.Drawing.Size(117, 22)
        Me.Cmb_slump_elev_mat.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(62, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "Slump"
        '
        'Ck_acciaioCarp_mat
        '
        Me.Ck_acciaioCarp_mat.AutoSize = True
        Me.Ck_acciaioCarp_mat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_acciaioCarp_mat.Location = New System.Drawing.Point(47, 401)
        Me.Ck_acciaioCarp_mat.Name = "Ck_acciaioCarp_mat"
        Me.Ck_acciaioCarp_mat.Size = New System.Drawing.Size(153, 17)
        Me.Ck_acciaioCarp_mat.TabIndex = 8
        Me.Ck_acciaioCarp_mat.Text = "Acciaio da carpenteria"
        Me.Ck_acciaioCarp_mat.UseVisualStyleBackColor = True
        '
        'Ck_cls_elev_mat
        '
        Me.Ck_cls_elev_mat.AutoSize = True
        Me.Ck_cls_elev_mat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_cls_elev_mat.Location = New System.Drawing.Point(47, 81)
        Me.Ck_cls_elev_mat.Name = "Ck_cls_elev_mat"
        Me.Ck_cls_elev_mat.Size = New System.Drawing.Size(218, 17)
        Me.Ck_cls_elev_mat.TabIndex = 0
        Me.Ck_cls_elev_mat.Text = "Calcestruzzo armato (elevazione)"
        Me.Ck_cls_elev_mat.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 14)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "1 - Caratteristiche meccaniche"
        '
        'Bt_SalvaVis_mat
        '
        Me.Bt_SalvaVis_mat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaVis_mat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaVis_mat.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaVis_mat.Image = CType(resources.GetObject("Bt_SalvaVis_mat.Image"), System.Drawing.Image)
        Me.Bt_SalvaVis_mat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaVis_mat.Location = New System.Drawing.Point(184, 568)
        Me.Bt_SalvaVis_mat.Name = "Bt_SalvaVis_mat"
        Me.Bt_SalvaVis_mat.Size = New System.Drawing.Size(150, 25)
        Me.Bt_SalvaVis_mat.TabIndex = 11
        Me.Bt_SalvaVis_mat.Text = "Salva e Visualizza"
        Me.Bt_SalvaVis_mat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaVis_mat.UseVisualStyleBackColor = True
        '
        'Lb_titolo_cap
        '
        Me.Lb_titolo_cap.AutoSize = True
        Me.Lb_titolo_cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_titolo_cap.Location = New System.Drawing.Point(3, 12)
        Me.Lb_titolo_cap.Name = "Lb_titolo_cap"
        Me.Lb_titolo_cap.Size = New System.Drawing.Size(190, 20)
        Me.Lb_titolo_cap.TabIndex = 13
        Me.Lb_titolo_cap.Text = "Relazione sui materiali"
        '
        'Rt_materiali
        '
        Me.Rt_materiali.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Rt_materiali.BackColor = System.Drawing.Color.GhostWhite
        Me.Rt_materiali.Location = New System.Drawing.Point(360, 2)
        Me.Rt_materiali.Name = "Rt_materiali"
        Me.Rt_materiali.ReadOnly = True
        Me.Rt_materiali.Size = New System.Drawing.Size(622, 656)
        Me.Rt_materiali.TabIndex = 10
        Me.Rt_materiali.Text = ""
        '
        'RD1_00_materiali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Rt_materiali)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RD1_00_materiali"
        Me.Text = "RELAZIONE SUI MATERIALI"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Pb_generazione_mat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Ck_acciaioCarp_mat As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_cls_elev_mat As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Bt_SalvaVis_mat As System.Windows.Forms.Button
    Friend WithEvents Lb_titolo_cap As System.Windows.Forms.Label
    Friend WithEvents Rt_materiali As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Cmb_slump_elev_mat As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_cl_espo_elev_mat As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Tb_Dmax_elev_mat As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Bt_aggiorna_mat As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Cmb_cl_espo_fond_mat As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Tb_Dmax_fond_mat As System.Windows.Forms.TextBox
    Friend WithEvents Cmb_slump_fond_mat As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Ck_cls_fond_mat As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_prescrizioni_mat As System.Windows.Forms.CheckBox
    Friend WithEvents Lb_generazione_mat As System.Windows.Forms.Label
    Friend WithEvents Pb_generazione_mat As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_Chiudi_mat As System.Windows.Forms.Button
    Friend WithEvents Bt_Annulla_mat As System.Windows.Forms.Button
    Friend WithEvents Bt_SalvaChiu_mat As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
