<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NA1_00_schemanodo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NA1_00_schemanodo))
        Me.schema_c = New System.Windows.Forms.PictureBox()
        Me.Bt_chiudi_c = New System.Windows.Forms.Button()
        CType(Me.schema_c, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'schema_c
        '
        Me.schema_c.Dock = System.Windows.Forms.DockStyle.Fill
        Me.schema_c.Image = CType(resources.GetObject("schema_c.Image"), System.Drawing.Image)
        Me.schema_c.Name = "schema_c"
        Me.schema_c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.schema_c.TabStop = False
        '
        'Bt_chiudi_c
        '
        Me.Bt_chiudi_c.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bt_chiudi_c.Name = "Bt_chiudi_c"
        Me.Bt_chiudi_c.Size = New System.Drawing.Size(400, 26)
        Me.Bt_chiudi_c.TabIndex = 0
        Me.Bt_chiudi_c.Text = "Chiudi"
        '
        'NA1_00_schemanodo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Bt_chiudi_c
        Me.ClientSize = New System.Drawing.Size(400, 400)
        Me.Controls.Add(Me.schema_c)
        Me.Controls.Add(Me.Bt_chiudi_c)
        Me.MinimizeBox = False
        Me.Name = "NA1_00_schemanodo"
        Me.ShowInTaskbar = False
        Me.Text = "NODO 101 - Schema del nodo"
        CType(Me.schema_c, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents schema_c As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_chiudi_c As System.Windows.Forms.Button
End Class
