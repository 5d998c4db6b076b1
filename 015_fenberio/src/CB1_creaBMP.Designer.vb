<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CB1_creaBMP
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
        Me.Pn_anteprima = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'Pn_anteprima
        '
        Me.Pn_anteprima.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pn_anteprima.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pn_anteprima.Name = "Pn_anteprima"
        '
        'CB1_creaBMP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.Pn_anteprima)
        Me.Name = "CB1_creaBMP"
        Me.Text = "ANTEPRIMA"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pn_anteprima As System.Windows.Forms.Panel
End Class
