<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImporSez_conF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.c_annulla = New System.Windows.Forms.Button()
        Me.c_apri = New System.Windows.Forms.Button()
        Me.c_ante = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.c_sezio3D = New System.Windows.Forms.RadioButton()
        Me.c_cerca = New System.Windows.Forms.Button()
        Me.c_proAcc = New System.Windows.Forms.RadioButton()
        Me.c_aste3d = New System.Windows.Forms.RadioButton()
        Me.c_verAcc = New System.Windows.Forms.RadioButton()
        Me.c_uteGen = New System.Windows.Forms.RadioButton()
        Me.c_uteLoc = New System.Windows.Forms.RadioButton()
        Me.c_listSez = New System.Windows.Forms.ListBox()
        CType(Me.c_ante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_annulla
        '
        Me.c_annulla.Location = New System.Drawing.Point(237, 341)
        Me.c_annulla.Name = "c_annulla"
        Me.c_annulla.Size = New System.Drawing.Size(128, 30)
        Me.c_annulla.TabIndex = 13
        Me.c_annulla.Text = "ANNULLA"
        Me.c_annulla.UseVisualStyleBackColor = True
        '
        'c_apri
        '
        Me.c_apri.Location = New System.Drawing.Point(32, 341)
        Me.c_apri.Name = "c_apri"
        Me.c_apri.Size = New System.Drawing.Size(128, 30)
        Me.c_apri.TabIndex = 12
        Me.c_apri.Text = "APRI"
        Me.c_apri.UseVisualStyleBackColor = True
        '
        'c_ante
        '
        Me.c_ante.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.c_ante.BackColor = System.Drawing.Color.Black
        Me.c_ante.Location = New System.Drawing.Point(196, 163)
        Me.c_ante.Name = "c_ante"
        Me.c_ante.Size = New System.Drawing.Size(194, 155)
        Me.c_ante.TabIndex = 11
        Me.c_ante.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.c_sezio3D)
        Me.Panel1.Controls.Add(Me.c_cerca)
        Me.Panel1.Controls.Add(Me.c_proAcc)
        Me.Panel1.Controls.Add(Me.c_aste3d)
        Me.Panel1.Controls.Add(Me.c_verAcc)
        Me.Panel1.Controls.Add(Me.c_uteGen)
        Me.Panel1.Controls.Add(Me.c_uteLoc)
        Me.Panel1.Location = New System.Drawing.Point(197, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(196, 148)
        Me.Panel1.TabIndex = 10
        '
        'c_sezio3D
        '
        Me.c_sezio3D.AutoSize = True
        Me.c_sezio3D.Enabled = False
        Me.c_sezio3D.Location = New System.Drawing.Point(8, 96)
        Me.c_sezio3D.Name = "c_sezio3D"
        Me.c_sezio3D.Size = New System.Drawing.Size(76, 17)
        Me.c_sezio3D.TabIndex = 6
        Me.c_sezio3D.TabStop = True
        Me.c_sezio3D.Text = "Sezioni 3D"
        Me.c_sezio3D.UseVisualStyleBackColor = True
        '
        'c_cerca
        '
        Me.c_cerca.Enabled = False
        Me.c_cerca.Location = New System.Drawing.Point(126, 90)
        Me.c_cerca.Name = "c_cerca"
        Me.c_cerca.Size = New System.Drawing.Size(58, 20)
        Me.c_cerca.TabIndex = 5
        Me.c_cerca.Text = "CERCA"
        Me.c_cerca.UseVisualStyleBackColor = True
        '
        'c_proAcc
        '
        Me.c_proAcc.AutoSize = True
        Me.c_proAcc.Enabled = False
        Me.c_proAcc.Location = New System.Drawing.Point(8, 118)
        Me.c_proAcc.Name = "c_proAcc"
        Me.c_proAcc.Size = New System.Drawing.Size(98, 17)
        Me.c_proAcc.TabIndex = 4
        Me.c_proAcc.TabStop = True
        Me.c_proAcc.Text = "Profili in acciaio"
        Me.c_proAcc.UseVisualStyleBackColor = True
        '
        'c_aste3d
        '
        Me.c_aste3d.AutoSize = True
        Me.c_aste3d.Enabled = False
        Me.c_aste3d.Location = New System.Drawing.Point(8, 74)
        Me.c_aste3d.Name = "c_aste3d"
        Me.c_aste3d.Size = New System.Drawing.Size(63, 17)
        Me.c_aste3d.TabIndex = 3
        Me.c_aste3d.TabStop = True
        Me.c_aste3d.Text = "Aste 3D"
        Me.c_aste3d.UseVisualStyleBackColor = True
        '
        'c_verAcc
        '
        Me.c_verAcc.AutoSize = True
        Me.c_verAcc.Enabled = False
        Me.c_verAcc.Location = New System.Drawing.Point(8, 52)
        Me.c_verAcc.Name = "c_verAcc"
        Me.c_verAcc.Size = New System.Drawing.Size(148, 17)
        Me.c_verAcc.TabIndex = 2
        Me.c_verAcc.TabStop = True
        Me.c_verAcc.Text = "Sezioni da verifica acciaio"
        Me.c_verAcc.UseVisualStyleBackColor = True
        '
        'c_uteGen
        '
        Me.c_uteGen.AutoSize = True
        Me.c_uteGen.Enabled = False
        Me.c_uteGen.Location = New System.Drawing.Point(8, 30)
        Me.c_uteGen.Name = "c_uteGen"
        Me.c_uteGen.Size = New System.Drawing.Size(140, 17)
        Me.c_uteGen.TabIndex = 1
        Me.c_uteGen.TabStop = True
        Me.c_uteGen.Text = "Archivio utente generale"
        Me.c_uteGen.UseVisualStyleBackColor = True
        '
        'c_uteLoc
        '
        Me.c_uteLoc.AutoSize = True
        Me.c_uteLoc.Enabled = False
        Me.c_uteLoc.Location = New System.Drawing.Point(8, 8)
        Me.c_uteLoc.Name = "c_uteLoc"
        Me.c_uteLoc.Size = New System.Drawing.Size(127, 17)
        Me.c_uteLoc.TabIndex = 0
        Me.c_uteLoc.TabStop = True
        Me.c_uteLoc.Text = "Archivio utente locale"
        Me.c_uteLoc.UseVisualStyleBackColor = True
        '
        'c_listSez
        '
        Me.c_listSez.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_listSez.FormattingEnabled = True
        Me.c_listSez.ItemHeight = 14
        Me.c_listSez.Location = New System.Drawing.Point(3, 7)
        Me.c_listSez.Name = "c_listSez"
        Me.c_listSez.Size = New System.Drawing.Size(190, 312)
        Me.c_listSez.TabIndex = 9
        '
        'ImporSez_conF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 379)
        Me.Controls.Add(Me.c_annulla)
        Me.Controls.Add(Me.c_apri)
        Me.Controls.Add(Me.c_ante)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.c_listSez)
        Me.Name = "ImporSez_conF"
        Me.Text = "ImpSez"
        CType(Me.c_ante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    Friend WithEvents c_apri As System.Windows.Forms.Button
    Friend WithEvents c_ante As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents c_cerca As System.Windows.Forms.Button
    Friend WithEvents c_proAcc As System.Windows.Forms.RadioButton
    Friend WithEvents c_verAcc As System.Windows.Forms.RadioButton
    Friend WithEvents c_uteGen As System.Windows.Forms.RadioButton
    Friend WithEvents c_uteLoc As System.Windows.Forms.RadioButton
    Friend WithEvents c_listSez As System.Windows.Forms.ListBox
    Friend WithEvents c_aste3d As System.Windows.Forms.RadioButton
    Friend WithEvents c_sezio3D As System.Windows.Forms.RadioButton
End Class
