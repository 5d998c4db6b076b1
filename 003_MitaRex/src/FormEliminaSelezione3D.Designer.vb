<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEliminaSelezione3D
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEliminaSelezione3D))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_tass_baric = New System.Windows.Forms.RadioButton()
        Me.c_tass_tutti = New System.Windows.Forms.RadioButton()
        Me.c_bt_ann = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.c_tsel_interni = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.c_tsel_esterni = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 42)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Elimina dal versante i triangoli attualmente interni o esterni alla selezione cili" & _
            "ndrica."
        '
        'c_tass_baric
        '
        Me.c_tass_baric.AutoSize = True
        Me.c_tass_baric.Location = New System.Drawing.Point(10, 47)
        Me.c_tass_baric.Name = "c_tass_baric"
        Me.c_tass_baric.Size = New System.Drawing.Size(173, 17)
        Me.c_tass_baric.TabIndex = 1
        Me.c_tass_baric.TabStop = True
        Me.c_tass_baric.Text = "Elimina se il baricentro è interno"
        Me.c_tass_baric.UseVisualStyleBackColor = True
        '
        'c_tass_tutti
        '
        Me.c_tass_tutti.AutoSize = True
        Me.c_tass_tutti.Checked = True
        Me.c_tass_tutti.Location = New System.Drawing.Point(10, 24)
        Me.c_tass_tutti.Name = "c_tass_tutti"
        Me.c_tass_tutti.Size = New System.Drawing.Size(185, 17)
        Me.c_tass_tutti.TabIndex = 0
        Me.c_tass_tutti.TabStop = True
        Me.c_tass_tutti.Text = "Elimina se tutti i vertici sono interni"
        Me.c_tass_tutti.UseVisualStyleBackColor = True
        '
        'c_bt_ann
        '
        Me.c_bt_ann.Image = CType(resources.GetObject("c_bt_ann.Image"), System.Drawing.Image)
        Me.c_bt_ann.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ann.Location = New System.Drawing.Point(143, 208)
        Me.c_bt_ann.Name = "c_bt_ann"
        Me.c_bt_ann.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ann.TabIndex = 4
        Me.c_bt_ann.Text = "    Annulla"
        Me.c_bt_ann.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(62, 208)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 3
        Me.c_bt_ok.Text = "    OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_tsel_interni
        '
        Me.c_tsel_interni.AutoSize = True
        Me.c_tsel_interni.Checked = True
        Me.c_tsel_interni.Location = New System.Drawing.Point(10, 19)
        Me.c_tsel_interni.Name = "c_tsel_interni"
        Me.c_tsel_interni.Size = New System.Drawing.Size(54, 17)
        Me.c_tsel_interni.TabIndex = 0
        Me.c_tsel_interni.TabStop = True
        Me.c_tsel_interni.Text = "Interni"
        Me.c_tsel_interni.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.c_tsel_esterni)
        Me.GroupBox1.Controls.Add(Me.c_tsel_interni)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 49)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Elimina i triangoli:"
        '
        'c_tsel_esterni
        '
        Me.c_tsel_esterni.AutoSize = True
        Me.c_tsel_esterni.Location = New System.Drawing.Point(124, 19)
        Me.c_tsel_esterni.Name = "c_tsel_esterni"
        Me.c_tsel_esterni.Size = New System.Drawing.Size(57, 17)
        Me.c_tsel_esterni.TabIndex = 1
        Me.c_tsel_esterni.Text = "Esterni"
        Me.c_tsel_esterni.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.c_tass_tutti)
        Me.GroupBox2.Controls.Add(Me.c_tass_baric)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 109)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 76)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seleziona i triangoli:"
        '
        'FormEliminaSelezione3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 243)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_bt_ann)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEliminaSelezione3D"
        Me.ShowInTaskbar = False
        Me.Text = "Elimina Triangoli per selezione cilindrica"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_tass_baric As System.Windows.Forms.RadioButton
    Friend WithEvents c_tass_tutti As System.Windows.Forms.RadioButton
    Friend WithEvents c_bt_ann As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_tsel_interni As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents c_tsel_esterni As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
