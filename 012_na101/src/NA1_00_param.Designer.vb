<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NA1_00_param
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
        Me.FinPar1 = New p_genPar.FinPar()
        Me.Bt_ok_c = New System.Windows.Forms.Button()
        Me.Bt_annulla_c = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FinPar1
        '
        Me.FinPar1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FinPar1.Location = New System.Drawing.Point(5, 5)
        Me.FinPar1.Name = "FinPar1"
        Me.FinPar1.Size = New System.Drawing.Size(730, 420)
        Me.FinPar1.TabIndex = 0
        '
        'Bt_ok_c
        '
        Me.Bt_ok_c.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Bt_ok_c.Location = New System.Drawing.Point(554, 432)
        Me.Bt_ok_c.Name = "Bt_ok_c"
        Me.Bt_ok_c.Size = New System.Drawing.Size(85, 26)
        Me.Bt_ok_c.TabIndex = 1
        Me.Bt_ok_c.Text = "OK"
        '
        'Bt_annulla_c
        '
        Me.Bt_annulla_c.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Bt_annulla_c.CausesValidation = False
        Me.Bt_annulla_c.Location = New System.Drawing.Point(650, 432)
        Me.Bt_annulla_c.Name = "Bt_annulla_c"
        Me.Bt_annulla_c.Size = New System.Drawing.Size(85, 26)
        Me.Bt_annulla_c.TabIndex = 2
        Me.Bt_annulla_c.Text = "Annulla"
        '
        'NA1_00_param
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Bt_annulla_c
        Me.ClientSize = New System.Drawing.Size(740, 464)
        Me.Controls.Add(Me.FinPar1)
        Me.Controls.Add(Me.Bt_ok_c)
        Me.Controls.Add(Me.Bt_annulla_c)
        Me.MinimizeBox = False
        Me.Name = "NA1_00_param"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PARAMETRI"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FinPar1 As p_genPar.FinPar
    Friend WithEvents Bt_ok_c As System.Windows.Forms.Button
    Friend WithEvents Bt_annulla_c As System.Windows.Forms.Button
End Class
