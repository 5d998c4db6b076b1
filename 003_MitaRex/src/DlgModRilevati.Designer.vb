<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgModRilevati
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgModRilevati))
        Me.c_bt_canc = New System.Windows.Forms.Button
        Me.c_bt_ok = New System.Windows.Forms.Button
        Me.c_im_app_ril = New System.Windows.Forms.CheckBox
        Me.c_ter_app = New System.Windows.Forms.CheckBox
        Me.c_im_num = New System.Windows.Forms.NumericUpDown
        Me.c_im_app_fos = New System.Windows.Forms.CheckBox
        Me.c_im_app_txt = New System.Windows.Forms.Label
        CType(Me.c_im_num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(275, 100)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 56
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(194, 100)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 55
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_im_app_ril
        '
        Me.c_im_app_ril.AutoSize = True
        Me.c_im_app_ril.Location = New System.Drawing.Point(12, 13)
        Me.c_im_app_ril.Name = "c_im_app_ril"
        Me.c_im_app_ril.Size = New System.Drawing.Size(128, 17)
        Me.c_im_app_ril.TabIndex = 57
        Me.c_im_app_ril.Text = "Modella mesh rilevato"
        Me.c_im_app_ril.UseVisualStyleBackColor = True
        '
        'c_ter_app
        '
        Me.c_ter_app.AutoSize = True
        Me.c_ter_app.Location = New System.Drawing.Point(12, 82)
        Me.c_ter_app.Name = "c_ter_app"
        Me.c_ter_app.Size = New System.Drawing.Size(124, 17)
        Me.c_ter_app.TabIndex = 58
        Me.c_ter_app.Text = "Applica tipi di terreno"
        Me.c_ter_app.UseVisualStyleBackColor = True
        '
        'c_im_num
        '
        Me.c_im_num.Location = New System.Drawing.Point(230, 35)
        Me.c_im_num.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_im_num.Name = "c_im_num"
        Me.c_im_num.Size = New System.Drawing.Size(120, 20)
        Me.c_im_num.TabIndex = 59
        '
        'c_im_app_fos
        '
        Me.c_im_app_fos.AutoSize = True
        Me.c_im_app_fos.Location = New System.Drawing.Point(12, 36)
        Me.c_im_app_fos.Name = "c_im_app_fos"
        Me.c_im_app_fos.Size = New System.Drawing.Size(128, 17)
        Me.c_im_app_fos.TabIndex = 60
        Me.c_im_app_fos.Text = "Modella mesh fossato"
        Me.c_im_app_fos.UseVisualStyleBackColor = True
        '
        'c_im_app_txt
        '
        Me.c_im_app_txt.AutoSize = True
        Me.c_im_app_txt.Location = New System.Drawing.Point(230, 15)
        Me.c_im_app_txt.Name = "c_im_app_txt"
        Me.c_im_app_txt.Size = New System.Drawing.Size(93, 13)
        Me.c_im_app_txt.TabIndex = 61
        Me.c_im_app_txt.Text = "Numero infittimenti"
        '
        'DlgModRilevati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 135)
        Me.Controls.Add(Me.c_im_app_txt)
        Me.Controls.Add(Me.c_im_app_fos)
        Me.Controls.Add(Me.c_im_num)
        Me.Controls.Add(Me.c_ter_app)
        Me.Controls.Add(Me.c_im_app_ril)
        Me.Controls.Add(Me.c_bt_canc)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgModRilevati"
        Me.ShowInTaskbar = False
        Me.Text = "Modella rilevati"
        CType(Me.c_im_num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_bt_canc As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_im_app_ril As System.Windows.Forms.CheckBox
    Friend WithEvents c_ter_app As System.Windows.Forms.CheckBox
    Friend WithEvents c_im_num As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_im_app_fos As System.Windows.Forms.CheckBox
    Friend WithEvents c_im_app_txt As System.Windows.Forms.Label
End Class
