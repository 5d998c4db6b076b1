<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_testoUtente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_testoUtente))
        Me.Tb_testo = New System.Windows.Forms.TextBox()
        Me.Bt_salvaEchiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Tb_testo
        '
        Me.Tb_testo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tb_testo.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_testo.Location = New System.Drawing.Point(5, 4)
        Me.Tb_testo.Multiline = True
        Me.Tb_testo.Name = "Tb_testo"
        Me.Tb_testo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Tb_testo.Size = New System.Drawing.Size(717, 403)
        Me.Tb_testo.TabIndex = 0
        '
        'Bt_salvaEchiudi
        '
        Me.Bt_salvaEchiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_salvaEchiudi.AutoSize = True
        Me.Bt_salvaEchiudi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_salvaEchiudi.ForeColor = System.Drawing.Color.Black
        Me.Bt_salvaEchiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_salvaEchiudi.Location = New System.Drawing.Point(611, 413)
        Me.Bt_salvaEchiudi.Name = "Bt_salvaEchiudi"
        Me.Bt_salvaEchiudi.Size = New System.Drawing.Size(111, 27)
        Me.Bt_salvaEchiudi.TabIndex = 47
        Me.Bt_salvaEchiudi.Text = "Salva e Chiudi"
        Me.Bt_salvaEchiudi.UseVisualStyleBackColor = True
        '
        'RD1_00_testoUtente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 452)
        Me.Controls.Add(Me.Bt_salvaEchiudi)
        Me.Controls.Add(Me.Tb_testo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RD1_00_testoUtente"
        Me.Text = "RD1_00_testoUtente"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tb_testo As System.Windows.Forms.TextBox
    Friend WithEvents Bt_salvaEchiudi As System.Windows.Forms.Button
End Class
