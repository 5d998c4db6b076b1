<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NA1_00_datitesto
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
        Me.aiuto_c = New System.Windows.Forms.Label()
        Me.testo_c = New System.Windows.Forms.TextBox()
        Me.Bt_ok_c = New System.Windows.Forms.Button()
        Me.Bt_annulla_c = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'aiuto_c
        '
        Me.aiuto_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aiuto_c.Location = New System.Drawing.Point(5, 5)
        Me.aiuto_c.Name = "aiuto_c"
        Me.aiuto_c.Size = New System.Drawing.Size(600, 20)
        Me.aiuto_c.Visible = False
        '
        'testo_c
        '
        Me.testo_c.AcceptsReturn = True
        Me.testo_c.AcceptsTab = True
        Me.testo_c.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.testo_c.Location = New System.Drawing.Point(5, 30)
        Me.testo_c.Multiline = True
        Me.testo_c.Name = "testo_c"
        Me.testo_c.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.testo_c.Size = New System.Drawing.Size(600, 360)
        Me.testo_c.TabIndex = 0
        Me.testo_c.WordWrap = False
        '
        'Bt_ok_c
        '
        Me.Bt_ok_c.Location = New System.Drawing.Point(424, 398)
        Me.Bt_ok_c.Name = "Bt_ok_c"
        Me.Bt_ok_c.Size = New System.Drawing.Size(85, 26)
        Me.Bt_ok_c.TabIndex = 1
        Me.Bt_ok_c.Text = "OK"
        '
        'Bt_annulla_c
        '
        Me.Bt_annulla_c.Location = New System.Drawing.Point(520, 398)
        Me.Bt_annulla_c.Name = "Bt_annulla_c"
        Me.Bt_annulla_c.Size = New System.Drawing.Size(85, 26)
        Me.Bt_annulla_c.TabIndex = 2
        Me.Bt_annulla_c.Text = "Annulla"
        '
        'NA1_00_datitesto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Bt_annulla_c
        Me.ClientSize = New System.Drawing.Size(610, 430)
        Me.Controls.Add(Me.aiuto_c)
        Me.Controls.Add(Me.testo_c)
        Me.Controls.Add(Me.Bt_ok_c)
        Me.Controls.Add(Me.Bt_annulla_c)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NA1_00_datitesto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dati"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents aiuto_c As System.Windows.Forms.Label
    Friend WithEvents testo_c As System.Windows.Forms.TextBox
    Friend WithEvents Bt_ok_c As System.Windows.Forms.Button
    Friend WithEvents Bt_annulla_c As System.Windows.Forms.Button
End Class
