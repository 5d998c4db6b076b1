<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMisura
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMisura))
        Me.c_bt_ann = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.c_pan1 = New System.Windows.Forms.Panel()
        Me.c_pan3 = New System.Windows.Forms.Panel()
        Me.c_pan2 = New System.Windows.Forms.Panel()
        Me.c_lab1 = New System.Windows.Forms.Label()
        Me.c_val1 = New MideVan.CtrNumero()
        Me.c_lab2 = New System.Windows.Forms.Label()
        Me.c_val2 = New MideVan.CtrNumero()
        Me.c_lab3 = New System.Windows.Forms.Label()
        Me.c_val3 = New MideVan.CtrNumero()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.c_pan1.SuspendLayout()
        Me.c_pan3.SuspendLayout()
        Me.c_pan2.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_bt_ann
        '
        Me.c_bt_ann.Image = CType(resources.GetObject("c_bt_ann.Image"), System.Drawing.Image)
        Me.c_bt_ann.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ann.Location = New System.Drawing.Point(145, 129)
        Me.c_bt_ann.Name = "c_bt_ann"
        Me.c_bt_ann.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ann.TabIndex = 87
        Me.c_bt_ann.Text = "    Annulla"
        Me.c_bt_ann.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(64, 129)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 86
        Me.c_bt_ok.Text = "    OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.c_pan1)
        Me.FlowLayoutPanel1.Controls.Add(Me.c_pan2)
        Me.FlowLayoutPanel1.Controls.Add(Me.c_pan3)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(260, 111)
        Me.FlowLayoutPanel1.TabIndex = 88
        '
        'c_pan1
        '
        Me.c_pan1.Controls.Add(Me.c_lab1)
        Me.c_pan1.Controls.Add(Me.c_val1)
        Me.c_pan1.Location = New System.Drawing.Point(3, 3)
        Me.c_pan1.Name = "c_pan1"
        Me.c_pan1.Size = New System.Drawing.Size(254, 30)
        Me.c_pan1.TabIndex = 0
        '
        'c_pan3
        '
        Me.c_pan3.Controls.Add(Me.c_lab3)
        Me.c_pan3.Controls.Add(Me.c_val3)
        Me.c_pan3.Location = New System.Drawing.Point(3, 75)
        Me.c_pan3.Name = "c_pan3"
        Me.c_pan3.Size = New System.Drawing.Size(254, 30)
        Me.c_pan3.TabIndex = 0
        '
        'c_pan2
        '
        Me.c_pan2.Controls.Add(Me.c_lab2)
        Me.c_pan2.Controls.Add(Me.c_val2)
        Me.c_pan2.Location = New System.Drawing.Point(3, 39)
        Me.c_pan2.Name = "c_pan2"
        Me.c_pan2.Size = New System.Drawing.Size(254, 30)
        Me.c_pan2.TabIndex = 0
        '
        'c_lab1
        '
        Me.c_lab1.AutoSize = True
        Me.c_lab1.Location = New System.Drawing.Point(3, 6)
        Me.c_lab1.Name = "c_lab1"
        Me.c_lab1.Size = New System.Drawing.Size(42, 13)
        Me.c_lab1.TabIndex = 112
        Me.c_lab1.Text = "Label 1"
        Me.c_lab1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_val1
        '
        Me.c_val1.ForeColor = System.Drawing.Color.Black
        Me.c_val1.Location = New System.Drawing.Point(191, 4)
        Me.c_val1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_val1.Name = "c_val1"
        Me.c_val1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Ospite, 1.0R)
        Me.c_val1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SegnalaZero
        Me.c_val1.NumToolTip = "Coordinata del punto"
        Me.c_val1.Size = New System.Drawing.Size(60, 20)
        Me.c_val1.TabIndex = 111
        '
        'c_lab2
        '
        Me.c_lab2.AutoSize = True
        Me.c_lab2.Location = New System.Drawing.Point(3, 7)
        Me.c_lab2.Name = "c_lab2"
        Me.c_lab2.Size = New System.Drawing.Size(42, 13)
        Me.c_lab2.TabIndex = 114
        Me.c_lab2.Text = "Label 1"
        Me.c_lab2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_val2
        '
        Me.c_val2.ForeColor = System.Drawing.Color.Black
        Me.c_val2.Location = New System.Drawing.Point(191, 5)
        Me.c_val2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_val2.Name = "c_val2"
        Me.c_val2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Ospite, 1.0R)
        Me.c_val2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SegnalaZero
        Me.c_val2.NumToolTip = "Coordinata del punto"
        Me.c_val2.Size = New System.Drawing.Size(60, 20)
        Me.c_val2.TabIndex = 113
        '
        'c_lab3
        '
        Me.c_lab3.AutoSize = True
        Me.c_lab3.Location = New System.Drawing.Point(3, 7)
        Me.c_lab3.Name = "c_lab3"
        Me.c_lab3.Size = New System.Drawing.Size(42, 13)
        Me.c_lab3.TabIndex = 114
        Me.c_lab3.Text = "Label 1"
        Me.c_lab3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_val3
        '
        Me.c_val3.ForeColor = System.Drawing.Color.Black
        Me.c_val3.Location = New System.Drawing.Point(191, 5)
        Me.c_val3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_val3.Name = "c_val3"
        Me.c_val3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Nessuna, MideVan.UMis.TipoDimensione.Ospite, 1.0R)
        Me.c_val3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.SegnalaZero
        Me.c_val3.NumToolTip = "Coordinata del punto"
        Me.c_val3.Size = New System.Drawing.Size(60, 20)
        Me.c_val3.TabIndex = 113
        '
        'FormMisura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 164)
        Me.ControlBox = False
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.c_bt_ann)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMisura"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inserisci valore"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.c_pan1.ResumeLayout(False)
        Me.c_pan1.PerformLayout()
        Me.c_pan3.ResumeLayout(False)
        Me.c_pan3.PerformLayout()
        Me.c_pan2.ResumeLayout(False)
        Me.c_pan2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_bt_ann As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents c_pan1 As System.Windows.Forms.Panel
    Friend WithEvents c_pan2 As System.Windows.Forms.Panel
    Friend WithEvents c_pan3 As System.Windows.Forms.Panel
    Friend WithEvents c_lab1 As System.Windows.Forms.Label
    Friend WithEvents c_val1 As MideVan.CtrNumero
    Friend WithEvents c_lab2 As System.Windows.Forms.Label
    Friend WithEvents c_val2 As MideVan.CtrNumero
    Friend WithEvents c_lab3 As System.Windows.Forms.Label
    Friend WithEvents c_val3 As MideVan.CtrNumero
End Class
