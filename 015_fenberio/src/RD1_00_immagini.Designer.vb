<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_immagini
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_immagini))
        Dim i As Integer
        Me.SuspendLayout()
        Me.pb00_c = New System.Windows.Forms.PictureBox()
        Me.pb00_c.Image = CType(resources.GetObject("pb00_c.Image"), System.Drawing.Image)
        Me.pb00_c.Name = "pb00_c"
        Me.pb00_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb00_c)
        Me.pb03_c = New System.Windows.Forms.PictureBox()
        Me.pb03_c.Image = CType(resources.GetObject("pb03_c.Image"), System.Drawing.Image)
        Me.pb03_c.Name = "pb03_c"
        Me.pb03_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb03_c)
        Me.pb13_c = New System.Windows.Forms.PictureBox()
        Me.pb13_c.Image = CType(resources.GetObject("pb13_c.Image"), System.Drawing.Image)
        Me.pb13_c.Name = "pb13_c"
        Me.pb13_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb13_c)
        Me.pb14_c = New System.Windows.Forms.PictureBox()
        Me.pb14_c.Image = CType(resources.GetObject("pb14_c.Image"), System.Drawing.Image)
        Me.pb14_c.Name = "pb14_c"
        Me.pb14_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb14_c)
        Me.pb15_c = New System.Windows.Forms.PictureBox()
        Me.pb15_c.Image = CType(resources.GetObject("pb15_c.Image"), System.Drawing.Image)
        Me.pb15_c.Name = "pb15_c"
        Me.pb15_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb15_c)
        Me.pb16_c = New System.Windows.Forms.PictureBox()
        Me.pb16_c.Image = CType(resources.GetObject("pb16_c.Image"), System.Drawing.Image)
        Me.pb16_c.Name = "pb16_c"
        Me.pb16_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb16_c)
        Me.pb17_c = New System.Windows.Forms.PictureBox()
        Me.pb17_c.Image = CType(resources.GetObject("pb17_c.Image"), System.Drawing.Image)
        Me.pb17_c.Name = "pb17_c"
        Me.pb17_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb17_c)
        Me.pb18_c = New System.Windows.Forms.PictureBox()
        Me.pb18_c.Image = CType(resources.GetObject("pb18_c.Image"), System.Drawing.Image)
        Me.pb18_c.Name = "pb18_c"
        Me.pb18_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb18_c)
        Me.pb19_c = New System.Windows.Forms.PictureBox()
        Me.pb19_c.Image = CType(resources.GetObject("pb19_c.Image"), System.Drawing.Image)
        Me.pb19_c.Name = "pb19_c"
        Me.pb19_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb19_c)
        Me.pb20_c = New System.Windows.Forms.PictureBox()
        Me.pb20_c.Image = CType(resources.GetObject("pb20_c.Image"), System.Drawing.Image)
        Me.pb20_c.Name = "pb20_c"
        Me.pb20_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb20_c)
        Me.pb21_c = New System.Windows.Forms.PictureBox()
        Me.pb21_c.Image = CType(resources.GetObject("pb21_c.Image"), System.Drawing.Image)
        Me.pb21_c.Name = "pb21_c"
        Me.pb21_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb21_c)
        Me.pb26_c = New System.Windows.Forms.PictureBox()
        Me.pb26_c.Image = CType(resources.GetObject("pb26_c.Image"), System.Drawing.Image)
        Me.pb26_c.Name = "pb26_c"
        Me.pb26_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Controls.Add(Me.pb26_c)
        For i = 0 To RD1_00_IMM_NUMERO - 1
            Me.pb(i) = New System.Windows.Forms.PictureBox()
            Me.pb(i).Image = CType(resources.GetObject("pb" & i & ".Image"), System.Drawing.Image)
            Me.pb(i).Name = "pb" & i
            Me.pb(i).SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
            Me.Controls.Add(Me.pb(i))
        Next
        '
        'RD1_00_immagini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 300)
        Me.Name = "RD1_00_immagini"
        Me.Text = "IMMAGINI"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pb00_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb03_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb13_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb14_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb15_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb16_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb17_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb18_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb19_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb20_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb21_c As System.Windows.Forms.PictureBox
    Friend WithEvents pb26_c As System.Windows.Forms.PictureBox
End Class
