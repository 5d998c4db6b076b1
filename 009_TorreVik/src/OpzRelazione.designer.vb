<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpzRelazione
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpzRelazione))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.bt_crearel = New System.Windows.Forms.Button()
        Me.cb_1 = New System.Windows.Forms.CheckBox()
        Me.cb_4 = New System.Windows.Forms.CheckBox()
        Me.cb_2 = New System.Windows.Forms.CheckBox()
        Me.cb_3 = New System.Windows.Forms.CheckBox()
        Me.cb_5 = New System.Windows.Forms.CheckBox()
        Me.cb_6 = New System.Windows.Forms.CheckBox()
        Me.cb_7 = New System.Windows.Forms.CheckBox()
        Me.cb_8 = New System.Windows.Forms.CheckBox()
        Me.cb_9 = New System.Windows.Forms.CheckBox()
        Me.cb_10 = New System.Windows.Forms.CheckBox()
        Me.cb_11 = New System.Windows.Forms.CheckBox()
        Me.cb_16 = New System.Windows.Forms.CheckBox()
        Me.cb_15 = New System.Windows.Forms.CheckBox()
        Me.cb_14 = New System.Windows.Forms.CheckBox()
        Me.cb_17 = New System.Windows.Forms.CheckBox()
        Me.cb_19 = New System.Windows.Forms.CheckBox()
        Me.cb_18 = New System.Windows.Forms.CheckBox()
        Me.cb_22 = New System.Windows.Forms.CheckBox()
        Me.cb_21 = New System.Windows.Forms.CheckBox()
        Me.cb_20 = New System.Windows.Forms.CheckBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.bt_visAntRel = New System.Windows.Forms.Button()
        Me.p_ant_rel = New System.Windows.Forms.Panel()
        Me.ant_agg = New System.Windows.Forms.Button()
        Me.ant_lb = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.p_omnia = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lb_aspetta = New System.Windows.Forms.Label()
        Me.cb_24 = New System.Windows.Forms.CheckBox()
        Me.cb_22_d = New System.Windows.Forms.CheckBox()
        Me.cb_3_1 = New System.Windows.Forms.CheckBox()
        Me.cb_3_2 = New System.Windows.Forms.CheckBox()
        Me.cb_17_1 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cb_23 = New System.Windows.Forms.CheckBox()
        Me.cb_22_1 = New System.Windows.Forms.CheckBox()
        Me.cb_13 = New System.Windows.Forms.CheckBox()
        Me.cb_12 = New System.Windows.Forms.CheckBox()
        Me.cb_22_2 = New System.Windows.Forms.CheckBox()
        Me.cb_25 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.p_ant_rel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(289, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 49)
        Me.GroupBox1.TabIndex = 185
        Me.GroupBox1.TabStop = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Button3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button3.Location = New System.Drawing.Point(87, 29)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(85, 20)
        Me.Button3.TabIndex = 167
        Me.Button3.Text = "completa   "
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Button4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button4.Location = New System.Drawing.Point(2, 29)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(85, 20)
        Me.Button4.TabIndex = 166
        Me.Button4.Text = "ridotta      "
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Button2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button2.Location = New System.Drawing.Point(87, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 20)
        Me.Button2.TabIndex = 165
        Me.Button2.Text = "deseleziona Tutto"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button1.Location = New System.Drawing.Point(2, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 20)
        Me.Button1.TabIndex = 164
        Me.Button1.Text = "seleziona Tutto"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 16)
        Me.Label1.TabIndex = 182
        Me.Label1.Text = "ELENCO CAPITOLI E PARAGRAFI :"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(262, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(231, 50)
        Me.Label2.TabIndex = 184
        Me.Label2.Text = "Selezionare i Capitoli ed i Paragrafi che si desidera inserire in relazione,premere"& _
    " ""Crea Relazione"" e selezionare il formato di compilazione."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt_crearel
        '
        Me.bt_crearel.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.bt_crearel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_crearel.Image = CType(resources.GetObject("bt_crearel.Image"), System.Drawing.Image)
        Me.bt_crearel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.bt_crearel.Location = New System.Drawing.Point(146, 433)
        Me.bt_crearel.Name = "bt_crearel"
        Me.bt_crearel.Size = New System.Drawing.Size(72, 39)
        Me.bt_crearel.TabIndex = 183
        Me.bt_crearel.Text = "    Crea Relazione"
        Me.ToolTip1.SetToolTip(Me.bt_crearel, "Crea relazione")
        Me.bt_crearel.UseVisualStyleBackColor = False
        '
        'cb_1
        '
        Me.cb_1.AutoSize = True
        Me.cb_1.BackColor = System.Drawing.Color.Transparent
        Me.cb_1.Checked = True
        Me.cb_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_1.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_1.Location = New System.Drawing.Point(10, 28)
        Me.cb_1.Name = "cb_1"
        Me.cb_1.Size = New System.Drawing.Size(81, 17)
        Me.cb_1.TabIndex = 170
        Me.cb_1.Text = "Copertina"
        Me.cb_1.UseVisualStyleBackColor = False
        '
        'cb_4
        '
        Me.cb_4.AutoSize = True
        Me.cb_4.BackColor = System.Drawing.Color.Transparent
        Me.cb_4.Checked = True
        Me.cb_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_4.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_4.Location = New System.Drawing.Point(10, 76)
        Me.cb_4.Name = "cb_4"
        Me.cb_4.Size = New System.Drawing.Size(133, 17)
        Me.cb_4.TabIndex = 192
        Me.cb_4.Text = "Elementi strutturali"
        Me.cb_4.UseVisualStyleBackColor = False
        '
        'cb_2
        '
        Me.cb_2.AutoSize = True
        Me.cb_2.BackColor = System.Drawing.Color.Transparent
        Me.cb_2.Checked = True
        Me.cb_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_2.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_2.Location = New System.Drawing.Point(22, 44)
        Me.cb_2.Name = "cb_2"
        Me.cb_2.Size = New System.Drawing.Size(92, 17)
        Me.cb_2.TabIndex = 212
        Me.cb_2.Text = "Intestazione"
        Me.cb_2.UseVisualStyleBackColor = False
        '
        'cb_3
        '
        Me.cb_3.AutoSize = True
        Me.cb_3.BackColor = System.Drawing.Color.Transparent
        Me.cb_3.Checked = True
        Me.cb_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_3.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_3.Location = New System.Drawing.Point(22, 59)
        Me.cb_3.Name = "cb_3"
        Me.cb_3.Size = New System.Drawing.Size(264, 17)
        Me.cb_3.TabIndex = 213
        Me.cb_3.Text = "Disegno (pianta/        prospetto/        sezione)"
        Me.cb_3.UseVisualStyleBackColor = False
        '
        'cb_5
        '
        Me.cb_5.AutoSize = True
        Me.cb_5.BackColor = System.Drawing.Color.Transparent
        Me.cb_5.Checked = True
        Me.cb_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_5.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_5.Location = New System.Drawing.Point(22, 91)
        Me.cb_5.Name = "cb_5"
        Me.cb_5.Size = New System.Drawing.Size(130, 17)
        Me.cb_5.TabIndex = 214
        Me.cb_5.Text = "Muro e fondazione"
        Me.cb_5.UseVisualStyleBackColor = False
        '
        'cb_6
        '
        Me.cb_6.AutoSize = True
        Me.cb_6.BackColor = System.Drawing.Color.Transparent
        Me.cb_6.Checked = True
        Me.cb_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_6.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_6.Location = New System.Drawing.Point(34, 106)
        Me.cb_6.Name = "cb_6"
        Me.cb_6.Size = New System.Drawing.Size(67, 17)
        Me.cb_6.TabIndex = 215
        Me.cb_6.Text = "Sezioni"
        Me.cb_6.UseVisualStyleBackColor = False
        '
        'cb_7
        '
        Me.cb_7.AutoSize = True
        Me.cb_7.BackColor = System.Drawing.Color.Transparent
        Me.cb_7.Checked = True
        Me.cb_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_7.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_7.Location = New System.Drawing.Point(21, 121)
        Me.cb_7.Name = "cb_7"
        Me.cb_7.Size = New System.Drawing.Size(49, 17)
        Me.cb_7.TabIndex = 216
        Me.cb_7.Text = "Pali"
        Me.cb_7.UseVisualStyleBackColor = False
        '
        'cb_8
        '
        Me.cb_8.AutoSize = True
        Me.cb_8.BackColor = System.Drawing.Color.Transparent
        Me.cb_8.Checked = True
        Me.cb_8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_8.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_8.Location = New System.Drawing.Point(21, 136)
        Me.cb_8.Name = "cb_8"
        Me.cb_8.Size = New System.Drawing.Size(57, 17)
        Me.cb_8.TabIndex = 217
        Me.cb_8.Text = "Dente"
        Me.cb_8.UseVisualStyleBackColor = False
        '
        'cb_9
        '
        Me.cb_9.AutoSize = True
        Me.cb_9.BackColor = System.Drawing.Color.Transparent
        Me.cb_9.Checked = True
        Me.cb_9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_9.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_9.Location = New System.Drawing.Point(21, 151)
        Me.cb_9.Name = "cb_9"
        Me.cb_9.Size = New System.Drawing.Size(64, 17)
        Me.cb_9.TabIndex = 218
        Me.cb_9.Text = "Tiranti"
        Me.cb_9.UseVisualStyleBackColor = False
        '
        'cb_10
        '
        Me.cb_10.AutoSize = True
        Me.cb_10.BackColor = System.Drawing.Color.Transparent
        Me.cb_10.Checked = True
        Me.cb_10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_10.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_10.Location = New System.Drawing.Point(21, 166)
        Me.cb_10.Name = "cb_10"
        Me.cb_10.Size = New System.Drawing.Size(72, 17)
        Me.cb_10.TabIndex = 219
        Me.cb_10.Text = "Mensole"
        Me.cb_10.UseVisualStyleBackColor = False
        '
        'cb_11
        '
        Me.cb_11.AutoSize = True
        Me.cb_11.BackColor = System.Drawing.Color.Transparent
        Me.cb_11.Checked = True
        Me.cb_11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_11.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_11.Location = New System.Drawing.Point(10, 183)
        Me.cb_11.Name = "cb_11"
        Me.cb_11.Size = New System.Drawing.Size(69, 17)
        Me.cb_11.TabIndex = 220
        Me.cb_11.Text = "Terreno"
        Me.cb_11.UseVisualStyleBackColor = False
        '
        'cb_16
        '
        Me.cb_16.AutoSize = True
        Me.cb_16.BackColor = System.Drawing.Color.Transparent
        Me.cb_16.Checked = True
        Me.cb_16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_16.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_16.Location = New System.Drawing.Point(22, 274)
        Me.cb_16.Name = "cb_16"
        Me.cb_16.Size = New System.Drawing.Size(106, 17)
        Me.cb_16.TabIndex = 225
        Me.cb_16.Text = "sulla Struttura"
        Me.cb_16.UseVisualStyleBackColor = False
        '
        'cb_15
        '
        Me.cb_15.AutoSize = True
        Me.cb_15.BackColor = System.Drawing.Color.Transparent
        Me.cb_15.Checked = True
        Me.cb_15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_15.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_15.Location = New System.Drawing.Point(22, 259)
        Me.cb_15.Name = "cb_15"
        Me.cb_15.Size = New System.Drawing.Size(88, 17)
        Me.cb_15.TabIndex = 224
        Me.cb_15.Text = "sul Terreno"
        Me.cb_15.UseVisualStyleBackColor = False
        '
        'cb_14
        '
        Me.cb_14.AutoSize = True
        Me.cb_14.BackColor = System.Drawing.Color.Transparent
        Me.cb_14.Checked = True
        Me.cb_14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_14.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_14.Location = New System.Drawing.Point(10, 244)
        Me.cb_14.Name = "cb_14"
        Me.cb_14.Size = New System.Drawing.Size(67, 17)
        Me.cb_14.TabIndex = 223
        Me.cb_14.Text = "Carichi"
        Me.cb_14.UseVisualStyleBackColor = False
        '
        'cb_17
        '
        Me.cb_17.AutoSize = True
        Me.cb_17.BackColor = System.Drawing.Color.Transparent
        Me.cb_17.Checked = True
        Me.cb_17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_17.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_17.Location = New System.Drawing.Point(10, 229)
        Me.cb_17.Name = "cb_17"
        Me.cb_17.Size = New System.Drawing.Size(152, 17)
        Me.cb_17.TabIndex = 226
        Me.cb_17.Text = "Normativa e Materiali("
        Me.cb_17.UseVisualStyleBackColor = False
        '
        'cb_19
        '
        Me.cb_19.AutoSize = True
        Me.cb_19.BackColor = System.Drawing.Color.Transparent
        Me.cb_19.Checked = True
        Me.cb_19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_19.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_19.Location = New System.Drawing.Point(22, 319)
        Me.cb_19.Name = "cb_19"
        Me.cb_19.Size = New System.Drawing.Size(95, 17)
        Me.cb_19.TabIndex = 228
        Me.cb_19.Text = "tabella Ferri"
        Me.cb_19.UseVisualStyleBackColor = False
        '
        'cb_18
        '
        Me.cb_18.AutoSize = True
        Me.cb_18.BackColor = System.Drawing.Color.Transparent
        Me.cb_18.Checked = True
        Me.cb_18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_18.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_18.Location = New System.Drawing.Point(10, 304)
        Me.cb_18.Name = "cb_18"
        Me.cb_18.Size = New System.Drawing.Size(79, 17)
        Me.cb_18.TabIndex = 227
        Me.cb_18.Text = "Armatura"
        Me.cb_18.UseVisualStyleBackColor = False
        '
        'cb_22
        '
        Me.cb_22.AutoSize = True
        Me.cb_22.BackColor = System.Drawing.Color.Transparent
        Me.cb_22.Checked = True
        Me.cb_22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_22.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_22.Location = New System.Drawing.Point(22, 380)
        Me.cb_22.Name = "cb_22"
        Me.cb_22.Size = New System.Drawing.Size(91, 17)
        Me.cb_22.TabIndex = 231
        Me.cb_22.Text = "Strutturali ("
        Me.cb_22.UseVisualStyleBackColor = False
        '
        'cb_21
        '
        Me.cb_21.AutoSize = True
        Me.cb_21.BackColor = System.Drawing.Color.Transparent
        Me.cb_21.Checked = True
        Me.cb_21.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_21.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_21.Location = New System.Drawing.Point(22, 365)
        Me.cb_21.Name = "cb_21"
        Me.cb_21.Size = New System.Drawing.Size(94, 17)
        Me.cb_21.TabIndex = 230
        Me.cb_21.Text = "Geotecniche"
        Me.cb_21.UseVisualStyleBackColor = False
        '
        'cb_20
        '
        Me.cb_20.AutoSize = True
        Me.cb_20.BackColor = System.Drawing.Color.Transparent
        Me.cb_20.Checked = True
        Me.cb_20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_20.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_20.Location = New System.Drawing.Point(10, 350)
        Me.cb_20.Name = "cb_20"
        Me.cb_20.Size = New System.Drawing.Size(75, 17)
        Me.cb_20.TabIndex = 229
        Me.cb_20.Text = "Verifiche"
        Me.cb_20.UseVisualStyleBackColor = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(754, 471)
        Me.WebBrowser1.TabIndex = 232
        '
        'bt_visAntRel
        '
        Me.bt_visAntRel.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.bt_visAntRel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_visAntRel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.bt_visAntRel.Location = New System.Drawing.Point(193, 477)
        Me.bt_visAntRel.Name = "bt_visAntRel"
        Me.bt_visAntRel.Size = New System.Drawing.Size(25, 25)
        Me.bt_visAntRel.TabIndex = 233
        Me.ToolTip1.SetToolTip(Me.bt_visAntRel, "Apri/Chiudi anteprima relazione")
        Me.bt_visAntRel.UseVisualStyleBackColor = False
        '
        'p_ant_rel
        '
        Me.p_ant_rel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.p_ant_rel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_ant_rel.Controls.Add(Me.WebBrowser1)
        Me.p_ant_rel.Location = New System.Drawing.Point(224, 104)
        Me.p_ant_rel.Name = "p_ant_rel"
        Me.p_ant_rel.Size = New System.Drawing.Size(758, 475)
        Me.p_ant_rel.TabIndex = 234
        '
        'ant_agg
        '
        Me.ant_agg.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.ant_agg.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.ant_agg.Image = CType(resources.GetObject("ant_agg.Image"), System.Drawing.Image)
        Me.ant_agg.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ant_agg.Location = New System.Drawing.Point(154, 477)
        Me.ant_agg.Name = "ant_agg"
        Me.ant_agg.Size = New System.Drawing.Size(25, 25)
        Me.ant_agg.TabIndex = 235
        Me.ToolTip1.SetToolTip(Me.ant_agg, "Aggiorna anteprima relazione")
        Me.ant_agg.UseVisualStyleBackColor = False
        Me.ant_agg.Visible = False
        '
        'ant_lb
        '
        Me.ant_lb.AutoSize = True
        Me.ant_lb.BackColor = System.Drawing.Color.Transparent
        Me.ant_lb.Location = New System.Drawing.Point(5, 483)
        Me.ant_lb.Name = "ant_lb"
        Me.ant_lb.Size = New System.Drawing.Size(184, 14)
        Me.ant_lb.TabIndex = 236
        Me.ant_lb.Text = "(aggiorna anteprima relazione          )"
        Me.ant_lb.Visible = False
        '
        'p_omnia
        '
        Me.p_omnia.BackgroundImage = CType(resources.GetObject("p_omnia.BackgroundImage"), System.Drawing.Image)
        Me.p_omnia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p_omnia.Location = New System.Drawing.Point(0, 0)
        Me.p_omnia.Name = "p_omnia"
        Me.p_omnia.Size = New System.Drawing.Size(511, 446)
        Me.p_omnia.TabIndex = 237
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(517, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(465, 102)
        Me.Label3.TabIndex = 238
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_aspetta
        '
        Me.lb_aspetta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_aspetta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb_aspetta.Image = CType(resources.GetObject("lb_aspetta.Image"), System.Drawing.Image)
        Me.lb_aspetta.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lb_aspetta.Location = New System.Drawing.Point(525, 277)
        Me.lb_aspetta.Name = "lb_aspetta"
        Me.lb_aspetta.Size = New System.Drawing.Size(157, 58)
        Me.lb_aspetta.TabIndex = 233
        Me.lb_aspetta.Text = "anteprima in compilazione..."
        Me.lb_aspetta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lb_aspetta.Visible = False
        '
        'cb_24
        '
        Me.cb_24.AutoSize = True
        Me.cb_24.BackColor = System.Drawing.Color.Transparent
        Me.cb_24.Checked = True
        Me.cb_24.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_24.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_24.Location = New System.Drawing.Point(35, 427)
        Me.cb_24.Name = "cb_24"
        Me.cb_24.Size = New System.Drawing.Size(83, 17)
        Me.cb_24.TabIndex = 232
        Me.cb_24.Text = "Deformate"
        Me.cb_24.UseVisualStyleBackColor = False
        '
        'cb_22_d
        '
        Me.cb_22_d.AutoSize = True
        Me.cb_22_d.BackColor = System.Drawing.Color.Transparent
        Me.cb_22_d.Checked = True
        Me.cb_22_d.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_22_d.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_22_d.Location = New System.Drawing.Point(110, 380)
        Me.cb_22_d.Name = "cb_22_d"
        Me.cb_22_d.Size = New System.Drawing.Size(72, 17)
        Me.cb_22_d.TabIndex = 232
        Me.cb_22_d.Text = "Grafici )"
        Me.cb_22_d.UseVisualStyleBackColor = False
        '
        'cb_3_1
        '
        Me.cb_3_1.AutoSize = True
        Me.cb_3_1.BackColor = System.Drawing.Color.Transparent
        Me.cb_3_1.Checked = True
        Me.cb_3_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_3_1.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_3_1.Location = New System.Drawing.Point(135, 61)
        Me.cb_3_1.Name = "cb_3_1"
        Me.cb_3_1.Size = New System.Drawing.Size(15, 14)
        Me.cb_3_1.TabIndex = 233
        Me.cb_3_1.UseVisualStyleBackColor = False
        '
        'cb_3_2
        '
        Me.cb_3_2.AutoSize = True
        Me.cb_3_2.BackColor = System.Drawing.Color.Transparent
        Me.cb_3_2.Checked = True
        Me.cb_3_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_3_2.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_3_2.Location = New System.Drawing.Point(214, 61)
        Me.cb_3_2.Name = "cb_3_2"
        Me.cb_3_2.Size = New System.Drawing.Size(15, 14)
        Me.cb_3_2.TabIndex = 234
        Me.cb_3_2.UseVisualStyleBackColor = False
        '
        'cb_17_1
        '
        Me.cb_17_1.AutoSize = True
        Me.cb_17_1.BackColor = System.Drawing.Color.Transparent
        Me.cb_17_1.Checked = True
        Me.cb_17_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_17_1.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_17_1.Location = New System.Drawing.Point(156, 230)
        Me.cb_17_1.Name = "cb_17_1"
        Me.cb_17_1.Size = New System.Drawing.Size(51, 17)
        Me.cb_17_1.TabIndex = 233
        Me.cb_17_1.Text = "tab.)"
        Me.cb_17_1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(511, 446)
        Me.Panel1.TabIndex = 237
        '
        'cb_23
        '
        Me.cb_23.AutoSize = True
        Me.cb_23.BackColor = System.Drawing.Color.Transparent
        Me.cb_23.Checked = True
        Me.cb_23.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_23.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_23.Location = New System.Drawing.Point(10, 289)
        Me.cb_23.Name = "cb_23"
        Me.cb_23.Size = New System.Drawing.Size(102, 17)
        Me.cb_23.TabIndex = 227
        Me.cb_23.Text = "Casi si Carico"
        Me.cb_23.UseVisualStyleBackColor = False
        '
        'cb_22_1
        '
        Me.cb_22_1.AutoSize = True
        Me.cb_22_1.BackColor = System.Drawing.Color.Transparent
        Me.cb_22_1.Checked = True
        Me.cb_22_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_22_1.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_22_1.Location = New System.Drawing.Point(35, 411)
        Me.cb_22_1.Name = "cb_22_1"
        Me.cb_22_1.Size = New System.Drawing.Size(117, 17)
        Me.cb_22_1.TabIndex = 239
        Me.cb_22_1.Text = "Forze / Pressioni"
        Me.cb_22_1.UseVisualStyleBackColor = False
        '
        'cb_13
        '
        Me.cb_13.AutoSize = True
        Me.cb_13.BackColor = System.Drawing.Color.Transparent
        Me.cb_13.Checked = True
        Me.cb_13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_13.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_13.Location = New System.Drawing.Point(22, 213)
        Me.cb_13.Name = "cb_13"
        Me.cb_13.Size = New System.Drawing.Size(57, 17)
        Me.cb_13.TabIndex = 222
        Me.cb_13.Text = "Strati"
        Me.cb_13.UseVisualStyleBackColor = False
        '
        'cb_12
        '
        Me.cb_12.AutoSize = True
        Me.cb_12.BackColor = System.Drawing.Color.Transparent
        Me.cb_12.Checked = True
        Me.cb_12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_12.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_12.Location = New System.Drawing.Point(22, 198)
        Me.cb_12.Name = "cb_12"
        Me.cb_12.Size = New System.Drawing.Size(62, 17)
        Me.cb_12.TabIndex = 221
        Me.cb_12.Text = "Profili"
        Me.cb_12.UseVisualStyleBackColor = False
        '
        'cb_22_2
        '
        Me.cb_22_2.AutoSize = True
        Me.cb_22_2.BackColor = System.Drawing.Color.Transparent
        Me.cb_22_2.Checked = True
        Me.cb_22_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_22_2.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_22_2.Location = New System.Drawing.Point(35, 395)
        Me.cb_22_2.Name = "cb_22_2"
        Me.cb_22_2.Size = New System.Drawing.Size(73, 17)
        Me.cb_22_2.TabIndex = 240
        Me.cb_22_2.Text = "Tensioni"
        Me.cb_22_2.UseVisualStyleBackColor = False
        '
        'cb_25
        '
        Me.cb_25.AutoSize = True
        Me.cb_25.BackColor = System.Drawing.Color.Transparent
        Me.cb_25.Checked = True
        Me.cb_25.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_25.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_25.Location = New System.Drawing.Point(22, 334)
        Me.cb_25.Name = "cb_25"
        Me.cb_25.Size = New System.Drawing.Size(76, 17)
        Me.cb_25.TabIndex = 241
        Me.cb_25.Text = "Computo"
        Me.cb_25.UseVisualStyleBackColor = False
        '
        'OpzRelazione
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(994, 584)
        Me.Controls.Add(Me.lb_aspetta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ant_agg)
        Me.Controls.Add(Me.p_ant_rel)
        Me.Controls.Add(Me.bt_visAntRel)
        Me.Controls.Add(Me.cb_25)
        Me.Controls.Add(Me.cb_22_2)
        Me.Controls.Add(Me.cb_17_1)
        Me.Controls.Add(Me.cb_1)
        Me.Controls.Add(Me.cb_3_2)
        Me.Controls.Add(Me.cb_3_1)
        Me.Controls.Add(Me.cb_22_d)
        Me.Controls.Add(Me.cb_22_1)
        Me.Controls.Add(Me.cb_22)
        Me.Controls.Add(Me.cb_24)
        Me.Controls.Add(Me.cb_21)
        Me.Controls.Add(Me.cb_20)
        Me.Controls.Add(Me.cb_19)
        Me.Controls.Add(Me.cb_18)
        Me.Controls.Add(Me.cb_16)
        Me.Controls.Add(Me.cb_15)
        Me.Controls.Add(Me.cb_14)
        Me.Controls.Add(Me.cb_13)
        Me.Controls.Add(Me.cb_12)
        Me.Controls.Add(Me.cb_11)
        Me.Controls.Add(Me.cb_10)
        Me.Controls.Add(Me.cb_9)
        Me.Controls.Add(Me.cb_8)
        Me.Controls.Add(Me.cb_7)
        Me.Controls.Add(Me.cb_6)
        Me.Controls.Add(Me.cb_5)
        Me.Controls.Add(Me.cb_3)
        Me.Controls.Add(Me.cb_2)
        Me.Controls.Add(Me.cb_4)
        Me.Controls.Add(Me.cb_23)
        Me.Controls.Add(Me.cb_17)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.bt_crearel)
        Me.Controls.Add(Me.ant_lb)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.p_omnia)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OpzRelazione"
        Me.ShowInTaskbar = False
        Me.Text = "Relazione Personalizzata"
        Me.GroupBox1.ResumeLayout(False)
        Me.p_ant_rel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bt_crearel As System.Windows.Forms.Button
    Friend WithEvents cb_1 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_4 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_2 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_3 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_5 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_6 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_7 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_8 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_9 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_10 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_11 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_16 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_15 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_14 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_17 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_19 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_18 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_22 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_21 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_20 As System.Windows.Forms.CheckBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents bt_visAntRel As System.Windows.Forms.Button
    Friend WithEvents p_ant_rel As System.Windows.Forms.Panel
    Friend WithEvents ant_agg As System.Windows.Forms.Button
    Friend WithEvents ant_lb As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents p_omnia As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lb_aspetta As System.Windows.Forms.Label
    Friend WithEvents cb_24 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_22_d As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cb_3_1 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_3_2 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_17_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cb_23 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_22_1 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_13 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_12 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_22_2 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_25 As System.Windows.Forms.CheckBox
End Class
