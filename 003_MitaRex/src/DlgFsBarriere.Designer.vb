<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgFsBarriere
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
    'Utilizzare Progettazione Windows Form per modificarla.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgFsBarriere))
        Me.c_bt_canc = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.c_bar_fs_grt = New MideVan.CtrNumero()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_bar_fs_gdb = New MideVan.CtrNumero()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_bar_fs_gvb = New MideVan.CtrNumero()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c_bar_fs_gpb = New MideVan.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_bar_fs_gmo = New MideVan.CtrNumero()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.c_bar_fs_gei = New MideVan.CtrNumero()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_bar_fs_gba = New MideVan.CtrNumero()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_bar_fs_gbr = New MideVan.CtrNumero()
        Me.SuspendLayout()
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(275, 226)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 14
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(194, 226)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 13
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_bar_fs_grt
        '
        Me.c_bar_fs_grt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_fs_grt.Location = New System.Drawing.Point(300, 12)
        Me.c_bar_fs_grt.Name = "c_bar_fs_grt"
        Me.c_bar_fs_grt.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.dimensioneNull, 1.0R)
        Me.c_bar_fs_grt.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_fs_grt.Size = New System.Drawing.Size(50, 20)
        Me.c_bar_fs_grt.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Coefficiente sicurezza per rilievo topografico"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(225, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Coefficiente sicurezza per diametro dei blocchi"
        '
        'c_bar_fs_gdb
        '
        Me.c_bar_fs_gdb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_fs_gdb.Location = New System.Drawing.Point(300, 38)
        Me.c_bar_fs_gdb.Name = "c_bar_fs_gdb"
        Me.c_bar_fs_gdb.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.dimensioneNull, 1.0R)
        Me.c_bar_fs_gdb.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_fs_gdb.Size = New System.Drawing.Size(50, 20)
        Me.c_bar_fs_gdb.TabIndex = 39
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(219, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Coefficiente sicurezza per volume dei blocchi"
        '
        'c_bar_fs_gvb
        '
        Me.c_bar_fs_gvb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_fs_gvb.Location = New System.Drawing.Point(300, 64)
        Me.c_bar_fs_gvb.Name = "c_bar_fs_gvb"
        Me.c_bar_fs_gvb.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.dimensioneNull, 1.0R)
        Me.c_bar_fs_gvb.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_fs_gvb.Size = New System.Drawing.Size(50, 20)
        Me.c_bar_fs_gvb.TabIndex = 41
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(256, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Coefficiente sicurezza per peso di volume dei blocchi"
        '
        'c_bar_fs_gpb
        '
        Me.c_bar_fs_gpb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_fs_gpb.Location = New System.Drawing.Point(300, 90)
        Me.c_bar_fs_gpb.Name = "c_bar_fs_gpb"
        Me.c_bar_fs_gpb.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.dimensioneNull, 1.0R)
        Me.c_bar_fs_gpb.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_fs_gpb.Size = New System.Drawing.Size(50, 20)
        Me.c_bar_fs_gpb.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(215, 13)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Coefficiente sicurezza per modello di calcolo"
        '
        'c_bar_fs_gmo
        '
        Me.c_bar_fs_gmo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_fs_gmo.Location = New System.Drawing.Point(300, 116)
        Me.c_bar_fs_gmo.Name = "c_bar_fs_gmo"
        Me.c_bar_fs_gmo.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.dimensioneNull, 1.0R)
        Me.c_bar_fs_gmo.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_fs_gmo.Size = New System.Drawing.Size(50, 20)
        Me.c_bar_fs_gmo.TabIndex = 45
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(214, 13)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Coefficiente sicurezza per energia di impatto"
        '
        'c_bar_fs_gei
        '
        Me.c_bar_fs_gei.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_fs_gei.Location = New System.Drawing.Point(300, 142)
        Me.c_bar_fs_gei.Name = "c_bar_fs_gei"
        Me.c_bar_fs_gei.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.dimensioneNull, 1.0R)
        Me.c_bar_fs_gei.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_fs_gei.Size = New System.Drawing.Size(50, 20)
        Me.c_bar_fs_gei.TabIndex = 47
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 172)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(202, 13)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "Coefficiente sicurezza per altezza barriera"
        '
        'c_bar_fs_gba
        '
        Me.c_bar_fs_gba.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_fs_gba.Location = New System.Drawing.Point(300, 168)
        Me.c_bar_fs_gba.Name = "c_bar_fs_gba"
        Me.c_bar_fs_gba.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.dimensioneNull, 1.0R)
        Me.c_bar_fs_gba.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_fs_gba.Size = New System.Drawing.Size(50, 20)
        Me.c_bar_fs_gba.TabIndex = 49
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(216, 13)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Coefficiente sicurezza per resistenza barriera"
        '
        'c_bar_fs_gbr
        '
        Me.c_bar_fs_gbr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bar_fs_gbr.Location = New System.Drawing.Point(300, 194)
        Me.c_bar_fs_gbr.Name = "c_bar_fs_gbr"
        Me.c_bar_fs_gbr.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nessuna, MideVan.UMis.TipoDimensione.dimensioneNull, 1.0R)
        Me.c_bar_fs_gbr.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_bar_fs_gbr.Size = New System.Drawing.Size(50, 20)
        Me.c_bar_fs_gbr.TabIndex = 51
        '
        'DlgFsBarriere
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 261)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.c_bar_fs_gbr)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.c_bar_fs_gba)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.c_bar_fs_gei)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.c_bar_fs_gmo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_bar_fs_gpb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.c_bar_fs_gvb)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.c_bar_fs_gdb)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_bar_fs_grt)
        Me.Controls.Add(Me.c_bt_canc)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgFsBarriere"
        Me.ShowInTaskbar = False
        Me.Text = "Coefficienti di sicurezza barriere"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_bt_canc As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_bar_fs_grt As MideVan.CtrNumero
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_bar_fs_gdb As MideVan.CtrNumero
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_bar_fs_gvb As MideVan.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_bar_fs_gpb As MideVan.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_bar_fs_gmo As MideVan.CtrNumero
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_bar_fs_gei As MideVan.CtrNumero
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_bar_fs_gba As MideVan.CtrNumero
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_bar_fs_gbr As MideVan.CtrNumero
End Class
