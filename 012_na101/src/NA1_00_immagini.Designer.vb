<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NA1_00_immagini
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NA1_00_immagini))
        Dim i As Integer
        Me.SuspendLayout()
        '
        'pb
        '
        For i = 0 To NA1_00_IMM_NUMERO - 1
            Me.pb(i) = New System.Windows.Forms.PictureBox()
            Me.pb(i).Image = CType(resources.GetObject("pb" & i & ".Image"), System.Drawing.Image)
            Me.pb(i).Location = New System.Drawing.Point(0, 0)
            Me.pb(i).Name = "pb" & i
            Me.pb(i).SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
            Me.Controls.Add(Me.pb(i))
        Next
        '
        'NA1_00_immagini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 300)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NA1_00_immagini"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "IMMAGINI"
        Me.ResumeLayout(False)

    End Sub
End Class
