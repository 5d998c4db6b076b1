<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gestInstab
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
        Me.nuova_c = New System.Windows.Forms.Button()
        Me.modifica_c = New System.Windows.Forms.Button()
        Me.duplica_c = New System.Windows.Forms.Button()
        Me.elimina_c = New System.Windows.Forms.Button()
        Me.schedeinst_c = New System.Windows.Forms.ListBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'nuova_c
        '
        Me.nuova_c.Location = New System.Drawing.Point(1, 3)
        Me.nuova_c.Name = "nuova_c"
        Me.nuova_c.Size = New System.Drawing.Size(99, 21)
        Me.nuova_c.TabIndex = 41
        Me.nuova_c.Text = "Nuova scheda"
        Me.nuova_c.UseVisualStyleBackColor = True
        '
        'modifica_c
        '
        Me.modifica_c.Location = New System.Drawing.Point(106, 3)
        Me.modifica_c.Name = "modifica_c"
        Me.modifica_c.Size = New System.Drawing.Size(99, 21)
        Me.modifica_c.TabIndex = 42
        Me.modifica_c.Text = "Modifica scheda"
        Me.modifica_c.UseVisualStyleBackColor = True
        '
        'duplica_c
        '
        Me.duplica_c.Location = New System.Drawing.Point(211, 3)
        Me.duplica_c.Name = "duplica_c"
        Me.duplica_c.Size = New System.Drawing.Size(99, 21)
        Me.duplica_c.TabIndex = 43
        Me.duplica_c.Text = "Duplica scheda"
        Me.duplica_c.UseVisualStyleBackColor = True
        '
        'elimina_c
        '
        Me.elimina_c.Location = New System.Drawing.Point(316, 3)
        Me.elimina_c.Name = "elimina_c"
        Me.elimina_c.Size = New System.Drawing.Size(99, 21)
        Me.elimina_c.TabIndex = 44
        Me.elimina_c.Text = "Elimina scheda"
        Me.elimina_c.UseVisualStyleBackColor = True
        '
        'schedeinst_c
        '
        Me.schedeinst_c.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.schedeinst_c.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.schedeinst_c.FormattingEnabled = True
        Me.schedeinst_c.ItemHeight = 14
        Me.schedeinst_c.Items.AddRange(New Object() {"  1    2.125    lungh. asta     2.125    lungh. asta  ", "  2    3.125     da membr.      4.524     da membr."})
        Me.schedeinst_c.Location = New System.Drawing.Point(0, 48)
        Me.schedeinst_c.Name = "schedeinst_c"
        Me.schedeinst_c.Size = New System.Drawing.Size(414, 158)
        Me.schedeinst_c.TabIndex = 45
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(1, 26)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(414, 20)
        Me.TextBox1.TabIndex = 46
        Me.TextBox1.Text = "num   beta Y        Lc Y         beta Z        Lc Z     "
        '
        'gestInstab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(415, 208)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.schedeinst_c)
        Me.Controls.Add(Me.elimina_c)
        Me.Controls.Add(Me.duplica_c)
        Me.Controls.Add(Me.modifica_c)
        Me.Controls.Add(Me.nuova_c)
        Me.MaximumSize = New System.Drawing.Size(431, 500)
        Me.MinimumSize = New System.Drawing.Size(431, 126)
        Me.Name = "gestInstab"
        Me.Text = "Schede parametri instabilita'"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nuova_c As System.Windows.Forms.Button
    Friend WithEvents modifica_c As System.Windows.Forms.Button
    Friend WithEvents duplica_c As System.Windows.Forms.Button
    Friend WithEvents elimina_c As System.Windows.Forms.Button
    Friend WithEvents schedeinst_c As System.Windows.Forms.ListBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox


End Class
