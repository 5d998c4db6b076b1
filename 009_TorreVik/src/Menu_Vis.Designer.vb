<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menu_Vis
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Menu_Vis))
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label243 = New System.Windows.Forms.Label()
        Me.Label244 = New System.Windows.Forms.Label()
        Me.cad = New MideVan.CtrMiniCad()
        Me.menu_mouse = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OttimizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cm_salvaDXF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cm_chiudiFunz = New System.Windows.Forms.ToolStripMenuItem()
        Me.txt_fs = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_A = New System.Windows.Forms.TextBox()
        Me.txt_J = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_q = New MideVan.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_mom = New System.Windows.Forms.TextBox()
        Me.txt_Nor = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lb_fs = New System.Windows.Forms.Label()
        Me.cb_mmax = New System.Windows.Forms.CheckBox()
        Me.cb_verSez = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cb_otm = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel23.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.cad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menu_mouse.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel23
        '
        Me.Panel23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel23.Controls.Add(Me.TrackBar1)
        Me.Panel23.Location = New System.Drawing.Point(740, 12)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(47, 360)
        Me.Panel23.TabIndex = 169
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TrackBar1.Location = New System.Drawing.Point(0, 0)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TrackBar1.Size = New System.Drawing.Size(45, 356)
        Me.TrackBar1.TabIndex = 167
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar1.Value = 100
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label243)
        Me.Panel1.Controls.Add(Me.Label244)
        Me.Panel1.Controls.Add(Me.cad)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(722, 360)
        Me.Panel1.TabIndex = 170
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(43, 342)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(334, 12)
        Me.Label8.TabIndex = 192
        Me.Label8.Text = "[muovere il cursore sulla destra o cliccare direttamente sulla grafica principale" & _
            "]"
        '
        'Label243
        '
        Me.Label243.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label243.AutoSize = True
        Me.Label243.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label243.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.Location = New System.Drawing.Point(4, 4)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(32, 14)
        Me.Label243.TabIndex = 5
        Me.Label243.Text = "Valle"
        '
        'Label244
        '
        Me.Label244.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label244.AutoSize = True
        Me.Label244.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label244.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label244.Location = New System.Drawing.Point(4, 340)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(37, 14)
        Me.Label244.TabIndex = 6
        Me.Label244.Text = "Monte"
        '
        'cad
        '
        Me.cad.BackColor = System.Drawing.Color.White
        Me.cad.CadSoloLimitiTZ = False
        Me.cad.ContextMenuStrip = Me.menu_mouse
        Me.cad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cad.Location = New System.Drawing.Point(0, 0)
        Me.cad.Margin = New System.Windows.Forms.Padding(4)
        Me.cad.Name = "cad"
        Me.cad.Size = New System.Drawing.Size(718, 356)
        Me.cad.TabIndex = 1
        '
        'menu_mouse
        '
        Me.menu_mouse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menu_mouse.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OttimizzaToolStripMenuItem, Me.ToolStripSeparator3, Me.cm_salvaDXF, Me.cm_chiudiFunz})
        Me.menu_mouse.Name = "ContextMenuStrip1"
        Me.menu_mouse.Size = New System.Drawing.Size(174, 76)
        '
        'OttimizzaToolStripMenuItem
        '
        Me.OttimizzaToolStripMenuItem.Image = CType(resources.GetObject("OttimizzaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OttimizzaToolStripMenuItem.Name = "OttimizzaToolStripMenuItem"
        Me.OttimizzaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OttimizzaToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.OttimizzaToolStripMenuItem.Text = "Ottimizza"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(170, 6)
        '
        'cm_salvaDXF
        '
        Me.cm_salvaDXF.Image = CType(resources.GetObject("cm_salvaDXF.Image"), System.Drawing.Image)
        Me.cm_salvaDXF.Name = "cm_salvaDXF"
        Me.cm_salvaDXF.Size = New System.Drawing.Size(173, 22)
        Me.cm_salvaDXF.Text = "Salva  "".dxf"""
        '
        'cm_chiudiFunz
        '
        Me.cm_chiudiFunz.Image = CType(resources.GetObject("cm_chiudiFunz.Image"), System.Drawing.Image)
        Me.cm_chiudiFunz.Name = "cm_chiudiFunz"
        Me.cm_chiudiFunz.Size = New System.Drawing.Size(173, 22)
        Me.cm_chiudiFunz.Text = "Salva immagine"
        '
        'txt_fs
        '
        Me.txt_fs.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txt_fs.Location = New System.Drawing.Point(351, 23)
        Me.txt_fs.Name = "txt_fs"
        Me.txt_fs.ReadOnly = True
        Me.txt_fs.Size = New System.Drawing.Size(65, 20)
        Me.txt_fs.TabIndex = 176
        Me.txt_fs.Text = "- - -"
        Me.txt_fs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_fs.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(14, 381)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 14)
        Me.Label4.TabIndex = 172
        Me.Label4.Text = "Area = "
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(33, 400)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 14)
        Me.Label1.TabIndex = 174
        Me.Label1.Text = "J = "
        '
        'txt_A
        '
        Me.txt_A.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_A.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txt_A.Location = New System.Drawing.Point(55, 378)
        Me.txt_A.Name = "txt_A"
        Me.txt_A.ReadOnly = True
        Me.txt_A.Size = New System.Drawing.Size(76, 20)
        Me.txt_A.TabIndex = 175
        Me.txt_A.Text = "- - -"
        Me.txt_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_J
        '
        Me.txt_J.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_J.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txt_J.Location = New System.Drawing.Point(55, 397)
        Me.txt_J.Name = "txt_J"
        Me.txt_J.ReadOnly = True
        Me.txt_J.Size = New System.Drawing.Size(76, 20)
        Me.txt_J.TabIndex = 176
        Me.txt_J.Text = "- - -"
        Me.txt_J.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(149, 381)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(9, 10)
        Me.Label14.TabIndex = 178
        Me.Label14.Text = "2"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(133, 381)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 14)
        Me.Label15.TabIndex = 177
        Me.Label15.Text = "cm"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(149, 400)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(9, 10)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "4"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(133, 400)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 14)
        Me.Label3.TabIndex = 179
        Me.Label3.Text = "cm"
        '
        'c_q
        '
        Me.c_q.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_q.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_q.ForeColor = System.Drawing.Color.Black
        Me.c_q.Location = New System.Drawing.Point(733, 389)
        Me.c_q.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_q.Name = "c_q"
        Me.c_q.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_q.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Off
        Me.c_q.Size = New System.Drawing.Size(54, 20)
        Me.c_q.TabIndex = 182
        Me.ToolTip1.SetToolTip(Me.c_q, "Quota di Analisi")
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(737, 374)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 14)
        Me.Label5.TabIndex = 183
        Me.Label5.Text = "- quota -"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(170, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 14)
        Me.Label7.TabIndex = 190
        Me.Label7.Text = "daN*cm"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(170, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 14)
        Me.Label9.TabIndex = 188
        Me.Label9.Text = "daN"
        '
        'txt_mom
        '
        Me.txt_mom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_mom.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txt_mom.Location = New System.Drawing.Point(92, 23)
        Me.txt_mom.Name = "txt_mom"
        Me.txt_mom.ReadOnly = True
        Me.txt_mom.Size = New System.Drawing.Size(76, 20)
        Me.txt_mom.TabIndex = 187
        Me.txt_mom.Text = "- - -"
        Me.txt_mom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_Nor
        '
        Me.txt_Nor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_Nor.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txt_Nor.Location = New System.Drawing.Point(92, 4)
        Me.txt_Nor.Name = "txt_Nor"
        Me.txt_Nor.ReadOnly = True
        Me.txt_Nor.Size = New System.Drawing.Size(76, 20)
        Me.txt_Nor.TabIndex = 186
        Me.txt_Nor.Text = "- - -"
        Me.txt_Nor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(53, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 14)
        Me.Label10.TabIndex = 185
        Me.Label10.Text = "Mom = "
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(58, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 14)
        Me.Label11.TabIndex = 184
        Me.Label11.Text = "Nor = "
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lb_fs)
        Me.Panel2.Controls.Add(Me.txt_fs)
        Me.Panel2.Controls.Add(Me.cb_mmax)
        Me.Panel2.Controls.Add(Me.cb_verSez)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txt_mom)
        Me.Panel2.Controls.Add(Me.txt_Nor)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Location = New System.Drawing.Point(175, 373)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(534, 49)
        Me.Panel2.TabIndex = 191
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(2, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 24)
        Me.Label6.TabIndex = 192
        Me.Label6.Text = "attiva " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "verif.Sez."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lb_fs
        '
        Me.lb_fs.AutoSize = True
        Me.lb_fs.BackColor = System.Drawing.Color.Transparent
        Me.lb_fs.Location = New System.Drawing.Point(242, 26)
        Me.lb_fs.Name = "lb_fs"
        Me.lb_fs.Size = New System.Drawing.Size(107, 14)
        Me.lb_fs.TabIndex = 191
        Me.lb_fs.Text = "fattore di sicurezza :"
        Me.lb_fs.Visible = False
        '
        'cb_mmax
        '
        Me.cb_mmax.AutoSize = True
        Me.cb_mmax.Checked = True
        Me.cb_mmax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_mmax.Location = New System.Drawing.Point(246, 5)
        Me.cb_mmax.Name = "cb_mmax"
        Me.cb_mmax.Size = New System.Drawing.Size(232, 18)
        Me.cb_mmax.TabIndex = 177
        Me.cb_mmax.Text = "visualizza ""le condizioni di rottura"" materiali"
        Me.cb_mmax.UseVisualStyleBackColor = True
        Me.cb_mmax.Visible = False
        '
        'cb_verSez
        '
        Me.cb_verSez.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cb_verSez.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_verSez.Image = CType(resources.GetObject("cb_verSez.Image"), System.Drawing.Image)
        Me.cb_verSez.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_verSez.Location = New System.Drawing.Point(11, 25)
        Me.cb_verSez.Name = "cb_verSez"
        Me.cb_verSez.Size = New System.Drawing.Size(32, 20)
        Me.cb_verSez.TabIndex = 0
        Me.cb_verSez.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.cb_verSez, "Attiva Verifica Sezione")
        Me.cb_verSez.UseVisualStyleBackColor = True
        '
        'cb_otm
        '
        Me.cb_otm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cb_otm.AutoSize = True
        Me.cb_otm.BackColor = System.Drawing.Color.Transparent
        Me.cb_otm.Checked = True
        Me.cb_otm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_otm.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_otm.Location = New System.Drawing.Point(727, 410)
        Me.cb_otm.Name = "cb_otm"
        Me.cb_otm.Size = New System.Drawing.Size(68, 16)
        Me.cb_otm.TabIndex = 2
        Me.cb_otm.Text = "otmz. auto"
        Me.cb_otm.UseVisualStyleBackColor = False
        '
        'Menu_Vis
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(793, 424)
        Me.Controls.Add(Me.cb_otm)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.c_q)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txt_J)
        Me.Controls.Add(Me.txt_A)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel23)
        Me.Controls.Add(Me.Label5)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(20, 95)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Menu_Vis"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  Sezione Elevato"
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.cad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menu_mouse.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cad As MideVan.CtrMiniCad
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_A As System.Windows.Forms.TextBox
    Friend WithEvents txt_J As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_q As MideVan.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_mom As System.Windows.Forms.TextBox
    Friend WithEvents txt_Nor As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cb_verSez As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cb_otm As System.Windows.Forms.CheckBox
    Friend WithEvents Label243 As System.Windows.Forms.Label
    Friend WithEvents Label244 As System.Windows.Forms.Label
    Friend WithEvents txt_fs As System.Windows.Forms.TextBox
    Friend WithEvents cb_mmax As System.Windows.Forms.CheckBox
    Friend WithEvents lb_fs As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents menu_mouse As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OttimizzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cm_salvaDXF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cm_chiudiFunz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
