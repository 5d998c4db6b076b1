<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmColore
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.c_pal = New System.Windows.Forms.FlowLayoutPanel()
        Me.c_ant = New System.Windows.Forms.Panel()
        Me.c_eta = New System.Windows.Forms.Label()
        Me.c_etr = New System.Windows.Forms.Label()
        Me.c_etg = New System.Windows.Forms.Label()
        Me.c_etb = New System.Windows.Forms.Label()
        Me.c_a = New MideVan.CtrNumero()
        Me.c_r = New MideVan.CtrNumero()
        Me.c_g = New MideVan.CtrNumero()
        Me.c_b = New MideVan.CtrNumero()
        Me.c_ok = New System.Windows.Forms.Button()
        Me.c_ann = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'c_pal
        '
        Me.c_pal.Location = New System.Drawing.Point(12, 12)
        Me.c_pal.Name = "c_pal"
        Me.c_pal.Size = New System.Drawing.Size(360, 76)
        Me.c_pal.TabIndex = 0
        '
        'c_ant
        '
        Me.c_ant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_ant.Location = New System.Drawing.Point(12, 96)
        Me.c_ant.Name = "c_ant"
        Me.c_ant.Size = New System.Drawing.Size(100, 100)
        Me.c_ant.TabIndex = 1
        '
        'c_eta
        '
        Me.c_eta.Location = New System.Drawing.Point(130, 99)
        Me.c_eta.Name = "c_eta"
        Me.c_eta.Size = New System.Drawing.Size(90, 20)
        Me.c_eta.Text = "Opacità"
        '
        'c_etr
        '
        Me.c_etr.Location = New System.Drawing.Point(130, 125)
        Me.c_etr.Name = "c_etr"
        Me.c_etr.Size = New System.Drawing.Size(90, 20)
        Me.c_etr.Text = "Rosso"
        '
        'c_etg
        '
        Me.c_etg.Location = New System.Drawing.Point(130, 151)
        Me.c_etg.Name = "c_etg"
        Me.c_etg.Size = New System.Drawing.Size(90, 20)
        Me.c_etg.Text = "Verde"
        '
        'c_etb
        '
        Me.c_etb.Location = New System.Drawing.Point(130, 177)
        Me.c_etb.Name = "c_etb"
        Me.c_etb.Size = New System.Drawing.Size(90, 20)
        Me.c_etb.Text = "Blu"
        '
        'c_a
        '
        Me.c_a.Location = New System.Drawing.Point(226, 96)
        Me.c_a.Name = "c_a"
        Me.c_a.Size = New System.Drawing.Size(60, 20)
        Me.c_a.TabIndex = 2
        '
        'c_r
        '
        Me.c_r.Location = New System.Drawing.Point(226, 122)
        Me.c_r.Name = "c_r"
        Me.c_r.Size = New System.Drawing.Size(60, 20)
        Me.c_r.TabIndex = 3
        '
        'c_g
        '
        Me.c_g.Location = New System.Drawing.Point(226, 148)
        Me.c_g.Name = "c_g"
        Me.c_g.Size = New System.Drawing.Size(60, 20)
        Me.c_g.TabIndex = 4
        '
        'c_b
        '
        Me.c_b.Location = New System.Drawing.Point(226, 174)
        Me.c_b.Name = "c_b"
        Me.c_b.Size = New System.Drawing.Size(60, 20)
        Me.c_b.TabIndex = 5
        '
        'c_ok
        '
        Me.c_ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.c_ok.Location = New System.Drawing.Point(216, 212)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_ok.TabIndex = 6
        Me.c_ok.Text = "OK"
        '
        'c_ann
        '
        Me.c_ann.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.c_ann.Location = New System.Drawing.Point(297, 212)
        Me.c_ann.Name = "c_ann"
        Me.c_ann.Size = New System.Drawing.Size(75, 23)
        Me.c_ann.TabIndex = 7
        Me.c_ann.Text = "Annulla"
        '
        'FrmColore
        '
        Me.AcceptButton = Me.c_ok
        Me.CancelButton = Me.c_ann
        Me.ClientSize = New System.Drawing.Size(384, 247)
        Me.Controls.Add(Me.c_pal)
        Me.Controls.Add(Me.c_ant)
        Me.Controls.Add(Me.c_eta)
        Me.Controls.Add(Me.c_etr)
        Me.Controls.Add(Me.c_etg)
        Me.Controls.Add(Me.c_etb)
        Me.Controls.Add(Me.c_a)
        Me.Controls.Add(Me.c_r)
        Me.Controls.Add(Me.c_g)
        Me.Controls.Add(Me.c_b)
        Me.Controls.Add(Me.c_ok)
        Me.Controls.Add(Me.c_ann)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmColore"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Colore"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_pal As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents c_ant As System.Windows.Forms.Panel
    Friend WithEvents c_eta As System.Windows.Forms.Label
    Friend WithEvents c_etr As System.Windows.Forms.Label
    Friend WithEvents c_etg As System.Windows.Forms.Label
    Friend WithEvents c_etb As System.Windows.Forms.Label
    Friend WithEvents c_a As MideVan.CtrNumero
    Friend WithEvents c_r As MideVan.CtrNumero
    Friend WithEvents c_g As MideVan.CtrNumero
    Friend WithEvents c_b As MideVan.CtrNumero
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents c_ann As System.Windows.Forms.Button
End Class
