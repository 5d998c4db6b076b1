<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SezioInp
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
        Me.c_ante00 = New System.Windows.Forms.PictureBox()
        Me.c_ante01 = New System.Windows.Forms.PictureBox()
        Me.c_ante02 = New System.Windows.Forms.PictureBox()
        Me.c_disegno = New System.Windows.Forms.PictureBox()
        Me.c_ante03 = New System.Windows.Forms.PictureBox()
        Me.c_info = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.c_desSez = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_dim1 = New System.Windows.Forms.TextBox()
        Me.c_dim0 = New System.Windows.Forms.TextBox()
        Me.c_importa = New System.Windows.Forms.Button()
        Me.c_elimina = New System.Windows.Forms.Button()
        Me.c_nuovasez = New System.Windows.Forms.Button()
        Me.c_des1 = New System.Windows.Forms.Label()
        Me.c_des0 = New System.Windows.Forms.Label()
        Me.c_tiposez = New System.Windows.Forms.ComboBox()
        Me.c_sezcor = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_nrosez = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.c_inverRot = New System.Windows.Forms.Button()
        Me.c_tipcon = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.c_nrover = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_eliminaCon = New System.Windows.Forms.Button()
        Me.c_nuovoCon = New System.Windows.Forms.Button()
        Me.c_concor = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_nrocon = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.c_eliminaVer = New System.Windows.Forms.Button()
        Me.c_nuovoVer = New System.Windows.Forms.Button()
        Me.c_r09 = New System.Windows.Forms.TextBox()
        Me.c_r08 = New System.Windows.Forms.TextBox()
        Me.c_r07 = New System.Windows.Forms.TextBox()
        Me.c_r06 = New System.Windows.Forms.TextBox()
        Me.c_r05 = New System.Windows.Forms.TextBox()
        Me.c_r04 = New System.Windows.Forms.TextBox()
        Me.c_r03 = New System.Windows.Forms.TextBox()
        Me.c_r02 = New System.Windows.Forms.TextBox()
        Me.c_r01 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c_r00 = New System.Windows.Forms.TextBox()
        Me.c_Vscroll1 = New System.Windows.Forms.VScrollBar()
        Me.c_indice09 = New System.Windows.Forms.Label()
        Me.c_y09 = New System.Windows.Forms.TextBox()
        Me.c_z09 = New System.Windows.Forms.TextBox()
        Me.c_indice08 = New System.Windows.Forms.Label()
        Me.c_y08 = New System.Windows.Forms.TextBox()
        Me.c_z08 = New System.Windows.Forms.TextBox()
        Me.c_indice07 = New System.Windows.Forms.Label()
        Me.c_y07 = New System.Windows.Forms.TextBox()
        Me.c_z07 = New System.Windows.Forms.TextBox()
        Me.c_indice06 = New System.Windows.Forms.Label()
        Me.c_y06 = New System.Windows.Forms.TextBox()
        Me.c_z06 = New System.Windows.Forms.TextBox()
        Me.c_indice05 = New System.Windows.Forms.Label()
        Me.c_y05 = New System.Windows.Forms.TextBox()
        Me.c_z05 = New System.Windows.Forms.TextBox()
        Me.c_indice04 = New System.Windows.Forms.Label()
        Me.c_y04 = New System.Windows.Forms.TextBox()
        Me.c_z04 = New System.Windows.Forms.TextBox()
        Me.c_indice03 = New System.Windows.Forms.Label()
        Me.c_y03 = New System.Windows.Forms.TextBox()
        Me.c_z03 = New System.Windows.Forms.TextBox()
        Me.c_indice02 = New System.Windows.Forms.Label()
        Me.c_y02 = New System.Windows.Forms.TextBox()
        Me.c_z02 = New System.Windows.Forms.TextBox()
        Me.c_indice01 = New System.Windows.Forms.Label()
        Me.c_y01 = New System.Windows.Forms.TextBox()
        Me.c_z01 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_come = New System.Windows.Forms.Button()
        Me.c_indice00 = New System.Windows.Forms.Label()
        Me.c_y00 = New System.Windows.Forms.TextBox()
        Me.c_z00 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_chiudi = New System.Windows.Forms.Button()
        Me.c_numeraVertici = New System.Windows.Forms.CheckBox()
        CType(Me.c_ante00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_ante01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_ante02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_disegno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_ante03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_ante00
        '
        Me.c_ante00.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.c_ante00.BackColor = System.Drawing.Color.Black
        Me.c_ante00.Location = New System.Drawing.Point(672, 0)
        Me.c_ante00.Name = "c_ante00"
        Me.c_ante00.Size = New System.Drawing.Size(150, 150)
        Me.c_ante00.TabIndex = 4
        Me.c_ante00.TabStop = False
        '
        'c_ante01
        '
        Me.c_ante01.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.c_ante01.BackColor = System.Drawing.Color.Black
        Me.c_ante01.Location = New System.Drawing.Point(672, 153)
        Me.c_ante01.Name = "c_ante01"
        Me.c_ante01.Size = New System.Drawing.Size(150, 148)
        Me.c_ante01.TabIndex = 5
        Me.c_ante01.TabStop = False
        '
        'c_ante02
        '
        Me.c_ante02.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.c_ante02.BackColor = System.Drawing.Color.Black
        Me.c_ante02.Location = New System.Drawing.Point(672, 304)
        Me.c_ante02.Name = "c_ante02"
        Me.c_ante02.Size = New System.Drawing.Size(150, 150)
        Me.c_ante02.TabIndex = 6
        Me.c_ante02.TabStop = False
        '
        'c_disegno
        '
        Me.c_disegno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_disegno.BackColor = System.Drawing.Color.Black
        Me.c_disegno.Location = New System.Drawing.Point(334, 0)
        Me.c_disegno.Name = "c_disegno"
        Me.c_disegno.Size = New System.Drawing.Size(336, 304)
        Me.c_disegno.TabIndex = 7
        Me.c_disegno.TabStop = False
        '
        'c_ante03
        '
        Me.c_ante03.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.c_ante03.BackColor = System.Drawing.Color.Black
        Me.c_ante03.Location = New System.Drawing.Point(672, 457)
        Me.c_ante03.Name = "c_ante03"
        Me.c_ante03.Size = New System.Drawing.Size(150, 150)
        Me.c_ante03.TabIndex = 19
        Me.c_ante03.TabStop = False
        '
        'c_info
        '
        Me.c_info.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_info.Location = New System.Drawing.Point(334, 308)
        Me.c_info.Multiline = True
        Me.c_info.Name = "c_info"
        Me.c_info.ReadOnly = True
        Me.c_info.Size = New System.Drawing.Size(334, 294)
        Me.c_info.TabIndex = 75
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.c_desSez)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.c_dim1)
        Me.Panel1.Controls.Add(Me.c_dim0)
        Me.Panel1.Controls.Add(Me.c_importa)
        Me.Panel1.Controls.Add(Me.c_elimina)
        Me.Panel1.Controls.Add(Me.c_nuovasez)
        Me.Panel1.Controls.Add(Me.c_des1)
        Me.Panel1.Controls.Add(Me.c_des0)
        Me.Panel1.Controls.Add(Me.c_tiposez)
        Me.Panel1.Controls.Add(Me.c_sezcor)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.c_nrosez)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(2, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(328, 174)
        Me.Panel1.TabIndex = 76
        '
        'c_desSez
        '
        Me.c_desSez.Location = New System.Drawing.Point(174, 52)
        Me.c_desSez.Name = "c_desSez"
        Me.c_desSez.Size = New System.Drawing.Size(144, 20)
        Me.c_desSez.TabIndex = 45
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(100, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Descrizione :"
        '
        'c_dim1
        '
        Me.c_dim1.Location = New System.Drawing.Point(248, 100)
        Me.c_dim1.Name = "c_dim1"
        Me.c_dim1.Size = New System.Drawing.Size(70, 20)
        Me.c_dim1.TabIndex = 43
        '
        'c_dim0
        '
        Me.c_dim0.Location = New System.Drawing.Point(248, 76)
        Me.c_dim0.Name = "c_dim0"
        Me.c_dim0.Size = New System.Drawing.Size(70, 20)
        Me.c_dim0.TabIndex = 42
        '
        'c_importa
        '
        Me.c_importa.Location = New System.Drawing.Point(164, 138)
        Me.c_importa.Name = "c_importa"
        Me.c_importa.Size = New System.Drawing.Size(74, 22)
        Me.c_importa.TabIndex = 41
        Me.c_importa.Text = "IMPORTA"
        Me.c_importa.UseVisualStyleBackColor = True
        '
        'c_elimina
        '
        Me.c_elimina.Location = New System.Drawing.Point(84, 138)
        Me.c_elimina.Name = "c_elimina"
        Me.c_elimina.Size = New System.Drawing.Size(74, 22)
        Me.c_elimina.TabIndex = 40
        Me.c_elimina.Text = "ELIMINIA"
        Me.c_elimina.UseVisualStyleBackColor = True
        '
        'c_nuovasez
        '
        Me.c_nuovasez.Location = New System.Drawing.Point(4, 138)
        Me.c_nuovasez.Name = "c_nuovasez"
        Me.c_nuovasez.Size = New System.Drawing.Size(74, 22)
        Me.c_nuovasez.TabIndex = 39
        Me.c_nuovasez.Text = "NUOVA"
        Me.c_nuovasez.UseVisualStyleBackColor = True
        '
        'c_des1
        '
        Me.c_des1.AutoSize = True
        Me.c_des1.Location = New System.Drawing.Point(173, 106)
        Me.c_des1.Name = "c_des1"
        Me.c_des1.Size = New System.Drawing.Size(47, 13)
        Me.c_des1.TabIndex = 38
        Me.c_des1.Text = "Altezza :"
        '
        'c_des0
        '
        Me.c_des0.AutoSize = True
        Me.c_des0.Location = New System.Drawing.Point(173, 80)
        Me.c_des0.Name = "c_des0"
        Me.c_des0.Size = New System.Drawing.Size(37, 13)
        Me.c_des0.TabIndex = 36
        Me.c_des0.Text = "Base :"
        '
        'c_tiposez
        '
        Me.c_tiposez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_tiposez.FormattingEnabled = True
        Me.c_tiposez.Location = New System.Drawing.Point(174, 29)
        Me.c_tiposez.Name = "c_tiposez"
        Me.c_tiposez.Size = New System.Drawing.Size(145, 21)
        Me.c_tiposez.TabIndex = 34
        '
        'c_sezcor
        '
        Me.c_sezcor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_sezcor.FormattingEnabled = True
        Me.c_sezcor.Location = New System.Drawing.Point(98, 29)
        Me.c_sezcor.Name = "c_sezcor"
        Me.c_sezcor.Size = New System.Drawing.Size(54, 21)
        Me.c_sezcor.TabIndex = 32
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Sezione corrente :"
        '
        'c_nrosez
        '
        Me.c_nrosez.AutoSize = True
        Me.c_nrosez.Location = New System.Drawing.Point(133, 6)
        Me.c_nrosez.Name = "c_nrosez"
        Me.c_nrosez.Size = New System.Drawing.Size(19, 13)
        Me.c_nrosez.TabIndex = 30
        Me.c_nrosez.Text = "12"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Numero sezioni :"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.c_inverRot)
        Me.Panel2.Controls.Add(Me.c_tipcon)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.c_nrover)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.c_eliminaCon)
        Me.Panel2.Controls.Add(Me.c_nuovoCon)
        Me.Panel2.Controls.Add(Me.c_concor)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.c_nrocon)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(2, 216)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(328, 88)
        Me.Panel2.TabIndex = 77
        '
        'c_inverRot
        '
        Me.c_inverRot.Location = New System.Drawing.Point(244, 52)
        Me.c_inverRot.Name = "c_inverRot"
        Me.c_inverRot.Size = New System.Drawing.Size(74, 22)
        Me.c_inverRot.TabIndex = 72
        Me.c_inverRot.Text = "INV.ROT."
        Me.c_inverRot.UseVisualStyleBackColor = True
        '
        'c_tipcon
        '
        Me.c_tipcon.AutoSize = True
        Me.c_tipcon.Location = New System.Drawing.Point(122, 62)
        Me.c_tipcon.Name = "c_tipcon"
        Me.c_tipcon.Size = New System.Drawing.Size(33, 13)
        Me.c_tipcon.TabIndex = 71
        Me.c_tipcon.Text = "pieno"
        Me.c_tipcon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 63)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Tipo :"
        '
        'c_nrover
        '
        Me.c_nrover.AutoSize = True
        Me.c_nrover.Location = New System.Drawing.Point(137, 46)
        Me.c_nrover.Name = "c_nrover"
        Me.c_nrover.Size = New System.Drawing.Size(19, 13)
        Me.c_nrover.TabIndex = 69
        Me.c_nrover.Text = "12"
        Me.c_nrover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "Numero vertici :"
        '
        'c_eliminaCon
        '
        Me.c_eliminaCon.Location = New System.Drawing.Point(244, 28)
        Me.c_eliminaCon.Name = "c_eliminaCon"
        Me.c_eliminaCon.Size = New System.Drawing.Size(74, 22)
        Me.c_eliminaCon.TabIndex = 67
        Me.c_eliminaCon.Text = "ELIMINIA"
        Me.c_eliminaCon.UseVisualStyleBackColor = True
        '
        'c_nuovoCon
        '
        Me.c_nuovoCon.Location = New System.Drawing.Point(244, 4)
        Me.c_nuovoCon.Name = "c_nuovoCon"
        Me.c_nuovoCon.Size = New System.Drawing.Size(74, 22)
        Me.c_nuovoCon.TabIndex = 66
        Me.c_nuovoCon.Text = "NUOVO"
        Me.c_nuovoCon.UseVisualStyleBackColor = True
        '
        'c_concor
        '
        Me.c_concor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_concor.FormattingEnabled = True
        Me.c_concor.Location = New System.Drawing.Point(102, 21)
        Me.c_concor.Name = "c_concor"
        Me.c_concor.Size = New System.Drawing.Size(54, 21)
        Me.c_concor.TabIndex = 65
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Cont. corrente :"
        '
        'c_nrocon
        '
        Me.c_nrocon.AutoSize = True
        Me.c_nrocon.Location = New System.Drawing.Point(137, 6)
        Me.c_nrocon.Name = "c_nrocon"
        Me.c_nrocon.Size = New System.Drawing.Size(19, 13)
        Me.c_nrocon.TabIndex = 63
        Me.c_nrocon.Text = "12"
        Me.c_nrocon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Numero contorni :"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.c_eliminaVer)
        Me.Panel3.Controls.Add(Me.c_nuovoVer)
        Me.Panel3.Controls.Add(Me.c_r09)
        Me.Panel3.Controls.Add(Me.c_r08)
        Me.Panel3.Controls.Add(Me.c_r07)
        Me.Panel3.Controls.Add(Me.c_r06)
        Me.Panel3.Controls.Add(Me.c_r05)
        Me.Panel3.Controls.Add(Me.c_r04)
        Me.Panel3.Controls.Add(Me.c_r03)
        Me.Panel3.Controls.Add(Me.c_r02)
        Me.Panel3.Controls.Add(Me.c_r01)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.c_r00)
        Me.Panel3.Controls.Add(Me.c_Vscroll1)
        Me.Panel3.Controls.Add(Me.c_indice09)
        Me.Panel3.Controls.Add(Me.c_y09)
        Me.Panel3.Controls.Add(Me.c_z09)
        Me.Panel3.Controls.Add(Me.c_indice08)
        Me.Panel3.Controls.Add(Me.c_y08)
        Me.Panel3.Controls.Add(Me.c_z08)
        Me.Panel3.Controls.Add(Me.c_indice07)
        Me.Panel3.Controls.Add(Me.c_y07)
        Me.Panel3.Controls.Add(Me.c_z07)
        Me.Panel3.Controls.Add(Me.c_indice06)
        Me.Panel3.Controls.Add(Me.c_y06)
        Me.Panel3.Controls.Add(Me.c_z06)
        Me.Panel3.Controls.Add(Me.c_indice05)
        Me.Panel3.Controls.Add(Me.c_y05)
        Me.Panel3.Controls.Add(Me.c_z05)
        Me.Panel3.Controls.Add(Me.c_indice04)
        Me.Panel3.Controls.Add(Me.c_y04)
        Me.Panel3.Controls.Add(Me.c_z04)
        Me.Panel3.Controls.Add(Me.c_indice03)
        Me.Panel3.Controls.Add(Me.c_y03)
        Me.Panel3.Controls.Add(Me.c_z03)
        Me.Panel3.Controls.Add(Me.c_indice02)
        Me.Panel3.Controls.Add(Me.c_y02)
        Me.Panel3.Controls.Add(Me.c_z02)
        Me.Panel3.Controls.Add(Me.c_indice01)
        Me.Panel3.Controls.Add(Me.c_y01)
        Me.Panel3.Controls.Add(Me.c_z01)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.c_come)
        Me.Panel3.Controls.Add(Me.c_indice00)
        Me.Panel3.Controls.Add(Me.c_y00)
        Me.Panel3.Controls.Add(Me.c_z00)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Location = New System.Drawing.Point(2, 308)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(328, 294)
        Me.Panel3.TabIndex = 78
        '
        'c_eliminaVer
        '
        Me.c_eliminaVer.Location = New System.Drawing.Point(242, 30)
        Me.c_eliminaVer.Name = "c_eliminaVer"
        Me.c_eliminaVer.Size = New System.Drawing.Size(74, 22)
        Me.c_eliminaVer.TabIndex = 122
        Me.c_eliminaVer.Text = "ELIMINIA"
        Me.c_eliminaVer.UseVisualStyleBackColor = True
        '
        'c_nuovoVer
        '
        Me.c_nuovoVer.Location = New System.Drawing.Point(242, 6)
        Me.c_nuovoVer.Name = "c_nuovoVer"
        Me.c_nuovoVer.Size = New System.Drawing.Size(74, 22)
        Me.c_nuovoVer.TabIndex = 121
        Me.c_nuovoVer.Text = "NUOVO"
        Me.c_nuovoVer.UseVisualStyleBackColor = True
        '
        'c_r09
        '
        Me.c_r09.Location = New System.Drawing.Point(160, 264)
        Me.c_r09.Name = "c_r09"
        Me.c_r09.Size = New System.Drawing.Size(56, 20)
        Me.c_r09.TabIndex = 120
        '
        'c_r08
        '
        Me.c_r08.Location = New System.Drawing.Point(160, 240)
        Me.c_r08.Name = "c_r08"
        Me.c_r08.Size = New System.Drawing.Size(56, 20)
        Me.c_r08.TabIndex = 119
        '
        'c_r07
        '
        Me.c_r07.Location = New System.Drawing.Point(160, 216)
        Me.c_r07.Name = "c_r07"
        Me.c_r07.Size = New System.Drawing.Size(56, 20)
        Me.c_r07.TabIndex = 118
        '
        'c_r06
        '
        Me.c_r06.Location = New System.Drawing.Point(160, 192)
        Me.c_r06.Name = "c_r06"
        Me.c_r06.Size = New System.Drawing.Size(56, 20)
        Me.c_r06.TabIndex = 117
        '
        'c_r05
        '
        Me.c_r05.Location = New System.Drawing.Point(160, 168)
        Me.c_r05.Name = "c_r05"
        Me.c_r05.Size = New System.Drawing.Size(56, 20)
        Me.c_r05.TabIndex = 116
        '
        'c_r04
        '
        Me.c_r04.Location = New System.Drawing.Point(160, 144)
        Me.c_r04.Name = "c_r04"
        Me.c_r04.Size = New System.Drawing.Size(56, 20)
        Me.c_r04.TabIndex = 115
        '
        'c_r03
        '
        Me.c_r03.Location = New System.Drawing.Point(160, 120)
        Me.c_r03.Name = "c_r03"
        Me.c_r03.Size = New System.Drawing.Size(56, 20)
        Me.c_r03.TabIndex = 114
        '
        'c_r02
        '
        Me.c_r02.Location = New System.Drawing.Point(160, 96)
        Me.c_r02.Name = "c_r02"
        Me.c_r02.Size = New System.Drawing.Size(56, 20)
        Me.c_r02.TabIndex = 113
        '
        'c_r01
        '
        Me.c_r01.Location = New System.Drawing.Point(160, 72)
        Me.c_r01.Name = "c_r01"
        Me.c_r01.Size = New System.Drawing.Size(56, 20)
        Me.c_r01.TabIndex = 112
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(177, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 111
        Me.Label4.Text = "R"
        '
        'c_r00
        '
        Me.c_r00.Location = New System.Drawing.Point(160, 48)
        Me.c_r00.Name = "c_r00"
        Me.c_r00.Size = New System.Drawing.Size(56, 20)
        Me.c_r00.TabIndex = 110
        '
        'c_Vscroll1
        '
        Me.c_Vscroll1.Location = New System.Drawing.Point(220, 50)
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
        'c_y09
        '
        Me.c_y09.Location = New System.Drawing.Point(100, 264)
        Me.c_y09.Name = "c_y09"
        Me.c_y09.Size = New System.Drawing.Size(56, 20)
        Me.c_y09.TabIndex = 107
        '
        'c_z09
        '
        Me.c_z09.Location = New System.Drawing.Point(38, 264)
        Me.c_z09.Name = "c_z09"
        Me.c_z09.Size = New System.Drawing.Size(56, 20)
        Me.c_z09.TabIndex = 106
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
        'c_y08
        '
        Me.c_y08.Location = New System.Drawing.Point(100, 240)
        Me.c_y08.Name = "c_y08"
        Me.c_y08.Size = New System.Drawing.Size(56, 20)
        Me.c_y08.TabIndex = 104
        '
        'c_z08
        '
        Me.c_z08.Location = New System.Drawing.Point(38, 240)
        Me.c_z08.Name = "c_z08"
        Me.c_z08.Size = New System.Drawing.Size(56, 20)
        Me.c_z08.TabIndex = 103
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
        'c_y07
        '
        Me.c_y07.Location = New System.Drawing.Point(100, 216)
        Me.c_y07.Name = "c_y07"
        Me.c_y07.Size = New System.Drawing.Size(56, 20)
        Me.c_y07.TabIndex = 101
        '
        'c_z07
        '
        Me.c_z07.Location = New System.Drawing.Point(38, 216)
        Me.c_z07.Name = "c_z07"
        Me.c_z07.Size = New System.Drawing.Size(56, 20)
        Me.c_z07.TabIndex = 100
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
        'c_y06
        '
        Me.c_y06.Location = New System.Drawing.Point(100, 192)
        Me.c_y06.Name = "c_y06"
        Me.c_y06.Size = New System.Drawing.Size(56, 20)
        Me.c_y06.TabIndex = 98
        '
        'c_z06
        '
        Me.c_z06.Location = New System.Drawing.Point(38, 192)
        Me.c_z06.Name = "c_z06"
        Me.c_z06.Size = New System.Drawing.Size(56, 20)
        Me.c_z06.TabIndex = 97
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
        'c_y05
        '
        Me.c_y05.Location = New System.Drawing.Point(100, 168)
        Me.c_y05.Name = "c_y05"
        Me.c_y05.Size = New System.Drawing.Size(56, 20)
        Me.c_y05.TabIndex = 95
        '
        'c_z05
        '
        Me.c_z05.Location = New System.Drawing.Point(38, 168)
        Me.c_z05.Name = "c_z05"
        Me.c_z05.Size = New System.Drawing.Size(56, 20)
        Me.c_z05.TabIndex = 94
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
        'c_y04
        '
        Me.c_y04.Location = New System.Drawing.Point(100, 144)
        Me.c_y04.Name = "c_y04"
        Me.c_y04.Size = New System.Drawing.Size(56, 20)
        Me.c_y04.TabIndex = 92
        '
        'c_z04
        '
        Me.c_z04.Location = New System.Drawing.Point(38, 144)
        Me.c_z04.Name = "c_z04"
        Me.c_z04.Size = New System.Drawing.Size(56, 20)
        Me.c_z04.TabIndex = 91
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
        'c_y03
        '
        Me.c_y03.Location = New System.Drawing.Point(100, 120)
        Me.c_y03.Name = "c_y03"
        Me.c_y03.Size = New System.Drawing.Size(56, 20)
        Me.c_y03.TabIndex = 89
        '
        'c_z03
        '
        Me.c_z03.Location = New System.Drawing.Point(38, 120)
        Me.c_z03.Name = "c_z03"
        Me.c_z03.Size = New System.Drawing.Size(56, 20)
        Me.c_z03.TabIndex = 88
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
        'c_y02
        '
        Me.c_y02.Location = New System.Drawing.Point(100, 96)
        Me.c_y02.Name = "c_y02"
        Me.c_y02.Size = New System.Drawing.Size(56, 20)
        Me.c_y02.TabIndex = 86
        '
        'c_z02
        '
        Me.c_z02.Location = New System.Drawing.Point(38, 96)
        Me.c_z02.Name = "c_z02"
        Me.c_z02.Size = New System.Drawing.Size(56, 20)
        Me.c_z02.TabIndex = 85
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
        'c_y01
        '
        Me.c_y01.Location = New System.Drawing.Point(100, 72)
        Me.c_y01.Name = "c_y01"
        Me.c_y01.Size = New System.Drawing.Size(56, 20)
        Me.c_y01.TabIndex = 83
        '
        'c_z01
        '
        Me.c_z01.Location = New System.Drawing.Point(38, 72)
        Me.c_z01.Name = "c_z01"
        Me.c_z01.Size = New System.Drawing.Size(56, 20)
        Me.c_z01.TabIndex = 82
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(117, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 13)
        Me.Label10.TabIndex = 81
        Me.Label10.Text = "Y"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(57, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 13)
        Me.Label9.TabIndex = 80
        Me.Label9.Text = "Z"
        '
        'c_come
        '
        Me.c_come.Location = New System.Drawing.Point(8, 28)
        Me.c_come.Name = "c_come"
        Me.c_come.Size = New System.Drawing.Size(20, 20)
        Me.c_come.TabIndex = 79
        Me.c_come.Text = "E"
        Me.c_come.UseVisualStyleBackColor = True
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
        'c_y00
        '
        Me.c_y00.Location = New System.Drawing.Point(100, 48)
        Me.c_y00.Name = "c_y00"
        Me.c_y00.Size = New System.Drawing.Size(56, 20)
        Me.c_y00.TabIndex = 77
        '
        'c_z00
        '
        Me.c_z00.Location = New System.Drawing.Point(38, 48)
        Me.c_z00.Name = "c_z00"
        Me.c_z00.Size = New System.Drawing.Size(56, 20)
        Me.c_z00.TabIndex = 76
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "Coordinate vertici :"
        '
        'c_chiudi
        '
        Me.c_chiudi.Location = New System.Drawing.Point(4, 2)
        Me.c_chiudi.Name = "c_chiudi"
        Me.c_chiudi.Size = New System.Drawing.Size(74, 34)
        Me.c_chiudi.TabIndex = 79
        Me.c_chiudi.Text = "CHIUDI"
        Me.c_chiudi.UseVisualStyleBackColor = True
        '
        'c_numeraVertici
        '
        Me.c_numeraVertici.AutoSize = True
        Me.c_numeraVertici.Location = New System.Drawing.Point(212, 20)
        Me.c_numeraVertici.Name = "c_numeraVertici"
        Me.c_numeraVertici.Size = New System.Drawing.Size(119, 17)
        Me.c_numeraVertici.TabIndex = 80
        Me.c_numeraVertici.Text = "Numerazione vertici"
        Me.c_numeraVertici.UseVisualStyleBackColor = True
        '
        'SezioInp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 604)
        Me.Controls.Add(Me.c_numeraVertici)
        Me.Controls.Add(Me.c_chiudi)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.c_info)
        Me.Controls.Add(Me.c_ante03)
        Me.Controls.Add(Me.c_disegno)
        Me.Controls.Add(Me.c_ante02)
        Me.Controls.Add(Me.c_ante01)
        Me.Controls.Add(Me.c_ante00)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SezioInp"
        Me.Text = "Sezioni"
        CType(Me.c_ante00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_ante01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_ante02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_disegno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_ante03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_ante00 As System.Windows.Forms.PictureBox
    Friend WithEvents c_ante01 As System.Windows.Forms.PictureBox
    Friend WithEvents c_ante02 As System.Windows.Forms.PictureBox
    Friend WithEvents c_disegno As System.Windows.Forms.PictureBox
    Friend WithEvents c_ante03 As System.Windows.Forms.PictureBox
    Friend WithEvents c_info As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents c_importa As System.Windows.Forms.Button
    Friend WithEvents c_elimina As System.Windows.Forms.Button
    Friend WithEvents c_nuovasez As System.Windows.Forms.Button
    Friend WithEvents c_des1 As System.Windows.Forms.Label
    Friend WithEvents c_des0 As System.Windows.Forms.Label
    Friend WithEvents c_tiposez As System.Windows.Forms.ComboBox
    Friend WithEvents c_sezcor As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_nrosez As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_dim1 As System.Windows.Forms.TextBox
    Friend WithEvents c_dim0 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents c_nrover As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_eliminaCon As System.Windows.Forms.Button
    Friend WithEvents c_nuovoCon As System.Windows.Forms.Button
    Friend WithEvents c_concor As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_nrocon As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents c_r09 As System.Windows.Forms.TextBox
    Friend WithEvents c_r08 As System.Windows.Forms.TextBox
    Friend WithEvents c_r07 As System.Windows.Forms.TextBox
    Friend WithEvents c_r06 As System.Windows.Forms.TextBox
    Friend WithEvents c_r05 As System.Windows.Forms.TextBox
    Friend WithEvents c_r04 As System.Windows.Forms.TextBox
    Friend WithEvents c_r03 As System.Windows.Forms.TextBox
    Friend WithEvents c_r02 As System.Windows.Forms.TextBox
    Friend WithEvents c_r01 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_r00 As System.Windows.Forms.TextBox
    Friend WithEvents c_Vscroll1 As System.Windows.Forms.VScrollBar
    Friend WithEvents c_indice09 As System.Windows.Forms.Label
    Friend WithEvents c_y09 As System.Windows.Forms.TextBox
    Friend WithEvents c_z09 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice08 As System.Windows.Forms.Label
    Friend WithEvents c_y08 As System.Windows.Forms.TextBox
    Friend WithEvents c_z08 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice07 As System.Windows.Forms.Label
    Friend WithEvents c_y07 As System.Windows.Forms.TextBox
    Friend WithEvents c_z07 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice06 As System.Windows.Forms.Label
    Friend WithEvents c_y06 As System.Windows.Forms.TextBox
    Friend WithEvents c_z06 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice05 As System.Windows.Forms.Label
    Friend WithEvents c_y05 As System.Windows.Forms.TextBox
    Friend WithEvents c_z05 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice04 As System.Windows.Forms.Label
    Friend WithEvents c_y04 As System.Windows.Forms.TextBox
    Friend WithEvents c_z04 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice03 As System.Windows.Forms.Label
    Friend WithEvents c_y03 As System.Windows.Forms.TextBox
    Friend WithEvents c_z03 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice02 As System.Windows.Forms.Label
    Friend WithEvents c_y02 As System.Windows.Forms.TextBox
    Friend WithEvents c_z02 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice01 As System.Windows.Forms.Label
    Friend WithEvents c_y01 As System.Windows.Forms.TextBox
    Friend WithEvents c_z01 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_come As System.Windows.Forms.Button
    Friend WithEvents c_indice00 As System.Windows.Forms.Label
    Friend WithEvents c_y00 As System.Windows.Forms.TextBox
    Friend WithEvents c_z00 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_chiudi As System.Windows.Forms.Button
    Friend WithEvents c_tipcon As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents c_eliminaVer As System.Windows.Forms.Button
    Friend WithEvents c_nuovoVer As System.Windows.Forms.Button
    Friend WithEvents c_inverRot As System.Windows.Forms.Button
    Friend WithEvents c_desSez As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_numeraVertici As System.Windows.Forms.CheckBox
End Class
