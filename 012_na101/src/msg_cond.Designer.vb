<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class msg_cond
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
        Me.testo_c = New System.Windows.Forms.TextBox()
        Me.tasto0_c = New System.Windows.Forms.Button()
        Me.tasto1_c = New System.Windows.Forms.Button()
        Me.cb0_c = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'testo_c
        '
        Me.testo_c.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.testo_c.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.testo_c.Location = New System.Drawing.Point(2, 4)
        Me.testo_c.Multiline = True
        Me.testo_c.Name = "testo_c"
        Me.testo_c.ReadOnly = True
        Me.testo_c.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.testo_c.Size = New System.Drawing.Size(250, 145)
        Me.testo_c.TabIndex = 1
        Me.testo_c.Text = "123456789012345678901234567890" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0"
        Me.testo_c.WordWrap = False
        '
        'tasto0_c
        '
        Me.tasto0_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tasto0_c.Location = New System.Drawing.Point(2, 173)
        Me.tasto0_c.Name = "tasto0_c"
        Me.tasto0_c.Size = New System.Drawing.Size(70, 28)
        Me.tasto0_c.TabIndex = 2
        Me.tasto0_c.Text = "Button1"
        Me.tasto0_c.UseVisualStyleBackColor = True
        '
        'tasto1_c
        '
        Me.tasto1_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tasto1_c.Location = New System.Drawing.Point(76, 173)
        Me.tasto1_c.Name = "tasto1_c"
        Me.tasto1_c.Size = New System.Drawing.Size(70, 28)
        Me.tasto1_c.TabIndex = 3
        Me.tasto1_c.Text = "Button2"
        Me.tasto1_c.UseVisualStyleBackColor = True
        '
        'cb0_c
        '
        Me.cb0_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cb0_c.AutoSize = True
        Me.cb0_c.Location = New System.Drawing.Point(4, 153)
        Me.cb0_c.Name = "cb0_c"
        Me.cb0_c.Size = New System.Drawing.Size(81, 17)
        Me.cb0_c.TabIndex = 4
        Me.cb0_c.Text = "CheckBox1"
        Me.cb0_c.UseVisualStyleBackColor = True
        Me.cb0_c.Visible = False
        '
        'msg_cond
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(255, 204)
        Me.Controls.Add(Me.cb0_c)
        Me.Controls.Add(Me.tasto1_c)
        Me.Controls.Add(Me.tasto0_c)
        Me.Controls.Add(Me.testo_c)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "msg_cond"
        Me.Text = "messaggi_cond"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents testo_c As System.Windows.Forms.TextBox
    Friend WithEvents tasto0_c As System.Windows.Forms.Button
    Friend WithEvents tasto1_c As System.Windows.Forms.Button
    Friend WithEvents cb0_c As System.Windows.Forms.CheckBox
End Class
