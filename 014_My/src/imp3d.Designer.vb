<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class imp3d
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
        Me.components = New System.ComponentModel.Container
        Me.c_cerca = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.c_ab09 = New System.Windows.Forms.CheckBox
        Me.c_ab08 = New System.Windows.Forms.CheckBox
        Me.c_ab07 = New System.Windows.Forms.CheckBox
        Me.c_ab06 = New System.Windows.Forms.CheckBox
        Me.c_ab05 = New System.Windows.Forms.CheckBox
        Me.c_ab04 = New System.Windows.Forms.CheckBox
        Me.c_ab03 = New System.Windows.Forms.CheckBox
        Me.c_ab02 = New System.Windows.Forms.CheckBox
        Me.c_ab01 = New System.Windows.Forms.CheckBox
        Me.c_ab00 = New System.Windows.Forms.CheckBox
        Me.c_numaste = New System.Windows.Forms.TextBox
        Me.c_Vscroll1 = New System.Windows.Forms.VScrollBar
        Me.c_indice09 = New System.Windows.Forms.Label
        Me.c_na09 = New System.Windows.Forms.TextBox
        Me.c_indice08 = New System.Windows.Forms.Label
        Me.c_na08 = New System.Windows.Forms.TextBox
        Me.c_indice07 = New System.Windows.Forms.Label
        Me.c_na07 = New System.Windows.Forms.TextBox
        Me.c_indice06 = New System.Windows.Forms.Label
        Me.c_na06 = New System.Windows.Forms.TextBox
        Me.c_indice05 = New System.Windows.Forms.Label
        Me.c_na05 = New System.Windows.Forms.TextBox
        Me.c_indice04 = New System.Windows.Forms.Label
        Me.c_na04 = New System.Windows.Forms.TextBox
        Me.c_indice03 = New System.Windows.Forms.Label
        Me.c_na03 = New System.Windows.Forms.TextBox
        Me.c_indice02 = New System.Windows.Forms.Label
        Me.c_na02 = New System.Windows.Forms.TextBox
        Me.c_indice01 = New System.Windows.Forms.Label
        Me.c_na01 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.c_indice00 = New System.Windows.Forms.Label
        Me.c_na00 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.c_tipo = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.c_descri = New System.Windows.Forms.TextBox
        Me.c_id = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.c_anteprima = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.c_impCarp = New System.Windows.Forms.CheckBox
        Me.c_impSoll = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.c_alfa = New System.Windows.Forms.TextBox
        Me.c_beta = New System.Windows.Forms.TextBox
        Me.c_impID = New System.Windows.Forms.CheckBox
        Me.c_resetArmatura = New System.Windows.Forms.CheckBox
        Me.c_salva_dopo_inp3d = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.c_messaggio = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.c_anteprima, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c_cerca
        '
        Me.c_cerca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_cerca.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_cerca.FormattingEnabled = True
        Me.c_cerca.Location = New System.Drawing.Point(4, 4)
        Me.c_cerca.Name = "c_cerca"
        Me.c_cerca.Size = New System.Drawing.Size(180, 22)
        Me.c_cerca.TabIndex = 34
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.c_ab09)
        Me.Panel3.Controls.Add(Me.c_ab08)
        Me.Panel3.Controls.Add(Me.c_ab07)
        Me.Panel3.Controls.Add(Me.c_ab06)
        Me.Panel3.Controls.Add(Me.c_ab05)
        Me.Panel3.Controls.Add(Me.c_ab04)
        Me.Panel3.Controls.Add(Me.c_ab03)
        Me.Panel3.Controls.Add(Me.c_ab02)
        Me.Panel3.Controls.Add(Me.c_ab01)
        Me.Panel3.Controls.Add(Me.c_ab00)
        Me.Panel3.Controls.Add(Me.c_numaste)
        Me.Panel3.Controls.Add(Me.c_Vscroll1)
        Me.Panel3.Controls.Add(Me.c_indice09)
        Me.Panel3.Controls.Add(Me.c_na09)
        Me.Panel3.Controls.Add(Me.c_indice08)
        Me.Panel3.Controls.Add(Me.c_na08)
        Me.Panel3.Controls.Add(Me.c_indice07)
        Me.Panel3.Controls.Add(Me.c_na07)
        Me.Panel3.Controls.Add(Me.c_indice06)
        Me.Panel3.Controls.Add(Me.c_na06)
        Me.Panel3.Controls.Add(Me.c_indice05)
        Me.Panel3.Controls.Add(Me.c_na05)
        Me.Panel3.Controls.Add(Me.c_indice04)
        Me.Panel3.Controls.Add(Me.c_na04)
        Me.Panel3.Controls.Add(Me.c_indice03)
        Me.Panel3.Controls.Add(Me.c_na03)
        Me.Panel3.Controls.Add(Me.c_indice02)
        Me.Panel3.Controls.Add(Me.c_na02)
        Me.Panel3.Controls.Add(Me.c_indice01)
        Me.Panel3.Controls.Add(Me.c_na01)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.c_indice00)
        Me.Panel3.Controls.Add(Me.c_na00)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Location = New System.Drawing.Point(2, 156)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(182, 294)
        Me.Panel3.TabIndex = 79
        '
        'c_ab09
        '
        Me.c_ab09.AutoSize = True
        Me.c_ab09.Checked = True
        Me.c_ab09.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab09.Location = New System.Drawing.Point(38, 266)
        Me.c_ab09.Name = "c_ab09"
        Me.c_ab09.Size = New System.Drawing.Size(15, 14)
        Me.c_ab09.TabIndex = 131
        Me.c_ab09.UseVisualStyleBackColor = True
        '
        'c_ab08
        '
        Me.c_ab08.AutoSize = True
        Me.c_ab08.Checked = True
        Me.c_ab08.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab08.Location = New System.Drawing.Point(38, 242)
        Me.c_ab08.Name = "c_ab08"
        Me.c_ab08.Size = New System.Drawing.Size(15, 14)
        Me.c_ab08.TabIndex = 130
        Me.c_ab08.UseVisualStyleBackColor = True
        '
        'c_ab07
        '
        Me.c_ab07.AutoSize = True
        Me.c_ab07.Checked = True
        Me.c_ab07.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab07.Location = New System.Drawing.Point(38, 218)
        Me.c_ab07.Name = "c_ab07"
        Me.c_ab07.Size = New System.Drawing.Size(15, 14)
        Me.c_ab07.TabIndex = 129
        Me.c_ab07.UseVisualStyleBackColor = True
        '
        'c_ab06
        '
        Me.c_ab06.AutoSize = True
        Me.c_ab06.Checked = True
        Me.c_ab06.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab06.Location = New System.Drawing.Point(38, 194)
        Me.c_ab06.Name = "c_ab06"
        Me.c_ab06.Size = New System.Drawing.Size(15, 14)
        Me.c_ab06.TabIndex = 128
        Me.c_ab06.UseVisualStyleBackColor = True
        '
        'c_ab05
        '
        Me.c_ab05.AutoSize = True
        Me.c_ab05.Checked = True
        Me.c_ab05.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab05.Location = New System.Drawing.Point(38, 170)
        Me.c_ab05.Name = "c_ab05"
        Me.c_ab05.Size = New System.Drawing.Size(15, 14)
        Me.c_ab05.TabIndex = 127
        Me.c_ab05.UseVisualStyleBackColor = True
        '
        'c_ab04
        '
        Me.c_ab04.AutoSize = True
        Me.c_ab04.Checked = True
        Me.c_ab04.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab04.Location = New System.Drawing.Point(38, 146)
        Me.c_ab04.Name = "c_ab04"
        Me.c_ab04.Size = New System.Drawing.Size(15, 14)
        Me.c_ab04.TabIndex = 126
        Me.c_ab04.UseVisualStyleBackColor = True
        '
        'c_ab03
        '
        Me.c_ab03.AutoSize = True
        Me.c_ab03.Checked = True
        Me.c_ab03.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab03.Location = New System.Drawing.Point(38, 122)
        Me.c_ab03.Name = "c_ab03"
        Me.c_ab03.Size = New System.Drawing.Size(15, 14)
        Me.c_ab03.TabIndex = 125
        Me.c_ab03.UseVisualStyleBackColor = True
        '
        'c_ab02
        '
        Me.c_ab02.AutoSize = True
        Me.c_ab02.Checked = True
        Me.c_ab02.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab02.Location = New System.Drawing.Point(38, 98)
        Me.c_ab02.Name = "c_ab02"
        Me.c_ab02.Size = New System.Drawing.Size(15, 14)
        Me.c_ab02.TabIndex = 124
        Me.c_ab02.UseVisualStyleBackColor = True
        '
        'c_ab01
        '
        Me.c_ab01.AutoSize = True
        Me.c_ab01.Checked = True
        Me.c_ab01.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab01.Location = New System.Drawing.Point(38, 74)
        Me.c_ab01.Name = "c_ab01"
        Me.c_ab01.Size = New System.Drawing.Size(15, 14)
        Me.c_ab01.TabIndex = 123
        Me.c_ab01.UseVisualStyleBackColor = True
        '
        'c_ab00
        '
        Me.c_ab00.AutoSize = True
        Me.c_ab00.Checked = True
        Me.c_ab00.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_ab00.Enabled = False
        Me.c_ab00.Location = New System.Drawing.Point(38, 50)
        Me.c_ab00.Name = "c_ab00"
        Me.c_ab00.Size = New System.Drawing.Size(15, 14)
        Me.c_ab00.TabIndex = 122
        Me.c_ab00.UseVisualStyleBackColor = True
        '
        'c_numaste
        '
        Me.c_numaste.Location = New System.Drawing.Point(80, 6)
        Me.c_numaste.Name = "c_numaste"
        Me.c_numaste.ReadOnly = True
        Me.c_numaste.Size = New System.Drawing.Size(56, 20)
        Me.c_numaste.TabIndex = 121
        '
        'c_Vscroll1
        '
        Me.c_Vscroll1.Location = New System.Drawing.Point(146, 46)
        Me.c_Vscroll1.Name = "c_Vscroll1"
        Me.c_Vscroll1.Size = New System.Drawing.Size(18, 234)
        Me.c_Vscroll1.TabIndex = 109
        '
        'c_indice09
        '
        Me.c_indice09.AutoSize = True
        Me.c_indice09.Location = New System.Drawing.Point(8, 267)
        Me.c_indice09.Name = "c_indice09"
        Me.c_indice09.Size = New System.Drawing.Size(13, 13)
        Me.c_indice09.TabIndex = 108
        Me.c_indice09.Text = "1"
        '
        'c_na09
        '
        Me.c_na09.Location = New System.Drawing.Point(80, 262)
        Me.c_na09.Name = "c_na09"
        Me.c_na09.ReadOnly = True
        Me.c_na09.Size = New System.Drawing.Size(56, 20)
        Me.c_na09.TabIndex = 107
        '
        'c_indice08
        '
        Me.c_indice08.AutoSize = True
        Me.c_indice08.Location = New System.Drawing.Point(8, 243)
        Me.c_indice08.Name = "c_indice08"
        Me.c_indice08.Size = New System.Drawing.Size(13, 13)
        Me.c_indice08.TabIndex = 105
        Me.c_indice08.Text = "1"
        '
        'c_na08
        '
        Me.c_na08.Location = New System.Drawing.Point(80, 238)
        Me.c_na08.Name = "c_na08"
        Me.c_na08.ReadOnly = True
        Me.c_na08.Size = New System.Drawing.Size(56, 20)
        Me.c_na08.TabIndex = 104
        '
        'c_indice07
        '
        Me.c_indice07.AutoSize = True
        Me.c_indice07.Location = New System.Drawing.Point(8, 219)
        Me.c_indice07.Name = "c_indice07"
        Me.c_indice07.Size = New System.Drawing.Size(13, 13)
        Me.c_indice07.TabIndex = 102
        Me.c_indice07.Text = "1"
        '
        'c_na07
        '
        Me.c_na07.Location = New System.Drawing.Point(80, 214)
        Me.c_na07.Name = "c_na07"
        Me.c_na07.ReadOnly = True
        Me.c_na07.Size = New System.Drawing.Size(56, 20)
        Me.c_na07.TabIndex = 101
        '
        'c_indice06
        '
        Me.c_indice06.AutoSize = True
        Me.c_indice06.Location = New System.Drawing.Point(8, 195)
        Me.c_indice06.Name = "c_indice06"
        Me.c_indice06.Size = New System.Drawing.Size(13, 13)
        Me.c_indice06.TabIndex = 99
        Me.c_indice06.Text = "1"
        '
        'c_na06
        '
        Me.c_na06.Location = New System.Drawing.Point(80, 190)
        Me.c_na06.Name = "c_na06"
        Me.c_na06.ReadOnly = True
        Me.c_na06.Size = New System.Drawing.Size(56, 20)
        Me.c_na06.TabIndex = 98
        '
        'c_indice05
        '
        Me.c_indice05.AutoSize = True
        Me.c_indice05.Location = New System.Drawing.Point(8, 171)
        Me.c_indice05.Name = "c_indice05"
        Me.c_indice05.Size = New System.Drawing.Size(13, 13)
        Me.c_indice05.TabIndex = 96
        Me.c_indice05.Text = "1"
        '
        'c_na05
        '
        Me.c_na05.Location = New System.Drawing.Point(80, 166)
        Me.c_na05.Name = "c_na05"
        Me.c_na05.ReadOnly = True
        Me.c_na05.Size = New System.Drawing.Size(56, 20)
        Me.c_na05.TabIndex = 95
        '
        'c_indice04
        '
        Me.c_indice04.AutoSize = True
        Me.c_indice04.Location = New System.Drawing.Point(8, 147)
        Me.c_indice04.Name = "c_indice04"
        Me.c_indice04.Size = New System.Drawing.Size(13, 13)
        Me.c_indice04.TabIndex = 93
        Me.c_indice04.Text = "1"
        '
        'c_na04
        '
        Me.c_na04.Location = New System.Drawing.Point(80, 142)
        Me.c_na04.Name = "c_na04"
        Me.c_na04.ReadOnly = True
        Me.c_na04.Size = New System.Drawing.Size(56, 20)
        Me.c_na04.TabIndex = 92
        '
        'c_indice03
        '
        Me.c_indice03.AutoSize = True
        Me.c_indice03.Location = New System.Drawing.Point(8, 123)
        Me.c_indice03.Name = "c_indice03"
        Me.c_indice03.Size = New System.Drawing.Size(13, 13)
        Me.c_indice03.TabIndex = 90
        Me.c_indice03.Text = "1"
        '
        'c_na03
        '
        Me.c_na03.Location = New System.Drawing.Point(80, 118)
        Me.c_na03.Name = "c_na03"
        Me.c_na03.ReadOnly = True
        Me.c_na03.Size = New System.Drawing.Size(56, 20)
        Me.c_na03.TabIndex = 89
        '
        'c_indice02
        '
        Me.c_indice02.AutoSize = True
        Me.c_indice02.Location = New System.Drawing.Point(8, 99)
        Me.c_indice02.Name = "c_indice02"
        Me.c_indice02.Size = New System.Drawing.Size(13, 13)
        Me.c_indice02.TabIndex = 87
        Me.c_indice02.Text = "1"
        '
        'c_na02
        '
        Me.c_na02.Location = New System.Drawing.Point(80, 94)
        Me.c_na02.Name = "c_na02"
        Me.c_na02.ReadOnly = True
        Me.c_na02.Size = New System.Drawing.Size(56, 20)
        Me.c_na02.TabIndex = 86
        '
        'c_indice01
        '
        Me.c_indice01.AutoSize = True
        Me.c_indice01.Location = New System.Drawing.Point(8, 75)
        Me.c_indice01.Name = "c_indice01"
        Me.c_indice01.Size = New System.Drawing.Size(13, 13)
        Me.c_indice01.TabIndex = 84
        Me.c_indice01.Text = "1"
        '
        'c_na01
        '
        Me.c_na01.Location = New System.Drawing.Point(80, 70)
        Me.c_na01.Name = "c_na01"
        Me.c_na01.ReadOnly = True
        Me.c_na01.Size = New System.Drawing.Size(56, 20)
        Me.c_na01.TabIndex = 83
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(97, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 81
        Me.Label11.Text = "NOME"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(26, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 80
        Me.Label12.Text = "A.BASE"
        '
        'c_indice00
        '
        Me.c_indice00.AutoSize = True
        Me.c_indice00.Location = New System.Drawing.Point(8, 51)
        Me.c_indice00.Name = "c_indice00"
        Me.c_indice00.Size = New System.Drawing.Size(13, 13)
        Me.c_indice00.TabIndex = 78
        Me.c_indice00.Text = "1"
        '
        'c_na00
        '
        Me.c_na00.Location = New System.Drawing.Point(80, 46)
        Me.c_na00.Name = "c_na00"
        Me.c_na00.ReadOnly = True
        Me.c_na00.Size = New System.Drawing.Size(56, 20)
        Me.c_na00.TabIndex = 77
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "Numero aste :"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.c_tipo)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.c_descri)
        Me.Panel2.Controls.Add(Me.c_id)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(2, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(182, 122)
        Me.Panel2.TabIndex = 80
        '
        'c_tipo
        '
        Me.c_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_tipo.Enabled = False
        Me.c_tipo.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tipo.FormattingEnabled = True
        Me.c_tipo.Location = New System.Drawing.Point(68, 86)
        Me.c_tipo.Name = "c_tipo"
        Me.c_tipo.Size = New System.Drawing.Size(101, 22)
        Me.c_tipo.TabIndex = 81
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "Tipo :"
        '
        'c_descri
        '
        Me.c_descri.Location = New System.Drawing.Point(32, 62)
        Me.c_descri.Name = "c_descri"
        Me.c_descri.ReadOnly = True
        Me.c_descri.Size = New System.Drawing.Size(138, 20)
        Me.c_descri.TabIndex = 79
        Me.c_descri.Text = "12345678901234567890"
        '
        'c_id
        '
        Me.c_id.Location = New System.Drawing.Point(68, 20)
        Me.c_id.Name = "c_id"
        Me.c_id.ReadOnly = True
        Me.c_id.Size = New System.Drawing.Size(102, 20)
        Me.c_id.TabIndex = 78
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "Descrizione :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "ID"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Dati pilastrata"
        '
        'c_anteprima
        '
        Me.c_anteprima.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_anteprima.BackColor = System.Drawing.Color.Black
        Me.c_anteprima.Location = New System.Drawing.Point(188, 3)
        Me.c_anteprima.Name = "c_anteprima"
        Me.c_anteprima.Size = New System.Drawing.Size(336, 308)
        Me.c_anteprima.TabIndex = 81
        Me.c_anteprima.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 330)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 13)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "Altre pilastrate da cui importare le sollecitazioni :"
        '
        'c_impCarp
        '
        Me.c_impCarp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_impCarp.AutoSize = True
        Me.c_impCarp.Checked = True
        Me.c_impCarp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_impCarp.Location = New System.Drawing.Point(190, 352)
        Me.c_impCarp.Name = "c_impCarp"
        Me.c_impCarp.Size = New System.Drawing.Size(128, 17)
        Me.c_impCarp.TabIndex = 84
        Me.c_impCarp.Text = "Importa la carpenteria"
        Me.c_impCarp.UseVisualStyleBackColor = True
        '
        'c_impSoll
        '
        Me.c_impSoll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_impSoll.AutoSize = True
        Me.c_impSoll.Checked = True
        Me.c_impSoll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_impSoll.Location = New System.Drawing.Point(190, 370)
        Me.c_impSoll.Name = "c_impSoll"
        Me.c_impSoll.Size = New System.Drawing.Size(134, 17)
        Me.c_impSoll.TabIndex = 85
        Me.c_impSoll.Text = "Importa le sollecitazioni"
        Me.c_impSoll.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(364, 396)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 32)
        Me.Button1.TabIndex = 86
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(446, 396)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 32)
        Me.Button2.TabIndex = 87
        Me.Button2.Text = "ANNULLA"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'c_alfa
        '
        Me.c_alfa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_alfa.Location = New System.Drawing.Point(472, 312)
        Me.c_alfa.Name = "c_alfa"
        Me.c_alfa.Size = New System.Drawing.Size(24, 20)
        Me.c_alfa.TabIndex = 88
        Me.c_alfa.Text = "30"
        '
        'c_beta
        '
        Me.c_beta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_beta.Location = New System.Drawing.Point(498, 312)
        Me.c_beta.Name = "c_beta"
        Me.c_beta.Size = New System.Drawing.Size(24, 20)
        Me.c_beta.TabIndex = 89
        Me.c_beta.Text = "30"
        '
        'c_impID
        '
        Me.c_impID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_impID.AutoSize = True
        Me.c_impID.Checked = True
        Me.c_impID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_impID.Location = New System.Drawing.Point(190, 388)
        Me.c_impID.Name = "c_impID"
        Me.c_impID.Size = New System.Drawing.Size(159, 17)
        Me.c_impID.TabIndex = 90
        Me.c_impID.Text = "Importa ID e informazioni 3D"
        Me.c_impID.UseVisualStyleBackColor = True
        '
        'c_resetArmatura
        '
        Me.c_resetArmatura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_resetArmatura.AutoSize = True
        Me.c_resetArmatura.Checked = True
        Me.c_resetArmatura.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_resetArmatura.Location = New System.Drawing.Point(396, 354)
        Me.c_resetArmatura.Name = "c_resetArmatura"
        Me.c_resetArmatura.Size = New System.Drawing.Size(98, 17)
        Me.c_resetArmatura.TabIndex = 91
        Me.c_resetArmatura.Text = "Reset armature"
        Me.c_resetArmatura.UseVisualStyleBackColor = True
        '
        'c_salva_dopo_inp3d
        '
        Me.c_salva_dopo_inp3d.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_salva_dopo_inp3d.AutoSize = True
        Me.c_salva_dopo_inp3d.Location = New System.Drawing.Point(190, 405)
        Me.c_salva_dopo_inp3d.Name = "c_salva_dopo_inp3d"
        Me.c_salva_dopo_inp3d.Size = New System.Drawing.Size(162, 17)
        Me.c_salva_dopo_inp3d.TabIndex = 92
        Me.c_salva_dopo_inp3d.Text = "Salva file dopo l'importazione"
        Me.ToolTip1.SetToolTip(Me.c_salva_dopo_inp3d, "Questa finestra rimane aperta, e' cosi' possibile copiare in modo ricursivo una pi" & _
                "lastrata sull'altra.")
        Me.c_salva_dopo_inp3d.UseVisualStyleBackColor = True
        '
        'c_messaggio
        '
        Me.c_messaggio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_messaggio.AutoSize = True
        Me.c_messaggio.ForeColor = System.Drawing.Color.Red
        Me.c_messaggio.Location = New System.Drawing.Point(190, 431)
        Me.c_messaggio.Name = "c_messaggio"
        Me.c_messaggio.Size = New System.Drawing.Size(57, 13)
        Me.c_messaggio.TabIndex = 93
        Me.c_messaggio.Text = "messaggio"
        Me.c_messaggio.Visible = False
        '
        'Timer1
        '
        '
        'imp3d
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 452)
        Me.Controls.Add(Me.c_messaggio)
        Me.Controls.Add(Me.c_salva_dopo_inp3d)
        Me.Controls.Add(Me.c_resetArmatura)
        Me.Controls.Add(Me.c_impID)
        Me.Controls.Add(Me.c_beta)
        Me.Controls.Add(Me.c_alfa)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.c_impSoll)
        Me.Controls.Add(Me.c_impCarp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.c_anteprima)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.c_cerca)
        Me.Name = "imp3d"
        Me.Text = "DATI 3D"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.c_anteprima, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_cerca As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents c_numaste As System.Windows.Forms.TextBox
    Friend WithEvents c_Vscroll1 As System.Windows.Forms.VScrollBar
    Friend WithEvents c_indice09 As System.Windows.Forms.Label
    Friend WithEvents c_na09 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice08 As System.Windows.Forms.Label
    Friend WithEvents c_na08 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice07 As System.Windows.Forms.Label
    Friend WithEvents c_na07 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice06 As System.Windows.Forms.Label
    Friend WithEvents c_na06 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice05 As System.Windows.Forms.Label
    Friend WithEvents c_na05 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice04 As System.Windows.Forms.Label
    Friend WithEvents c_na04 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice03 As System.Windows.Forms.Label
    Friend WithEvents c_na03 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice02 As System.Windows.Forms.Label
    Friend WithEvents c_na02 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice01 As System.Windows.Forms.Label
    Friend WithEvents c_na01 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents c_indice00 As System.Windows.Forms.Label
    Friend WithEvents c_na00 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents c_ab09 As System.Windows.Forms.CheckBox
    Friend WithEvents c_ab08 As System.Windows.Forms.CheckBox
    Friend WithEvents c_ab07 As System.Windows.Forms.CheckBox
    Friend WithEvents c_ab06 As System.Windows.Forms.CheckBox
    Friend WithEvents c_ab05 As System.Windows.Forms.CheckBox
    Friend WithEvents c_ab04 As System.Windows.Forms.CheckBox
    Friend WithEvents c_ab03 As System.Windows.Forms.CheckBox
    Friend WithEvents c_ab02 As System.Windows.Forms.CheckBox
    Friend WithEvents c_ab01 As System.Windows.Forms.CheckBox
    Friend WithEvents c_ab00 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_descri As System.Windows.Forms.TextBox
    Friend WithEvents c_id As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_anteprima As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_tipo As System.Windows.Forms.ComboBox
    Friend WithEvents c_impCarp As System.Windows.Forms.CheckBox
    Friend WithEvents c_impSoll As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents c_alfa As System.Windows.Forms.TextBox
    Friend WithEvents c_beta As System.Windows.Forms.TextBox
    Friend WithEvents c_impID As System.Windows.Forms.CheckBox
    Friend WithEvents c_resetArmatura As System.Windows.Forms.CheckBox
    Friend WithEvents c_salva_dopo_inp3d As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents c_messaggio As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
