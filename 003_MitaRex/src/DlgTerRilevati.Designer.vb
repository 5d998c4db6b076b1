<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgTerRilevati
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgTerRilevati))
        Me.c_bt_canc = New System.Windows.Forms.Button
        Me.c_bt_ok = New System.Windows.Forms.Button
        Me.c_tipter_ril = New System.Windows.Forms.ComboBox
        Me.c_tipter_ril_app = New System.Windows.Forms.CheckBox
        Me.c_tipter_fos_app = New System.Windows.Forms.CheckBox
        Me.c_tipter_fos = New System.Windows.Forms.ComboBox
        Me.c_desc = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(197, 178)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 58
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(116, 178)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 57
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_tipter_ril
        '
        Me.c_tipter_ril.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_tipter_ril.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tipter_ril.Location = New System.Drawing.Point(12, 79)
        Me.c_tipter_ril.Name = "c_tipter_ril"
        Me.c_tipter_ril.Size = New System.Drawing.Size(260, 20)
        Me.c_tipter_ril.TabIndex = 89
        '
        'c_tipter_ril_app
        '
        Me.c_tipter_ril_app.AutoSize = True
        Me.c_tipter_ril_app.Location = New System.Drawing.Point(12, 56)
        Me.c_tipter_ril_app.Name = "c_tipter_ril_app"
        Me.c_tipter_ril_app.Size = New System.Drawing.Size(157, 17)
        Me.c_tipter_ril_app.TabIndex = 91
        Me.c_tipter_ril_app.Text = "Rilevati: tipo di terreno base"
        Me.c_tipter_ril_app.UseVisualStyleBackColor = True
        '
        'c_tipter_fos_app
        '
        Me.c_tipter_fos_app.AutoSize = True
        Me.c_tipter_fos_app.Location = New System.Drawing.Point(12, 107)
        Me.c_tipter_fos_app.Name = "c_tipter_fos_app"
        Me.c_tipter_fos_app.Size = New System.Drawing.Size(155, 17)
        Me.c_tipter_fos_app.TabIndex = 93
        Me.c_tipter_fos_app.Text = "Fossati: tipo di terreno base"
        Me.c_tipter_fos_app.UseVisualStyleBackColor = True
        '
        'c_tipter_fos
        '
        Me.c_tipter_fos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_tipter_fos.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tipter_fos.Location = New System.Drawing.Point(12, 130)
        Me.c_tipter_fos.Name = "c_tipter_fos"
        Me.c_tipter_fos.Size = New System.Drawing.Size(260, 20)
        Me.c_tipter_fos.TabIndex = 92
        '
        'c_desc
        '
        Me.c_desc.AutoSize = True
        Me.c_desc.Location = New System.Drawing.Point(12, 9)
        Me.c_desc.Name = "c_desc"
        Me.c_desc.Size = New System.Drawing.Size(156, 26)
        Me.c_desc.TabIndex = 94
        Me.c_desc.Text = "Crea un tipo di terreno specifico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per ciascun rilevato/fossato."
        '
        'DlgTerRilevati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 213)
        Me.Controls.Add(Me.c_desc)
        Me.Controls.Add(Me.c_tipter_fos_app)
        Me.Controls.Add(Me.c_tipter_fos)
        Me.Controls.Add(Me.c_tipter_ril_app)
        Me.Controls.Add(Me.c_tipter_ril)
        Me.Controls.Add(Me.c_bt_canc)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgTerRilevati"
        Me.ShowInTaskbar = False
        Me.Text = "Terreni rilevati"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_bt_canc As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_tipter_ril As System.Windows.Forms.ComboBox
    Friend WithEvents c_tipter_ril_app As System.Windows.Forms.CheckBox
    Friend WithEvents c_tipter_fos_app As System.Windows.Forms.CheckBox
    Friend WithEvents c_tipter_fos As System.Windows.Forms.ComboBox
    Friend WithEvents c_desc As System.Windows.Forms.Label
End Class
