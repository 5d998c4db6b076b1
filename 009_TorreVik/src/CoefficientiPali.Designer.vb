<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CoefficientiPali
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CoefficientiPali))
        Me.Conferma = New System.Windows.Forms.Button
        Me.c_gamma_RV = New MideVan.CtrGriStringhe
        Me.c_csi3 = New MideVan.CtrNumero
        Me.c_csi3_txt = New System.Windows.Forms.Label
        Me.c_gamma_RH = New MideVan.CtrGriStringhe
        Me.c_csi4_txt = New System.Windows.Forms.Label
        Me.c_csi4 = New MideVan.CtrNumero
        Me.SuspendLayout()
        '
        'Conferma
        '
        Me.Conferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Conferma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Conferma.Image = CType(resources.GetObject("Conferma.Image"), System.Drawing.Image)
        Me.Conferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Conferma.Location = New System.Drawing.Point(772, 231)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(83, 25)
        Me.Conferma.TabIndex = 96
        Me.Conferma.Text = "      Chiudi"
        Me.Conferma.UseVisualStyleBackColor = False
        '
        'c_gamma_RV
        '
        Me.c_gamma_RV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_gamma_RV.AutoScroll = True
        Me.c_gamma_RV.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_gamma_RV.BackColor = System.Drawing.SystemColors.Window
        Me.c_gamma_RV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gamma_RV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_gamma_RV.GriAttivaCSV = True
        Me.c_gamma_RV.GriBloccaIntestazione = True
        Me.c_gamma_RV.Location = New System.Drawing.Point(12, 12)
        Me.c_gamma_RV.Name = "c_gamma_RV"
        Me.c_gamma_RV.Size = New System.Drawing.Size(843, 136)
        Me.c_gamma_RV.TabIndex = 97
        '
        'c_csi3
        '
        Me.c_csi3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_csi3.BackColor = System.Drawing.Color.Transparent
        Me.c_csi3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_csi3.ForeColor = System.Drawing.Color.Black
        Me.c_csi3.Location = New System.Drawing.Point(212, 237)
        Me.c_csi3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_csi3.Name = "c_csi3"
        Me.c_csi3.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_csi3.Size = New System.Drawing.Size(58, 20)
        Me.c_csi3.TabIndex = 123
        '
        'c_csi3_txt
        '
        Me.c_csi3_txt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_csi3_txt.Location = New System.Drawing.Point(11, 239)
        Me.c_csi3_txt.Name = "c_csi3_txt"
        Me.c_csi3_txt.Size = New System.Drawing.Size(187, 20)
        Me.c_csi3_txt.TabIndex = 124
        Me.c_csi3_txt.Text = "Coefficiente di correlazione ""csi 3"":"
        '
        'c_gamma_RH
        '
        Me.c_gamma_RH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_gamma_RH.AutoScroll = True
        Me.c_gamma_RH.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_gamma_RH.BackColor = System.Drawing.SystemColors.Window
        Me.c_gamma_RH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_gamma_RH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_gamma_RH.GriAttivaCSV = True
        Me.c_gamma_RH.GriBloccaIntestazione = True
        Me.c_gamma_RH.Location = New System.Drawing.Point(12, 154)
        Me.c_gamma_RH.Name = "c_gamma_RH"
        Me.c_gamma_RH.Size = New System.Drawing.Size(843, 71)
        Me.c_gamma_RH.TabIndex = 125
        '
        'c_csi4_txt
        '
        Me.c_csi4_txt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_csi4_txt.Location = New System.Drawing.Point(311, 239)
        Me.c_csi4_txt.Name = "c_csi4_txt"
        Me.c_csi4_txt.Size = New System.Drawing.Size(187, 20)
        Me.c_csi4_txt.TabIndex = 127
        Me.c_csi4_txt.Text = "Coefficiente di correlazione ""csi 4"":"
        '
        'c_csi4
        '
        Me.c_csi4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_csi4.BackColor = System.Drawing.Color.Transparent
        Me.c_csi4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_csi4.ForeColor = System.Drawing.Color.Black
        Me.c_csi4.Location = New System.Drawing.Point(512, 236)
        Me.c_csi4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_csi4.Name = "c_csi4"
        Me.c_csi4.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_csi4.Size = New System.Drawing.Size(58, 20)
        Me.c_csi4.TabIndex = 126
        '
        'CoefficientiPali
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(867, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.c_csi4_txt)
        Me.Controls.Add(Me.c_csi4)
        Me.Controls.Add(Me.c_gamma_RH)
        Me.Controls.Add(Me.c_csi3_txt)
        Me.Controls.Add(Me.c_csi3)
        Me.Controls.Add(Me.c_gamma_RV)
        Me.Controls.Add(Me.Conferma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CoefficientiPali"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Coefficienti portate Pali"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents c_gamma_RV As MideVan.CtrGriStringhe
    Friend WithEvents c_csi3 As MideVan.CtrNumero
    Friend WithEvents c_csi3_txt As System.Windows.Forms.Label
    Friend WithEvents c_gamma_RH As MideVan.CtrGriStringhe
    Friend WithEvents c_csi4_txt As System.Windows.Forms.Label
    Friend WithEvents c_csi4 As MideVan.CtrNumero
End Class
