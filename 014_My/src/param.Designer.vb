<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class param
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FinPar1 = New p_genPar.FinPar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Bt_ok_c = New System.Windows.Forms.Button()
        Me.Bt_annulla_c = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FinPar1
        '
        Me.FinPar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FinPar1.Name = "FinPar1"
        Me.FinPar1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Bt_ok_c)
        Me.Panel1.Controls.Add(Me.Bt_annulla_c)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 40)
        '
        'Bt_ok_c
        '
        Me.Bt_ok_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_ok_c.Location = New System.Drawing.Point(472, 8)
        Me.Bt_ok_c.Name = "Bt_ok_c"
        Me.Bt_ok_c.Size = New System.Drawing.Size(75, 23)
        Me.Bt_ok_c.TabIndex = 1
        Me.Bt_ok_c.Text = "OK"
        '
        'Bt_annulla_c
        '
        Me.Bt_annulla_c.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_annulla_c.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Bt_annulla_c.Location = New System.Drawing.Point(555, 8)
        Me.Bt_annulla_c.Name = "Bt_annulla_c"
        Me.Bt_annulla_c.Size = New System.Drawing.Size(75, 23)
        Me.Bt_annulla_c.TabIndex = 2
        Me.Bt_annulla_c.Text = "Annulla"
        '
        'param
        '
        Me.CancelButton = Me.Bt_annulla_c
        Me.ClientSize = New System.Drawing.Size(640, 440)
        Me.Controls.Add(Me.FinPar1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "param"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PARAMETRI"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FinPar1 As p_genPar.FinPar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Bt_ok_c As System.Windows.Forms.Button
    Friend WithEvents Bt_annulla_c As System.Windows.Forms.Button
End Class
