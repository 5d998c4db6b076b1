<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CoefficientiAltro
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
    'Può essere modificata nuovamente in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CoefficientiAltro))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.c_M2_k0 = New MideVan.CtrNumero()
        Me.c_M1_k0 = New MideVan.CtrNumero()
        Me.c_csi_a = New MideVan.CtrGriStringhe()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label5.Location = New System.Drawing.Point(12, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 47)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Fattore che moltiplica K0 se esplicitamente richiesto dall'utente."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(30, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 10)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "K0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label15.Location = New System.Drawing.Point(21, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 19)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "g"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(123, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 16)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "M2"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(65, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 16)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "M1"
        '
        'Conferma
        '
        Me.Conferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Conferma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Conferma.Image = CType(resources.GetObject("Conferma.Image"), System.Drawing.Image)
        Me.Conferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Conferma.Location = New System.Drawing.Point(127, 368)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(83, 25)
        Me.Conferma.TabIndex = 96
        Me.Conferma.Text = "      Chiudi"
        Me.Conferma.UseVisualStyleBackColor = False
        '
        'c_M2_k0
        '
        Me.c_M2_k0.BackColor = System.Drawing.Color.White
        Me.c_M2_k0.Location = New System.Drawing.Point(109, 77)
        Me.c_M2_k0.Name = "c_M2_k0"
        Me.c_M2_k0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuno, 1.0R)
        Me.c_M2_k0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0.0R)
        Me.c_M2_k0.Size = New System.Drawing.Size(60, 20)
        Me.c_M2_k0.TabIndex = 191
        '
        'c_M1_k0
        '
        Me.c_M1_k0.BackColor = System.Drawing.Color.White
        Me.c_M1_k0.Location = New System.Drawing.Point(50, 77)
        Me.c_M1_k0.Name = "c_M1_k0"
        Me.c_M1_k0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuno, 1.0R)
        Me.c_M1_k0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno, 2, 6, -2, 0.0R)
        Me.c_M1_k0.Size = New System.Drawing.Size(60, 20)
        Me.c_M1_k0.TabIndex = 190
        '
        'c_csi_a
        '
        Me.c_csi_a.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_csi_a.AutoScroll = True
        Me.c_csi_a.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_csi_a.BackColor = System.Drawing.SystemColors.Window
        Me.c_csi_a.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_csi_a.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_csi_a.GriAttivaCSV = True
        Me.c_csi_a.GriBloccaIntestazione = True
        Me.c_csi_a.Location = New System.Drawing.Point(5, 154)
        Me.c_csi_a.Name = "c_csi_a"
        Me.c_csi_a.Size = New System.Drawing.Size(205, 208)
        Me.c_csi_a.TabIndex = 192
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(12, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 33)
        Me.Label1.TabIndex = 193
        Me.Label1.Text = "Coefficienti di correlazione per ancoraggi"
        '
        'CoefficientiAltro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(214, 397)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_csi_a)
        Me.Controls.Add(Me.c_M2_k0)
        Me.Controls.Add(Me.c_M1_k0)
        Me.Controls.Add(Me.Conferma)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CoefficientiAltro"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Altri coefficienti di sicurezza"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents c_M2_k0 As MideVan.CtrNumero
    Friend WithEvents c_M1_k0 As MideVan.CtrNumero
    Friend WithEvents c_csi_a As MideVan.CtrGriStringhe
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
