<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgFsRilevati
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgFsRilevati))
        Me.Label6 = New System.Windows.Forms.Label
        Me.c_rpa_fs_gvi = New MideVan.CtrNumero
        Me.Label5 = New System.Windows.Forms.Label
        Me.c_rpa_fs_gmo = New MideVan.CtrNumero
        Me.Label4 = New System.Windows.Forms.Label
        Me.c_rpa_fs_gpb = New MideVan.CtrNumero
        Me.Label3 = New System.Windows.Forms.Label
        Me.c_rpa_fs_gvb = New MideVan.CtrNumero
        Me.Label2 = New System.Windows.Forms.Label
        Me.c_rpa_fs_gdb = New MideVan.CtrNumero
        Me.Label1 = New System.Windows.Forms.Label
        Me.c_rpa_fs_grt = New MideVan.CtrNumero
        Me.c_bt_canc = New System.Windows.Forms.Button
        Me.c_bt_ok = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(216, 13)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "Coefficiente sicurezza per velocità di impatto"
        '
        'c_rpa_fs_gvi
        '
        Me.c_rpa_fs_gvi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_fs_gvi.Location = New System.Drawing.Point(300, 142)
        Me.c_rpa_fs_gvi.Name = "c_rpa_fs_gvi"
        Me.c_rpa_fs_gvi.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuno, 1.0R)
        Me.c_rpa_fs_gvi.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Suggerimento
        Me.c_rpa_fs_gvi.Size = New System.Drawing.Size(50, 20)
        Me.c_rpa_fs_gvi.TabIndex = 65
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(215, 13)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "Coefficiente sicurezza per modello di calcolo"
        '
        'c_rpa_fs_gmo
        '
        Me.c_rpa_fs_gmo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_fs_gmo.Location = New System.Drawing.Point(300, 116)
        Me.c_rpa_fs_gmo.Name = "c_rpa_fs_gmo"
        Me.c_rpa_fs_gmo.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuno, 1.0R)
        Me.c_rpa_fs_gmo.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Suggerimento
        Me.c_rpa_fs_gmo.Size = New System.Drawing.Size(50, 20)
        Me.c_rpa_fs_gmo.TabIndex = 63
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(256, 13)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "Coefficiente sicurezza per peso di volume dei blocchi"
        '
        'c_rpa_fs_gpb
        '
        Me.c_rpa_fs_gpb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_fs_gpb.Location = New System.Drawing.Point(300, 90)
        Me.c_rpa_fs_gpb.Name = "c_rpa_fs_gpb"
        Me.c_rpa_fs_gpb.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuno, 1.0R)
        Me.c_rpa_fs_gpb.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Suggerimento
        Me.c_rpa_fs_gpb.Size = New System.Drawing.Size(50, 20)
        Me.c_rpa_fs_gpb.TabIndex = 61
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(219, 13)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "Coefficiente sicurezza per volume dei blocchi"
        '
        'c_rpa_fs_gvb
        '
        Me.c_rpa_fs_gvb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_fs_gvb.Location = New System.Drawing.Point(300, 64)
        Me.c_rpa_fs_gvb.Name = "c_rpa_fs_gvb"
        Me.c_rpa_fs_gvb.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuno, 1.0R)
        Me.c_rpa_fs_gvb.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Suggerimento
        Me.c_rpa_fs_gvb.Size = New System.Drawing.Size(50, 20)
        Me.c_rpa_fs_gvb.TabIndex = 59
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(225, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Coefficiente sicurezza per diametro dei blocchi"
        '
        'c_rpa_fs_gdb
        '
        Me.c_rpa_fs_gdb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_fs_gdb.Location = New System.Drawing.Point(300, 38)
        Me.c_rpa_fs_gdb.Name = "c_rpa_fs_gdb"
        Me.c_rpa_fs_gdb.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuno, 1.0R)
        Me.c_rpa_fs_gdb.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Suggerimento
        Me.c_rpa_fs_gdb.Size = New System.Drawing.Size(50, 20)
        Me.c_rpa_fs_gdb.TabIndex = 57
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 13)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Coefficiente sicurezza per rilievo topografico"
        '
        'c_rpa_fs_grt
        '
        Me.c_rpa_fs_grt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_rpa_fs_grt.Location = New System.Drawing.Point(300, 12)
        Me.c_rpa_fs_grt.Name = "c_rpa_fs_grt"
        Me.c_rpa_fs_grt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Nessuno, 1.0R)
        Me.c_rpa_fs_grt.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Suggerimento
        Me.c_rpa_fs_grt.Size = New System.Drawing.Size(50, 20)
        Me.c_rpa_fs_grt.TabIndex = 55
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(275, 174)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 54
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(194, 174)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 53
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'DlgFsRilevati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 209)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.c_rpa_fs_gvi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.c_rpa_fs_gmo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_rpa_fs_gpb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.c_rpa_fs_gvb)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.c_rpa_fs_gdb)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_rpa_fs_grt)
        Me.Controls.Add(Me.c_bt_canc)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgFsRilevati"
        Me.ShowInTaskbar = False
        Me.Text = "Coefficienti di sicurezza rilevati"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_rpa_fs_gvi As MideVan.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_rpa_fs_gmo As MideVan.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_rpa_fs_gpb As MideVan.CtrNumero
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_rpa_fs_gvb As MideVan.CtrNumero
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_rpa_fs_gdb As MideVan.CtrNumero
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_rpa_fs_grt As MideVan.CtrNumero
    Friend WithEvents c_bt_canc As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
End Class
