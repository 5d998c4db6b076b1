<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CoefficientiPsi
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
    '
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents c_psi As MideVan.CtrGriStringhe

    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CoefficientiPsi))
        Me.Conferma = New System.Windows.Forms.Button
        Me.c_psi = New MideVan.CtrGriStringhe
        Me.SuspendLayout()
        '
        'Conferma
        '
        Me.Conferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Conferma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Conferma.Image = CType(resources.GetObject("Conferma.Image"), System.Drawing.Image)
        Me.Conferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Conferma.Location = New System.Drawing.Point(361, 394)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(83, 25)
        Me.Conferma.TabIndex = 95
        Me.Conferma.Text = "      Chiudi"
        Me.Conferma.UseVisualStyleBackColor = False
        '
        'c_psi
        '
        Me.c_psi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_psi.AutoScroll = True
        Me.c_psi.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_psi.BackColor = System.Drawing.SystemColors.Window
        Me.c_psi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_psi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_psi.GriAttivaCSV = True
        Me.c_psi.GriBloccaIntestazione = True
        Me.c_psi.Location = New System.Drawing.Point(12, 12)
        Me.c_psi.Name = "c_psi"
        Me.c_psi.Size = New System.Drawing.Size(432, 376)
        Me.c_psi.TabIndex = 96
        '
        'CoefficientiPsi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(456, 431)
        Me.ControlBox = False
        Me.Controls.Add(Me.c_psi)
        Me.Controls.Add(Me.Conferma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CoefficientiPsi"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Coefficienti di Combinazione"
        Me.ResumeLayout(False)

    End Sub

End Class
