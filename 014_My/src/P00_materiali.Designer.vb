<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P00_materiali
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.classeCls_c = New System.Windows.Forms.ComboBox()
        Me.tipoAcc_c = New System.Windows.Forms.ComboBox()
        Me.ambiente_c = New System.Windows.Forms.ComboBox()
        Me.Bt_mat_ok_c = New System.Windows.Forms.Button()
        Me.Bt_mat_annulla_c = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Classe calcestruzzo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Acciaio"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Condizioni ambientali"
        '
        'classeCls_c
        '
        Me.classeCls_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.classeCls_c.Location = New System.Drawing.Point(150, 12)
        Me.classeCls_c.Name = "classeCls_c"
        Me.classeCls_c.Size = New System.Drawing.Size(160, 21)
        Me.classeCls_c.TabIndex = 0
        '
        'tipoAcc_c
        '
        Me.tipoAcc_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tipoAcc_c.Location = New System.Drawing.Point(150, 42)
        Me.tipoAcc_c.Name = "tipoAcc_c"
        Me.tipoAcc_c.Size = New System.Drawing.Size(160, 21)
        Me.tipoAcc_c.TabIndex = 1
        '
        'ambiente_c
        '
        Me.ambiente_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ambiente_c.Location = New System.Drawing.Point(150, 72)
        Me.ambiente_c.Name = "ambiente_c"
        Me.ambiente_c.Size = New System.Drawing.Size(160, 21)
        Me.ambiente_c.TabIndex = 2
        '
        'Bt_mat_ok_c
        '
        Me.Bt_mat_ok_c.Location = New System.Drawing.Point(150, 110)
        Me.Bt_mat_ok_c.Name = "Bt_mat_ok_c"
        Me.Bt_mat_ok_c.Size = New System.Drawing.Size(75, 23)
        Me.Bt_mat_ok_c.TabIndex = 3
        Me.Bt_mat_ok_c.Text = "OK"
        '
        'Bt_mat_annulla_c
        '
        Me.Bt_mat_annulla_c.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Bt_mat_annulla_c.Location = New System.Drawing.Point(235, 110)
        Me.Bt_mat_annulla_c.Name = "Bt_mat_annulla_c"
        Me.Bt_mat_annulla_c.Size = New System.Drawing.Size(75, 23)
        Me.Bt_mat_annulla_c.TabIndex = 4
        Me.Bt_mat_annulla_c.Text = "Annulla"
        '
        'P00_materiali
        '
        Me.AcceptButton = Me.Bt_mat_ok_c
        Me.CancelButton = Me.Bt_mat_annulla_c
        Me.ClientSize = New System.Drawing.Size(324, 145)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.classeCls_c)
        Me.Controls.Add(Me.tipoAcc_c)
        Me.Controls.Add(Me.ambiente_c)
        Me.Controls.Add(Me.Bt_mat_ok_c)
        Me.Controls.Add(Me.Bt_mat_annulla_c)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "P00_materiali"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MATERIALI"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents classeCls_c As System.Windows.Forms.ComboBox
    Friend WithEvents tipoAcc_c As System.Windows.Forms.ComboBox
    Friend WithEvents ambiente_c As System.Windows.Forms.ComboBox
    Friend WithEvents Bt_mat_ok_c As System.Windows.Forms.Button
    Friend WithEvents Bt_mat_annulla_c As System.Windows.Forms.Button
End Class
