<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTerrenoForesta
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta per Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTerrenoForesta))
        Me.c_tipfor = New System.Windows.Forms.ComboBox()
        Me.c_tass_tteatfo = New System.Windows.Forms.RadioButton()
        Me.c_tass_tfoatte = New System.Windows.Forms.RadioButton()
        Me.c_tipter = New System.Windows.Forms.ComboBox()
        Me.c_bt_ann = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'c_tipfor
        '
        Me.c_tipfor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_tipfor.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tipfor.Location = New System.Drawing.Point(12, 38)
        Me.c_tipfor.Name = "c_tipfor"
        Me.c_tipfor.Size = New System.Drawing.Size(260, 20)
        Me.c_tipfor.TabIndex = 91
        '
        'c_tass_tteatfo
        '
        Me.c_tass_tteatfo.AutoSize = True
        Me.c_tass_tteatfo.Location = New System.Drawing.Point(12, 87)
        Me.c_tass_tteatfo.Name = "c_tass_tteatfo"
        Me.c_tass_tteatfo.Size = New System.Drawing.Size(262, 17)
        Me.c_tass_tteatfo.TabIndex = 90
        Me.c_tass_tteatfo.TabStop = True
        Me.c_tass_tteatfo.Text = "Assegna il tipo terreno al tipo di vegetazione aerea"
        Me.c_tass_tteatfo.UseVisualStyleBackColor = True
        '
        'c_tass_tfoatte
        '
        Me.c_tass_tfoatte.AutoSize = True
        Me.c_tass_tfoatte.Checked = True
        Me.c_tass_tfoatte.Location = New System.Drawing.Point(12, 64)
        Me.c_tass_tfoatte.Name = "c_tass_tfoatte"
        Me.c_tass_tfoatte.Size = New System.Drawing.Size(262, 17)
        Me.c_tass_tfoatte.TabIndex = 89
        Me.c_tass_tfoatte.TabStop = True
        Me.c_tass_tfoatte.Text = "Assegna il tipo di vegetazione aerea al tipo terreno"
        Me.c_tass_tfoatte.UseVisualStyleBackColor = True
        '
        'c_tipter
        '
        Me.c_tipter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_tipter.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tipter.Location = New System.Drawing.Point(12, 12)
        Me.c_tipter.Name = "c_tipter"
        Me.c_tipter.Size = New System.Drawing.Size(260, 20)
        Me.c_tipter.TabIndex = 88
        '
        'c_bt_ann
        '
        Me.c_bt_ann.Image = CType(resources.GetObject("c_bt_ann.Image"), System.Drawing.Image)
        Me.c_bt_ann.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ann.Location = New System.Drawing.Point(142, 110)
        Me.c_bt_ann.Name = "c_bt_ann"
        Me.c_bt_ann.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ann.TabIndex = 87
        Me.c_bt_ann.Text = "    Annulla"
        Me.c_bt_ann.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(61, 110)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 86
        Me.c_bt_ok.Text = "    OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'FormTerrenoForesta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 144)
        Me.ControlBox = False
        Me.Controls.Add(Me.c_tipfor)
        Me.Controls.Add(Me.c_tass_tteatfo)
        Me.Controls.Add(Me.c_tass_tfoatte)
        Me.Controls.Add(Me.c_tipter)
        Me.Controls.Add(Me.c_bt_ann)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTerrenoForesta"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assegna Tipo Terreno/Vegetazione Aerea"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_tipfor As System.Windows.Forms.ComboBox
    Friend WithEvents c_tass_tteatfo As System.Windows.Forms.RadioButton
    Friend WithEvents c_tass_tfoatte As System.Windows.Forms.RadioButton
    Friend WithEvents c_tipter As System.Windows.Forms.ComboBox
    Friend WithEvents c_bt_ann As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
End Class
