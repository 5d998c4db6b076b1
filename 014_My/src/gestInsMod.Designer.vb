<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gestInsMod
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lastassy = New System.Windows.Forms.TextBox()
        Me.comey2_c = New System.Windows.Forms.RadioButton()
        Me.comey1_c = New System.Windows.Forms.RadioButton()
        Me.comey0_c = New System.Windows.Forms.RadioButton()
        Me.betay_c = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lastassz = New System.Windows.Forms.TextBox()
        Me.comez2_c = New System.Windows.Forms.RadioButton()
        Me.comez1_c = New System.Windows.Forms.RadioButton()
        Me.comez0_c = New System.Windows.Forms.RadioButton()
        Me.betaz_c = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ok_c = New System.Windows.Forms.Button()
        Me.annulla_c = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lastassy)
        Me.Panel1.Controls.Add(Me.comey2_c)
        Me.Panel1.Controls.Add(Me.comey1_c)
        Me.Panel1.Controls.Add(Me.comey0_c)
        Me.Panel1.Controls.Add(Me.betay_c)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(6, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(172, 135)
        Me.Panel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Lcy :"
        '
        'lastassy
        '
        Me.lastassy.Location = New System.Drawing.Point(93, 105)
        Me.lastassy.Name = "lastassy"
        Me.lastassy.Size = New System.Drawing.Size(69, 20)
        Me.lastassy.TabIndex = 6
        '
        'comey2_c
        '
        Me.comey2_c.AutoSize = True
        Me.comey2_c.Location = New System.Drawing.Point(10, 107)
        Me.comey2_c.Name = "comey2_c"
        Me.comey2_c.Size = New System.Drawing.Size(74, 17)
        Me.comey2_c.TabIndex = 5
        Me.comey2_c.TabStop = True
        Me.comey2_c.Text = "assegnata"
        Me.comey2_c.UseVisualStyleBackColor = True
        '
        'comey1_c
        '
        Me.comey1_c.AutoSize = True
        Me.comey1_c.Location = New System.Drawing.Point(10, 87)
        Me.comey1_c.Name = "comey1_c"
        Me.comey1_c.Size = New System.Drawing.Size(77, 17)
        Me.comey1_c.TabIndex = 4
        Me.comey1_c.TabStop = True
        Me.comey1_c.Text = "lungh. asta"
        Me.comey1_c.UseVisualStyleBackColor = True
        '
        'comey0_c
        '
        Me.comey0_c.AutoSize = True
        Me.comey0_c.Location = New System.Drawing.Point(10, 67)
        Me.comey0_c.Name = "comey0_c"
        Me.comey0_c.Size = New System.Drawing.Size(95, 17)
        Me.comey0_c.TabIndex = 3
        Me.comey0_c.TabStop = True
        Me.comey0_c.Text = "da membratura"
        Me.comey0_c.UseVisualStyleBackColor = True
        '
        'betay_c
        '
        Me.betay_c.Location = New System.Drawing.Point(45, 20)
        Me.betay_c.Name = "betay_c"
        Me.betay_c.Size = New System.Drawing.Size(69, 20)
        Me.betay_c.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "y"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "b"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.lastassz)
        Me.Panel2.Controls.Add(Me.comez2_c)
        Me.Panel2.Controls.Add(Me.comez1_c)
        Me.Panel2.Controls.Add(Me.comez0_c)
        Me.Panel2.Controls.Add(Me.betaz_c)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(182, 11)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(172, 135)
        Me.Panel2.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Lcz :"
        '
        'lastassz
        '
        Me.lastassz.Location = New System.Drawing.Point(93, 105)
        Me.lastassz.Name = "lastassz"
        Me.lastassz.Size = New System.Drawing.Size(69, 20)
        Me.lastassz.TabIndex = 6
        '
        'comez2_c
        '
        Me.comez2_c.AutoSize = True
        Me.comez2_c.Location = New System.Drawing.Point(10, 107)
        Me.comez2_c.Name = "comez2_c"
        Me.comez2_c.Size = New System.Drawing.Size(74, 17)
        Me.comez2_c.TabIndex = 5
        Me.comez2_c.TabStop = True
        Me.comez2_c.Text = "assegnata"
        Me.comez2_c.UseVisualStyleBackColor = True
        '
        'comez1_c
        '
        Me.comez1_c.AutoSize = True
        Me.comez1_c.Location = New System.Drawing.Point(10, 87)
        Me.comez1_c.Name = "comez1_c"
        Me.comez1_c.Size = New System.Drawing.Size(77, 17)
        Me.comez1_c.TabIndex = 4
        Me.comez1_c.TabStop = True
        Me.comez1_c.Text = "lungh. asta"
        Me.comez1_c.UseVisualStyleBackColor = True
        '
        'comez0_c
        '
        Me.comez0_c.AutoSize = True
        Me.comez0_c.Location = New System.Drawing.Point(10, 67)
        Me.comez0_c.Name = "comez0_c"
        Me.comez0_c.Size = New System.Drawing.Size(95, 17)
        Me.comez0_c.TabIndex = 3
        Me.comez0_c.TabStop = True
        Me.comez0_c.Text = "da membratura"
        Me.comez0_c.UseVisualStyleBackColor = True
        '
        'betaz_c
        '
        Me.betaz_c.Location = New System.Drawing.Point(45, 20)
        Me.betaz_c.Name = "betaz_c"
        Me.betaz_c.Size = New System.Drawing.Size(69, 20)
        Me.betaz_c.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "z"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 19)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "b"
        '
        'ok_c
        '
        Me.ok_c.Location = New System.Drawing.Point(7, 154)
        Me.ok_c.Name = "ok_c"
        Me.ok_c.Size = New System.Drawing.Size(89, 24)
        Me.ok_c.TabIndex = 2
        Me.ok_c.Text = "OK"
        Me.ok_c.UseVisualStyleBackColor = True
        '
        'annulla_c
        '
        Me.annulla_c.Location = New System.Drawing.Point(101, 154)
        Me.annulla_c.Name = "annulla_c"
        Me.annulla_c.Size = New System.Drawing.Size(89, 24)
        Me.annulla_c.TabIndex = 3
        Me.annulla_c.Text = "Annulla"
        Me.annulla_c.UseVisualStyleBackColor = True
        '
        'gestInsMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 185)
        Me.Controls.Add(Me.annulla_c)
        Me.Controls.Add(Me.ok_c)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "gestInsMod"
        Me.Text = "Parametri instabilita'"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lastassy As System.Windows.Forms.TextBox
    Friend WithEvents comey2_c As System.Windows.Forms.RadioButton
    Friend WithEvents comey1_c As System.Windows.Forms.RadioButton
    Friend WithEvents comey0_c As System.Windows.Forms.RadioButton
    Friend WithEvents betay_c As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lastassz As System.Windows.Forms.TextBox
    Friend WithEvents comez2_c As System.Windows.Forms.RadioButton
    Friend WithEvents comez1_c As System.Windows.Forms.RadioButton
    Friend WithEvents comez0_c As System.Windows.Forms.RadioButton
    Friend WithEvents betaz_c As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ok_c As System.Windows.Forms.Button
    Friend WithEvents annulla_c As System.Windows.Forms.Button
End Class
