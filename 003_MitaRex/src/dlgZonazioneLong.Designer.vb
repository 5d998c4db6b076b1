<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgZonazioneLong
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgZonazioneLong))
        Me.c_bt_canc = New System.Windows.Forms.Button
        Me.c_bt_ok = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.c_zd_zls_pc4 = New MideVan.CtrNumero
        Me.Label4 = New System.Windows.Forms.Label
        Me.c_zd_zls_pc3 = New MideVan.CtrNumero
        Me.Label3 = New System.Windows.Forms.Label
        Me.c_zd_zls_pc2 = New MideVan.CtrNumero
        Me.Label2 = New System.Windows.Forms.Label
        Me.c_zd_zls_pc1 = New MideVan.CtrNumero
        Me.Label1 = New System.Windows.Forms.Label
        Me.c_zd_zls_pc0 = New MideVan.CtrNumero
        Me.SuspendLayout()
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(275, 156)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 16
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(194, 156)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 15
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(207, 13)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Percentuale massi transitati o fermi, zona 5"
        '
        'c_zd_zls_pc4
        '
        Me.c_zd_zls_pc4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_zd_zls_pc4.Location = New System.Drawing.Point(300, 116)
        Me.c_zd_zls_pc4.Name = "c_zd_zls_pc4"
        Me.c_zd_zls_pc4.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0!)
        Me.c_zd_zls_pc4.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.errore_Max
        Me.c_zd_zls_pc4.Size = New System.Drawing.Size(50, 20)
        Me.c_zd_zls_pc4.TabIndex = 55
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(207, 13)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Percentuale massi transitati o fermi, zona 4"
        '
        'c_zd_zls_pc3
        '
        Me.c_zd_zls_pc3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_zd_zls_pc3.Location = New System.Drawing.Point(300, 90)
        Me.c_zd_zls_pc3.Name = "c_zd_zls_pc3"
        Me.c_zd_zls_pc3.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0!)
        Me.c_zd_zls_pc3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.errore_Max
        Me.c_zd_zls_pc3.Size = New System.Drawing.Size(50, 20)
        Me.c_zd_zls_pc3.TabIndex = 53
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(207, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Percentuale massi transitati o fermi, zona 3"
        '
        'c_zd_zls_pc2
        '
        Me.c_zd_zls_pc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_zd_zls_pc2.Location = New System.Drawing.Point(300, 64)
        Me.c_zd_zls_pc2.Name = "c_zd_zls_pc2"
        Me.c_zd_zls_pc2.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0!)
        Me.c_zd_zls_pc2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.errore_Max
        Me.c_zd_zls_pc2.Size = New System.Drawing.Size(50, 20)
        Me.c_zd_zls_pc2.TabIndex = 51
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Percentuale massi transitati o fermi, zona 2"
        '
        'c_zd_zls_pc1
        '
        Me.c_zd_zls_pc1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_zd_zls_pc1.Location = New System.Drawing.Point(300, 38)
        Me.c_zd_zls_pc1.Name = "c_zd_zls_pc1"
        Me.c_zd_zls_pc1.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0!)
        Me.c_zd_zls_pc1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.errore_Max
        Me.c_zd_zls_pc1.Size = New System.Drawing.Size(50, 20)
        Me.c_zd_zls_pc1.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(207, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Percentuale massi transitati o fermi, zona 1"
        '
        'c_zd_zls_pc0
        '
        Me.c_zd_zls_pc0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_zd_zls_pc0.Location = New System.Drawing.Point(300, 12)
        Me.c_zd_zls_pc0.Name = "c_zd_zls_pc0"
        Me.c_zd_zls_pc0.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0!)
        Me.c_zd_zls_pc0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.errore_Max
        Me.c_zd_zls_pc0.Size = New System.Drawing.Size(50, 20)
        Me.c_zd_zls_pc0.TabIndex = 47
        '
        'DlgZonazioneLong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 191)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.c_zd_zls_pc4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_zd_zls_pc3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.c_zd_zls_pc2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.c_zd_zls_pc1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_zd_zls_pc0)
        Me.Controls.Add(Me.c_bt_canc)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgZonazioneLong"
        Me.ShowInTaskbar = False
        Me.Text = "Percentuali per zonazione longitudinale"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_bt_canc As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_zd_zls_pc4 As MideVan.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_zd_zls_pc3 As MideVan.CtrNumero
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_zd_zls_pc2 As MideVan.CtrNumero
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_zd_zls_pc1 As MideVan.CtrNumero
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_zd_zls_pc0 As MideVan.CtrNumero
End Class
