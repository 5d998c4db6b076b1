<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTraslaVertici3D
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTraslaVertici3D))
        Me.Label1 = New System.Windows.Forms.Label
        Me.c_bt_ann = New System.Windows.Forms.Button
        Me.c_bt_ok = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.c_dZ = New MideVan.CtrNumero
        Me.Label2 = New System.Windows.Forms.Label
        Me.c_dY = New MideVan.CtrNumero
        Me.Label4 = New System.Windows.Forms.Label
        Me.c_dX = New MideVan.CtrNumero
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 42)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "Trasla i vertici attualmente contenuti nella selezione cilindrica."
        '
        'c_bt_ann
        '
        Me.c_bt_ann.Image = CType(resources.GetObject("c_bt_ann.Image"), System.Drawing.Image)
        Me.c_bt_ann.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ann.Location = New System.Drawing.Point(148, 126)
        Me.c_bt_ann.Name = "c_bt_ann"
        Me.c_bt_ann.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ann.TabIndex = 92
        Me.c_bt_ann.Text = "    Annulla"
        Me.c_bt_ann.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(67, 126)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 91
        Me.c_bt_ok.Text = "    OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Traslazione Z:"
        '
        'c_dZ
        '
        Me.c_dZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dZ.ForeColor = System.Drawing.Color.Black
        Me.c_dZ.Location = New System.Drawing.Point(191, 97)
        Me.c_dZ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dZ.Name = "c_dZ"
        Me.c_dZ.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Indipendente, 1.0!)
        Me.c_dZ.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Vicino, 2, 6, -1, 0)
        Me.c_dZ.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Verde
        Me.c_dZ.Size = New System.Drawing.Size(80, 20)
        Me.c_dZ.TabIndex = 101
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Traslazione Y:"
        '
        'c_dY
        '
        Me.c_dY.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dY.ForeColor = System.Drawing.Color.Black
        Me.c_dY.Location = New System.Drawing.Point(191, 69)
        Me.c_dY.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dY.Name = "c_dY"
        Me.c_dY.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Indipendente, 1.0!)
        Me.c_dY.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Vicino, 2, 6, -1, 0)
        Me.c_dY.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Verde
        Me.c_dY.Size = New System.Drawing.Size(80, 20)
        Me.c_dY.TabIndex = 99
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "Traslazione X:"
        '
        'c_dX
        '
        Me.c_dX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dX.ForeColor = System.Drawing.Color.Black
        Me.c_dX.Location = New System.Drawing.Point(191, 41)
        Me.c_dX.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dX.Name = "c_dX"
        Me.c_dX.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Indipendente, 1.0!)
        Me.c_dX.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Vicino, 2, 6, -1, 0)
        Me.c_dX.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Verde
        Me.c_dX.Size = New System.Drawing.Size(80, 20)
        Me.c_dX.TabIndex = 97
        '
        'FormTraslaVertici3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 158)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.c_dZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.c_dY)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_dX)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_bt_ann)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTraslaVertici3D"
        Me.ShowInTaskbar = False
        Me.Text = "FormTraslaVertici3D"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_bt_ann As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_dZ As MideVan.CtrNumero
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_dY As MideVan.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_dX As MideVan.CtrNumero
End Class
