<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VM1_vis_immagini_cond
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
        Me.immagine_c = New System.Windows.Forms.PictureBox()
        CType(Me.immagine_c, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'immagine_c
        '
        Me.immagine_c.Name = "immagine_c"
        Me.immagine_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.immagine_c.TabStop = False
        '
        'VM1_vis_immagini_cond
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(300, 300)
        Me.Controls.Add(Me.immagine_c)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VM1_vis_immagini_cond"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.immagine_c, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents immagine_c As System.Windows.Forms.PictureBox
End Class
