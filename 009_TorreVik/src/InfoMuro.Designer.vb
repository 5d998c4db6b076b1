<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoMuro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InfoMuro))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_cls_p_tot = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_cls_v_tot = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_cls_p_fnd = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_cls_p_f = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_cls_v_fnd = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_cls_v_f = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.bt_esci = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_acc_p_tot = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_acc_l_tot = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_acc_p_fnd = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txt_acc_p_f = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txt_acc_l_fnd = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txt_acc_l_f = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txt_cls_c_tot = New System.Windows.Forms.TextBox
        Me.txt_acc_c_tot = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txt_c_tot = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.num_cls_c_u = New System.Windows.Forms.NumericUpDown
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.num_acc_c_u = New System.Windows.Forms.NumericUpDown
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.Label46 = New System.Windows.Forms.Label
        Me.txt_acc_p_TOT_ = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txt_acc_l_TOT_ = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txt_acc_p_T_f = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txt_acc_l_T_f = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txt_acc_p_trv_tot = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txt_acc_l_trv_tot = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txt_acc_p_S_f = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.txt_acc_l_S_f = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.txt_acc_p_F_f = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txt_acc_l_F_f = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.num_cls_c_u, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.num_acc_c_u, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txt_cls_p_tot)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.txt_cls_v_tot)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txt_cls_p_fnd)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txt_cls_p_f)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txt_cls_v_fnd)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txt_cls_v_f)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label94)
        Me.Panel1.Location = New System.Drawing.Point(3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(256, 132)
        Me.Panel1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Location = New System.Drawing.Point(168, 87)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(16, 16)
        Me.Panel5.TabIndex = 36
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Location = New System.Drawing.Point(73, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(16, 16)
        Me.Panel2.TabIndex = 35
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(210, 107)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 14)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "daN"
        '
        'txt_cls_p_tot
        '
        Me.txt_cls_p_tot.Location = New System.Drawing.Point(145, 104)
        Me.txt_cls_p_tot.Name = "txt_cls_p_tot"
        Me.txt_cls_p_tot.ReadOnly = True
        Me.txt_cls_p_tot.Size = New System.Drawing.Size(63, 20)
        Me.txt_cls_p_tot.TabIndex = 25
        Me.txt_cls_p_tot.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(126, 101)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(10, 12)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "3"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(116, 107)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 14)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "m"
        '
        'txt_cls_v_tot
        '
        Me.txt_cls_v_tot.Location = New System.Drawing.Point(51, 104)
        Me.txt_cls_v_tot.Name = "txt_cls_v_tot"
        Me.txt_cls_v_tot.ReadOnly = True
        Me.txt_cls_v_tot.Size = New System.Drawing.Size(63, 20)
        Me.txt_cls_v_tot.TabIndex = 22
        Me.txt_cls_v_tot.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(210, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 14)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "daN"
        '
        'txt_cls_p_fnd
        '
        Me.txt_cls_p_fnd.Location = New System.Drawing.Point(145, 66)
        Me.txt_cls_p_fnd.Name = "txt_cls_p_fnd"
        Me.txt_cls_p_fnd.ReadOnly = True
        Me.txt_cls_p_fnd.Size = New System.Drawing.Size(63, 20)
        Me.txt_cls_p_fnd.TabIndex = 18
        Me.txt_cls_p_fnd.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(210, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 14)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "daN"
        '
        'txt_cls_p_f
        '
        Me.txt_cls_p_f.Location = New System.Drawing.Point(145, 47)
        Me.txt_cls_p_f.Name = "txt_cls_p_f"
        Me.txt_cls_p_f.ReadOnly = True
        Me.txt_cls_p_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_cls_p_f.TabIndex = 15
        Me.txt_cls_p_f.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(162, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 14)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Pesi :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(126, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(10, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "3"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(116, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 14)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "m"
        '
        'txt_cls_v_fnd
        '
        Me.txt_cls_v_fnd.Location = New System.Drawing.Point(51, 66)
        Me.txt_cls_v_fnd.Name = "txt_cls_v_fnd"
        Me.txt_cls_v_fnd.ReadOnly = True
        Me.txt_cls_v_fnd.Size = New System.Drawing.Size(63, 20)
        Me.txt_cls_v_fnd.TabIndex = 8
        Me.txt_cls_v_fnd.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 14)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Fond. ="
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(126, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(116, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 14)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "m"
        '
        'txt_cls_v_f
        '
        Me.txt_cls_v_f.Location = New System.Drawing.Point(51, 47)
        Me.txt_cls_v_f.Name = "txt_cls_v_f"
        Me.txt_cls_v_f.ReadOnly = True
        Me.txt_cls_v_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_cls_v_f.TabIndex = 4
        Me.txt_cls_v_f.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 14)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Fusto ="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(60, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Volumi :"
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label94.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label94.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label94.Location = New System.Drawing.Point(3, 3)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(246, 18)
        Me.Label94.TabIndex = 1
        Me.Label94.Text = "- CALCESTRUZZO -"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "- ACCIAIO -"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt_esci
        '
        Me.bt_esci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_esci.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_esci.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_esci.Image = CType(resources.GetObject("bt_esci.Image"), System.Drawing.Image)
        Me.bt_esci.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.bt_esci.Location = New System.Drawing.Point(700, 238)
        Me.bt_esci.Name = "bt_esci"
        Me.bt_esci.Size = New System.Drawing.Size(83, 25)
        Me.bt_esci.TabIndex = 61
        Me.bt_esci.Text = "      Conferma"
        Me.bt_esci.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.txt_acc_p_tot)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.txt_acc_l_tot)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.txt_acc_p_fnd)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.txt_acc_p_f)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.txt_acc_l_fnd)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.txt_acc_l_f)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Location = New System.Drawing.Point(265, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(256, 132)
        Me.Panel4.TabIndex = 62
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.Location = New System.Drawing.Point(167, 87)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(16, 16)
        Me.Panel6.TabIndex = 38
        '
        'Panel7
        '
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel7.Location = New System.Drawing.Point(72, 87)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(16, 16)
        Me.Panel7.TabIndex = 37
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(210, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 14)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "daN"
        '
        'txt_acc_p_tot
        '
        Me.txt_acc_p_tot.Location = New System.Drawing.Point(145, 104)
        Me.txt_acc_p_tot.Name = "txt_acc_p_tot"
        Me.txt_acc_p_tot.ReadOnly = True
        Me.txt_acc_p_tot.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_p_tot.TabIndex = 25
        Me.txt_acc_p_tot.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(116, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 14)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "m"
        '
        'txt_acc_l_tot
        '
        Me.txt_acc_l_tot.Location = New System.Drawing.Point(51, 104)
        Me.txt_acc_l_tot.Name = "txt_acc_l_tot"
        Me.txt_acc_l_tot.ReadOnly = True
        Me.txt_acc_l_tot.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_l_tot.TabIndex = 22
        Me.txt_acc_l_tot.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(210, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(26, 14)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "daN"
        '
        'txt_acc_p_fnd
        '
        Me.txt_acc_p_fnd.Location = New System.Drawing.Point(145, 66)
        Me.txt_acc_p_fnd.Name = "txt_acc_p_fnd"
        Me.txt_acc_p_fnd.ReadOnly = True
        Me.txt_acc_p_fnd.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_p_fnd.TabIndex = 18
        Me.txt_acc_p_fnd.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(210, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 14)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "daN"
        '
        'txt_acc_p_f
        '
        Me.txt_acc_p_f.Location = New System.Drawing.Point(145, 47)
        Me.txt_acc_p_f.Name = "txt_acc_p_f"
        Me.txt_acc_p_f.ReadOnly = True
        Me.txt_acc_p_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_p_f.TabIndex = 15
        Me.txt_acc_p_f.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(162, 27)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 14)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Pesi :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(116, 69)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(15, 14)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "m"
        '
        'txt_acc_l_fnd
        '
        Me.txt_acc_l_fnd.Location = New System.Drawing.Point(51, 66)
        Me.txt_acc_l_fnd.Name = "txt_acc_l_fnd"
        Me.txt_acc_l_fnd.ReadOnly = True
        Me.txt_acc_l_fnd.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_l_fnd.TabIndex = 8
        Me.txt_acc_l_fnd.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 69)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 14)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Fond. ="
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(116, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(15, 14)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "m"
        '
        'txt_acc_l_f
        '
        Me.txt_acc_l_f.Location = New System.Drawing.Point(51, 47)
        Me.txt_acc_l_f.Name = "txt_acc_l_f"
        Me.txt_acc_l_f.ReadOnly = True
        Me.txt_acc_l_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_l_f.TabIndex = 4
        Me.txt_acc_l_f.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 14)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Fusto ="
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(48, 27)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 14)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Lunghezze :"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label10.Location = New System.Drawing.Point(3, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(246, 18)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "- Prezzi unitari e Computo-"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(68, 36)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 14)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Cls ="
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(47, 55)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 14)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "Acciaio ="
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(166, 36)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 14)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "€ / m"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(192, 33)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(10, 12)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "3"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(166, 55)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 14)
        Me.Label31.TabIndex = 26
        Me.Label31.Text = "€ / daN"
        '
        'txt_cls_c_tot
        '
        Me.txt_cls_c_tot.Location = New System.Drawing.Point(231, 33)
        Me.txt_cls_c_tot.Name = "txt_cls_c_tot"
        Me.txt_cls_c_tot.ReadOnly = True
        Me.txt_cls_c_tot.Size = New System.Drawing.Size(63, 20)
        Me.txt_cls_c_tot.TabIndex = 27
        Me.txt_cls_c_tot.Text = "0"
        '
        'txt_acc_c_tot
        '
        Me.txt_acc_c_tot.Location = New System.Drawing.Point(231, 52)
        Me.txt_acc_c_tot.Name = "txt_acc_c_tot"
        Me.txt_acc_c_tot.ReadOnly = True
        Me.txt_acc_c_tot.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_c_tot.TabIndex = 28
        Me.txt_acc_c_tot.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(296, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 14)
        Me.Label33.TabIndex = 29
        Me.Label33.Text = "€"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(296, 55)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 14)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "€"
        '
        'txt_c_tot
        '
        Me.txt_c_tot.Location = New System.Drawing.Point(338, 42)
        Me.txt_c_tot.Name = "txt_c_tot"
        Me.txt_c_tot.ReadOnly = True
        Me.txt_c_tot.Size = New System.Drawing.Size(63, 20)
        Me.txt_c_tot.TabIndex = 32
        Me.txt_c_tot.Text = "0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(403, 45)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(13, 14)
        Me.Label32.TabIndex = 33
        Me.Label32.Text = "€"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(251, 6)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(179, 12)
        Me.Label34.TabIndex = 34
        Me.Label34.Text = "( valori da intendersi a modulo di calcolo )"
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.Location = New System.Drawing.Point(207, 36)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(16, 16)
        Me.Panel8.TabIndex = 37
        '
        'Panel9
        '
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel9.Location = New System.Drawing.Point(207, 55)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(16, 16)
        Me.Panel9.TabIndex = 38
        '
        'Panel10
        '
        Me.Panel10.BackgroundImage = CType(resources.GetObject("Panel10.BackgroundImage"), System.Drawing.Image)
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel10.Location = New System.Drawing.Point(314, 45)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(16, 16)
        Me.Panel10.TabIndex = 39
        '
        'num_cls_c_u
        '
        Me.num_cls_c_u.DecimalPlaces = 2
        Me.num_cls_c_u.Location = New System.Drawing.Point(101, 34)
        Me.num_cls_c_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num_cls_c_u.Name = "num_cls_c_u"
        Me.num_cls_c_u.Size = New System.Drawing.Size(64, 20)
        Me.num_cls_c_u.TabIndex = 40
        Me.num_cls_c_u.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.num_acc_c_u)
        Me.Panel3.Controls.Add(Me.num_cls_c_u)
        Me.Panel3.Controls.Add(Me.Panel10)
        Me.Panel3.Controls.Add(Me.Panel9)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.txt_c_tot)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.txt_acc_c_tot)
        Me.Panel3.Controls.Add(Me.txt_cls_c_tot)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Location = New System.Drawing.Point(3, 142)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(518, 91)
        Me.Panel3.TabIndex = 2
        '
        'num_acc_c_u
        '
        Me.num_acc_c_u.DecimalPlaces = 2
        Me.num_acc_c_u.Increment = New Decimal(New Integer() {10, 0, 0, 131072})
        Me.num_acc_c_u.Location = New System.Drawing.Point(101, 53)
        Me.num_acc_c_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num_acc_c_u.Name = "num_acc_c_u"
        Me.num_acc_c_u.Size = New System.Drawing.Size(64, 20)
        Me.num_acc_c_u.TabIndex = 41
        Me.num_acc_c_u.Value = New Decimal(New Integer() {70, 0, 0, 131072})
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.White
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label50)
        Me.Panel11.Controls.Add(Me.txt_acc_p_F_f)
        Me.Panel11.Controls.Add(Me.Label51)
        Me.Panel11.Controls.Add(Me.txt_acc_l_F_f)
        Me.Panel11.Controls.Add(Me.Label52)
        Me.Panel11.Controls.Add(Me.Panel14)
        Me.Panel11.Controls.Add(Me.Label38)
        Me.Panel11.Controls.Add(Me.txt_acc_p_T_f)
        Me.Panel11.Controls.Add(Me.Label41)
        Me.Panel11.Controls.Add(Me.txt_acc_l_T_f)
        Me.Panel11.Controls.Add(Me.Label42)
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.Controls.Add(Me.Panel13)
        Me.Panel11.Controls.Add(Me.Label35)
        Me.Panel11.Controls.Add(Me.Label36)
        Me.Panel11.Controls.Add(Me.txt_acc_p_trv_tot)
        Me.Panel11.Controls.Add(Me.Label37)
        Me.Panel11.Controls.Add(Me.txt_acc_l_trv_tot)
        Me.Panel11.Controls.Add(Me.Label39)
        Me.Panel11.Controls.Add(Me.txt_acc_p_S_f)
        Me.Panel11.Controls.Add(Me.Label40)
        Me.Panel11.Controls.Add(Me.Label43)
        Me.Panel11.Controls.Add(Me.txt_acc_l_S_f)
        Me.Panel11.Controls.Add(Me.Label44)
        Me.Panel11.Controls.Add(Me.Label45)
        Me.Panel11.Location = New System.Drawing.Point(527, 4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(256, 229)
        Me.Panel11.TabIndex = 63
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label49)
        Me.Panel14.Controls.Add(Me.Label48)
        Me.Panel14.Controls.Add(Me.Panel15)
        Me.Panel14.Controls.Add(Me.Panel16)
        Me.Panel14.Controls.Add(Me.Label46)
        Me.Panel14.Controls.Add(Me.txt_acc_p_TOT_)
        Me.Panel14.Controls.Add(Me.Label47)
        Me.Panel14.Controls.Add(Me.txt_acc_l_TOT_)
        Me.Panel14.Location = New System.Drawing.Point(-1, 157)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(256, 71)
        Me.Panel14.TabIndex = 44
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(166, 2)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(51, 14)
        Me.Label49.TabIndex = 46
        Me.Label49.Text = "tot. Pesi :"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(53, 2)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(85, 14)
        Me.Label48.TabIndex = 45
        Me.Label48.Text = "tot. Lunghezze :"
        '
        'Panel15
        '
        Me.Panel15.BackgroundImage = CType(resources.GetObject("Panel15.BackgroundImage"), System.Drawing.Image)
        Me.Panel15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel15.Location = New System.Drawing.Point(182, 19)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(16, 16)
        Me.Panel15.TabIndex = 44
        '
        'Panel16
        '
        Me.Panel16.BackgroundImage = CType(resources.GetObject("Panel16.BackgroundImage"), System.Drawing.Image)
        Me.Panel16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel16.Location = New System.Drawing.Point(87, 19)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(16, 16)
        Me.Panel16.TabIndex = 43
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(225, 39)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(26, 14)
        Me.Label46.TabIndex = 42
        Me.Label46.Text = "daN"
        '
        'txt_acc_p_TOT_
        '
        Me.txt_acc_p_TOT_.Location = New System.Drawing.Point(160, 36)
        Me.txt_acc_p_TOT_.Name = "txt_acc_p_TOT_"
        Me.txt_acc_p_TOT_.ReadOnly = True
        Me.txt_acc_p_TOT_.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_p_TOT_.TabIndex = 41
        Me.txt_acc_p_TOT_.Text = "0"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(131, 39)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(15, 14)
        Me.Label47.TabIndex = 40
        Me.Label47.Text = "m"
        '
        'txt_acc_l_TOT_
        '
        Me.txt_acc_l_TOT_.Location = New System.Drawing.Point(66, 36)
        Me.txt_acc_l_TOT_.Name = "txt_acc_l_TOT_"
        Me.txt_acc_l_TOT_.ReadOnly = True
        Me.txt_acc_l_TOT_.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_l_TOT_.TabIndex = 39
        Me.txt_acc_l_TOT_.Text = "0"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(225, 69)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(26, 14)
        Me.Label38.TabIndex = 43
        Me.Label38.Text = "daN"
        '
        'txt_acc_p_T_f
        '
        Me.txt_acc_p_T_f.Location = New System.Drawing.Point(160, 66)
        Me.txt_acc_p_T_f.Name = "txt_acc_p_T_f"
        Me.txt_acc_p_T_f.ReadOnly = True
        Me.txt_acc_p_T_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_p_T_f.TabIndex = 42
        Me.txt_acc_p_T_f.Text = "0"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(131, 69)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(15, 14)
        Me.Label41.TabIndex = 41
        Me.Label41.Text = "m"
        '
        'txt_acc_l_T_f
        '
        Me.txt_acc_l_T_f.Location = New System.Drawing.Point(66, 66)
        Me.txt_acc_l_T_f.Name = "txt_acc_l_T_f"
        Me.txt_acc_l_T_f.ReadOnly = True
        Me.txt_acc_l_T_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_l_T_f.TabIndex = 40
        Me.txt_acc_l_T_f.Text = "0"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(-1, 69)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(66, 14)
        Me.Label42.TabIndex = 39
        Me.Label42.Text = "Arm.Long. ="
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = CType(resources.GetObject("Panel12.BackgroundImage"), System.Drawing.Image)
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel12.Location = New System.Drawing.Point(182, 107)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(16, 16)
        Me.Panel12.TabIndex = 38
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = CType(resources.GetObject("Panel13.BackgroundImage"), System.Drawing.Image)
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel13.Location = New System.Drawing.Point(87, 107)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(16, 16)
        Me.Panel13.TabIndex = 37
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label35.Location = New System.Drawing.Point(3, 3)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(248, 18)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "- ACCIAIO ""longitudinale"" -"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(225, 127)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(26, 14)
        Me.Label36.TabIndex = 26
        Me.Label36.Text = "daN"
        '
        'txt_acc_p_trv_tot
        '
        Me.txt_acc_p_trv_tot.Location = New System.Drawing.Point(160, 124)
        Me.txt_acc_p_trv_tot.Name = "txt_acc_p_trv_tot"
        Me.txt_acc_p_trv_tot.ReadOnly = True
        Me.txt_acc_p_trv_tot.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_p_trv_tot.TabIndex = 25
        Me.txt_acc_p_trv_tot.Text = "0"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(131, 127)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(15, 14)
        Me.Label37.TabIndex = 23
        Me.Label37.Text = "m"
        '
        'txt_acc_l_trv_tot
        '
        Me.txt_acc_l_trv_tot.Location = New System.Drawing.Point(66, 124)
        Me.txt_acc_l_trv_tot.Name = "txt_acc_l_trv_tot"
        Me.txt_acc_l_trv_tot.ReadOnly = True
        Me.txt_acc_l_trv_tot.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_l_trv_tot.TabIndex = 22
        Me.txt_acc_l_trv_tot.Text = "0"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(225, 50)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(26, 14)
        Me.Label39.TabIndex = 16
        Me.Label39.Text = "daN"
        '
        'txt_acc_p_S_f
        '
        Me.txt_acc_p_S_f.Location = New System.Drawing.Point(160, 47)
        Me.txt_acc_p_S_f.Name = "txt_acc_p_S_f"
        Me.txt_acc_p_S_f.ReadOnly = True
        Me.txt_acc_p_S_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_p_S_f.TabIndex = 15
        Me.txt_acc_p_S_f.Text = "0"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(177, 27)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(33, 14)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "Pesi :"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(131, 50)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(15, 14)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "m"
        '
        'txt_acc_l_S_f
        '
        Me.txt_acc_l_S_f.Location = New System.Drawing.Point(66, 47)
        Me.txt_acc_l_S_f.Name = "txt_acc_l_S_f"
        Me.txt_acc_l_S_f.ReadOnly = True
        Me.txt_acc_l_S_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_l_S_f.TabIndex = 4
        Me.txt_acc_l_S_f.Text = "0"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(19, 50)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(46, 14)
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "Staffe ="
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(63, 27)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(67, 14)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Lunghezze :"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(225, 89)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(26, 14)
        Me.Label50.TabIndex = 49
        Me.Label50.Text = "daN"
        '
        'txt_acc_p_F_f
        '
        Me.txt_acc_p_F_f.Location = New System.Drawing.Point(160, 86)
        Me.txt_acc_p_F_f.Name = "txt_acc_p_F_f"
        Me.txt_acc_p_F_f.ReadOnly = True
        Me.txt_acc_p_F_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_p_F_f.TabIndex = 48
        Me.txt_acc_p_F_f.Text = "0"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(131, 89)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(15, 14)
        Me.Label51.TabIndex = 47
        Me.Label51.Text = "m"
        '
        'txt_acc_l_F_f
        '
        Me.txt_acc_l_F_f.Location = New System.Drawing.Point(66, 86)
        Me.txt_acc_l_F_f.Name = "txt_acc_l_F_f"
        Me.txt_acc_l_F_f.ReadOnly = True
        Me.txt_acc_l_F_f.Size = New System.Drawing.Size(63, 20)
        Me.txt_acc_l_F_f.TabIndex = 46
        Me.txt_acc_l_F_f.Text = "0"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(0, 89)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(65, 14)
        Me.Label52.TabIndex = 45
        Me.Label52.Text = "Tag. fond. ="
        '
        'InfoMuro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(787, 267)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.bt_esci)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InfoMuro"
        Me.ShowInTaskbar = False
        Me.Text = "Info Muro"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.num_cls_c_u, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.num_acc_c_u, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bt_esci As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_cls_v_fnd As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_cls_v_f As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_cls_p_fnd As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_cls_p_f As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_cls_p_tot As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt_cls_v_tot As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_p_tot As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_l_tot As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_p_fnd As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_p_f As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_l_fnd As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_l_f As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txt_cls_c_tot As System.Windows.Forms.TextBox
    Friend WithEvents txt_acc_c_tot As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txt_c_tot As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents num_cls_c_u As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents num_acc_c_u As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_p_trv_tot As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_l_trv_tot As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_p_S_f As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_l_S_f As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_p_T_f As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_l_T_f As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_p_TOT_ As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_l_TOT_ As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_p_F_f As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txt_acc_l_F_f As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
End Class
