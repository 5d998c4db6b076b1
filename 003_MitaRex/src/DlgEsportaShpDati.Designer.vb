<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgEsportaShpDati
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgEsportaShpDati))
        Me.c_bt_exe = New System.Windows.Forms.Button
        Me.c_bt_canc = New System.Windows.Forms.Button
        Me.c_bt_ok = New System.Windows.Forms.Button
        Me.c_pftrp_txt = New System.Windows.Forms.CheckBox
        Me.c_pftrp = New System.Windows.Forms.TextBox
        Me.c_pfl2d_txt = New System.Windows.Forms.CheckBox
        Me.c_pfl2d = New System.Windows.Forms.TextBox
        Me.c_pfa2d_txt = New System.Windows.Forms.CheckBox
        Me.c_pfa2d = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'c_bt_exe
        '
        Me.c_bt_exe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_exe.Image = CType(resources.GetObject("c_bt_exe.Image"), System.Drawing.Image)
        Me.c_bt_exe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_exe.Location = New System.Drawing.Point(333, 99)
        Me.c_bt_exe.Name = "c_bt_exe"
        Me.c_bt_exe.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_exe.TabIndex = 58
        Me.c_bt_exe.Text = "    Esegui"
        Me.c_bt_exe.UseVisualStyleBackColor = True
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(495, 99)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 57
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(414, 99)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 56
        Me.c_bt_ok.Text = "    Chiudi"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_pftrp_txt
        '
        Me.c_pftrp_txt.AutoSize = True
        Me.c_pftrp_txt.Location = New System.Drawing.Point(12, 14)
        Me.c_pftrp_txt.Name = "c_pftrp_txt"
        Me.c_pftrp_txt.Size = New System.Drawing.Size(171, 17)
        Me.c_pftrp_txt.TabIndex = 60
        Me.c_pftrp_txt.Text = "Prefisso file per Triangoli profilo"
        Me.c_pftrp_txt.UseVisualStyleBackColor = True
        '
        'c_pftrp
        '
        Me.c_pftrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pftrp.Location = New System.Drawing.Point(310, 12)
        Me.c_pftrp.MaxLength = 20
        Me.c_pftrp.Name = "c_pftrp"
        Me.c_pftrp.Size = New System.Drawing.Size(260, 20)
        Me.c_pftrp.TabIndex = 59
        '
        'c_pfl2d_txt
        '
        Me.c_pfl2d_txt.AutoSize = True
        Me.c_pfl2d_txt.Location = New System.Drawing.Point(12, 40)
        Me.c_pfl2d_txt.Name = "c_pfl2d_txt"
        Me.c_pfl2d_txt.Size = New System.Drawing.Size(212, 17)
        Me.c_pfl2d_txt.TabIndex = 62
        Me.c_pfl2d_txt.Text = "Prefisso file per Sequenza piani verticali"
        Me.c_pfl2d_txt.UseVisualStyleBackColor = True
        '
        'c_pfl2d
        '
        Me.c_pfl2d.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pfl2d.Location = New System.Drawing.Point(310, 38)
        Me.c_pfl2d.MaxLength = 20
        Me.c_pfl2d.Name = "c_pfl2d"
        Me.c_pfl2d.Size = New System.Drawing.Size(260, 20)
        Me.c_pfl2d.TabIndex = 61
        '
        'c_pfa2d_txt
        '
        Me.c_pfa2d_txt.AutoSize = True
        Me.c_pfa2d_txt.Location = New System.Drawing.Point(12, 66)
        Me.c_pfa2d_txt.Name = "c_pfa2d_txt"
        Me.c_pfa2d_txt.Size = New System.Drawing.Size(169, 17)
        Me.c_pfa2d_txt.TabIndex = 64
        Me.c_pfa2d_txt.Text = "Prefisso file per Cilindri verticali"
        Me.c_pfa2d_txt.UseVisualStyleBackColor = True
        '
        'c_pfa2d
        '
        Me.c_pfa2d.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pfa2d.Location = New System.Drawing.Point(310, 64)
        Me.c_pfa2d.MaxLength = 20
        Me.c_pfa2d.Name = "c_pfa2d"
        Me.c_pfa2d.Size = New System.Drawing.Size(260, 20)
        Me.c_pfa2d.TabIndex = 63
        '
        'DlgEsportaShpDati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 134)
        Me.Controls.Add(Me.c_pfa2d_txt)
        Me.Controls.Add(Me.c_pfa2d)
        Me.Controls.Add(Me.c_pfl2d_txt)
        Me.Controls.Add(Me.c_pfl2d)
        Me.Controls.Add(Me.c_pftrp_txt)
        Me.Controls.Add(Me.c_pftrp)
        Me.Controls.Add(Me.c_bt_exe)
        Me.Controls.Add(Me.c_bt_canc)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgEsportaShpDati"
        Me.ShowInTaskbar = False
        Me.Text = "Esporta Shapefile"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_bt_exe As System.Windows.Forms.Button
    Friend WithEvents c_bt_canc As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_pftrp_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pftrp As System.Windows.Forms.TextBox
    Friend WithEvents c_pfl2d_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pfl2d As System.Windows.Forms.TextBox
    Friend WithEvents c_pfa2d_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pfa2d As System.Windows.Forms.TextBox
End Class
