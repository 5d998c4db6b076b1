<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchemaAiuto
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchemaAiuto))
        Me.p_1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.p_2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.p_3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.p_4 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.p_8 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.p_7 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.p_6 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.p_5 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.p_1.SuspendLayout()
        Me.p_2.SuspendLayout()
        Me.p_3.SuspendLayout()
        Me.p_4.SuspendLayout()
        Me.p_8.SuspendLayout()
        Me.p_7.SuspendLayout()
        Me.p_6.SuspendLayout()
        Me.p_5.SuspendLayout()
        Me.SuspendLayout()
        '
        'p_1
        '
        Me.p_1.BackColor = System.Drawing.Color.White
        Me.p_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_1.Controls.Add(Me.Label1)
        Me.p_1.Controls.Add(Me.Panel11)
        Me.p_1.Location = New System.Drawing.Point(12, 12)
        Me.p_1.Name = "p_1"
        Me.p_1.Size = New System.Drawing.Size(338, 125)
        Me.p_1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 88)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel11.Location = New System.Drawing.Point(221, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(110, 115)
        Me.Panel11.TabIndex = 55
        '
        'p_2
        '
        Me.p_2.BackColor = System.Drawing.Color.White
        Me.p_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_2.Controls.Add(Me.Label2)
        Me.p_2.Controls.Add(Me.Panel2)
        Me.p_2.Location = New System.Drawing.Point(356, 12)
        Me.p_2.Name = "p_2"
        Me.p_2.Size = New System.Drawing.Size(338, 125)
        Me.p_2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(212, 88)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "2"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel2.Location = New System.Drawing.Point(221, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(110, 115)
        Me.Panel2.TabIndex = 55
        '
        'p_3
        '
        Me.p_3.BackColor = System.Drawing.Color.White
        Me.p_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_3.Controls.Add(Me.Label3)
        Me.p_3.Controls.Add(Me.Panel4)
        Me.p_3.Location = New System.Drawing.Point(12, 143)
        Me.p_3.Name = "p_3"
        Me.p_3.Size = New System.Drawing.Size(338, 125)
        Me.p_3.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(212, 88)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "3"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel4.Location = New System.Drawing.Point(221, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(110, 115)
        Me.Panel4.TabIndex = 55
        '
        'p_4
        '
        Me.p_4.BackColor = System.Drawing.Color.White
        Me.p_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_4.Controls.Add(Me.Label4)
        Me.p_4.Controls.Add(Me.Panel6)
        Me.p_4.Location = New System.Drawing.Point(356, 143)
        Me.p_4.Name = "p_4"
        Me.p_4.Size = New System.Drawing.Size(338, 125)
        Me.p_4.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(212, 88)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "4"
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel6.Location = New System.Drawing.Point(221, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(110, 115)
        Me.Panel6.TabIndex = 55
        '
        'p_8
        '
        Me.p_8.BackColor = System.Drawing.Color.White
        Me.p_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_8.Controls.Add(Me.Label5)
        Me.p_8.Controls.Add(Me.Panel8)
        Me.p_8.Location = New System.Drawing.Point(356, 405)
        Me.p_8.Name = "p_8"
        Me.p_8.Size = New System.Drawing.Size(338, 125)
        Me.p_8.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(212, 88)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "8"
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel8.Location = New System.Drawing.Point(221, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(110, 115)
        Me.Panel8.TabIndex = 55
        '
        'p_7
        '
        Me.p_7.BackColor = System.Drawing.Color.White
        Me.p_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_7.Controls.Add(Me.Label6)
        Me.p_7.Controls.Add(Me.Panel10)
        Me.p_7.Location = New System.Drawing.Point(12, 405)
        Me.p_7.Name = "p_7"
        Me.p_7.Size = New System.Drawing.Size(338, 125)
        Me.p_7.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(212, 88)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "7"
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel10.Location = New System.Drawing.Point(221, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(110, 115)
        Me.Panel10.TabIndex = 55
        '
        'p_6
        '
        Me.p_6.BackColor = System.Drawing.Color.White
        Me.p_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_6.Controls.Add(Me.Label7)
        Me.p_6.Controls.Add(Me.Panel13)
        Me.p_6.Location = New System.Drawing.Point(356, 274)
        Me.p_6.Name = "p_6"
        Me.p_6.Size = New System.Drawing.Size(338, 125)
        Me.p_6.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(212, 88)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "6"
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel13.Location = New System.Drawing.Point(221, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(110, 115)
        Me.Panel13.TabIndex = 55
        '
        'p_5
        '
        Me.p_5.BackColor = System.Drawing.Color.White
        Me.p_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_5.Controls.Add(Me.Label8)
        Me.p_5.Controls.Add(Me.Panel15)
        Me.p_5.Location = New System.Drawing.Point(12, 274)
        Me.p_5.Name = "p_5"
        Me.p_5.Size = New System.Drawing.Size(338, 125)
        Me.p_5.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(212, 88)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "5"
        '
        'Panel15
        '
        Me.Panel15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel15.Location = New System.Drawing.Point(221, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(110, 115)
        Me.Panel15.TabIndex = 55
        '
        'SchemaAiuto
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(815, 608)
        Me.Controls.Add(Me.p_8)
        Me.Controls.Add(Me.p_7)
        Me.Controls.Add(Me.p_6)
        Me.Controls.Add(Me.p_5)
        Me.Controls.Add(Me.p_4)
        Me.Controls.Add(Me.p_3)
        Me.Controls.Add(Me.p_2)
        Me.Controls.Add(Me.p_1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SchemaAiuto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "schema di aiuto"
        Me.p_1.ResumeLayout(False)
        Me.p_2.ResumeLayout(False)
        Me.p_3.ResumeLayout(False)
        Me.p_4.ResumeLayout(False)
        Me.p_8.ResumeLayout(False)
        Me.p_7.ResumeLayout(False)
        Me.p_6.ResumeLayout(False)
        Me.p_5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents p_1 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents p_2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents p_3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents p_4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents p_8 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents p_7 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents p_6 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents p_5 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
End Class
