<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCoordinateVertici3D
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
    'Può essere modificato In Progettazione Windows Form.  
    'Non modificarlo nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCoordinateVertici3D))
        Me.c_des = New System.Windows.Forms.Label()
        Me.c_bt_ann = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.c_dZ = New MideVan.CtrNumero()
        Me.c_dY = New MideVan.CtrNumero()
        Me.c_dX = New MideVan.CtrNumero()
        Me.c_des_x = New System.Windows.Forms.CheckBox()
        Me.c_des_y = New System.Windows.Forms.CheckBox()
        Me.c_des_z = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'c_des
        '
        Me.c_des.AutoEllipsis = True
        Me.c_des.Location = New System.Drawing.Point(12, 9)
        Me.c_des.Name = "c_des"
        Me.c_des.Size = New System.Drawing.Size(260, 42)
        Me.c_des.TabIndex = 96
        Me.c_des.Text = "Trasla i vertici attualmente contenuti nella selezione cilindrica."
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
        'c_dZ
        '
        Me.c_dZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dZ.ForeColor = System.Drawing.Color.Black
        Me.c_dZ.Location = New System.Drawing.Point(191, 97)
        Me.c_dZ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dZ.Name = "c_dZ"
        Me.c_dZ.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_dZ.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.NessunoWFis, 2, 6, -1, 0)
        Me.c_dZ.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.TuttiErrNo
        Me.c_dZ.Size = New System.Drawing.Size(80, 20)
        Me.c_dZ.TabIndex = 101
        '
        'c_dY
        '
        Me.c_dY.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dY.ForeColor = System.Drawing.Color.Black
        Me.c_dY.Location = New System.Drawing.Point(191, 69)
        Me.c_dY.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dY.Name = "c_dY"
        Me.c_dY.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_dY.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.NessunoWFis, 2, 6, -1, 0)
        Me.c_dY.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.TuttiErrNo
        Me.c_dY.Size = New System.Drawing.Size(80, 20)
        Me.c_dY.TabIndex = 99
        '
        'c_dX
        '
        Me.c_dX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dX.ForeColor = System.Drawing.Color.Black
        Me.c_dX.Location = New System.Drawing.Point(191, 41)
        Me.c_dX.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dX.Name = "c_dX"
        Me.c_dX.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuna, 1.0R)
        Me.c_dX.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.NessunoWFis, 2, 6, -1, 0)
        Me.c_dX.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.TuttiErrNo
        Me.c_dX.Size = New System.Drawing.Size(80, 20)
        Me.c_dX.TabIndex = 97
        '
        'c_des_x
        '
        Me.c_des_x.AutoSize = True
        Me.c_des_x.Checked = True
        Me.c_des_x.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_des_x.Location = New System.Drawing.Point(12, 42)
        Me.c_des_x.Name = "c_des_x"
        Me.c_des_x.Size = New System.Drawing.Size(93, 17)
        Me.c_des_x.TabIndex = 103
        Me.c_des_x.Text = "Traslazione X:"
        Me.c_des_x.UseVisualStyleBackColor = True
        '
        'c_des_y
        '
        Me.c_des_y.AutoSize = True
        Me.c_des_y.Checked = True
        Me.c_des_y.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_des_y.Location = New System.Drawing.Point(12, 70)
        Me.c_des_y.Name = "c_des_y"
        Me.c_des_y.Size = New System.Drawing.Size(93, 17)
        Me.c_des_y.TabIndex = 104
        Me.c_des_y.Text = "Traslazione Y:"
        Me.c_des_y.UseVisualStyleBackColor = True
        '
        'c_des_z
        '
        Me.c_des_z.AutoSize = True
        Me.c_des_z.Checked = True
        Me.c_des_z.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_des_z.Location = New System.Drawing.Point(12, 98)
        Me.c_des_z.Name = "c_des_z"
        Me.c_des_z.Size = New System.Drawing.Size(93, 17)
        Me.c_des_z.TabIndex = 105
        Me.c_des_z.Text = "Traslazione Z:"
        Me.c_des_z.UseVisualStyleBackColor = True
        '
        'FormCoordinateVertici3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 158)
        Me.ControlBox = False
        Me.Controls.Add(Me.c_des_z)
        Me.Controls.Add(Me.c_des_y)
        Me.Controls.Add(Me.c_des_x)
        Me.Controls.Add(Me.c_dZ)
        Me.Controls.Add(Me.c_dY)
        Me.Controls.Add(Me.c_dX)
        Me.Controls.Add(Me.c_des)
        Me.Controls.Add(Me.c_bt_ann)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCoordinateVertici3D"
        Me.ShowInTaskbar = False
        Me.Text = "Vertici 3D"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_des As System.Windows.Forms.Label
    Friend WithEvents c_bt_ann As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_dZ As MideVan.CtrNumero
    Friend WithEvents c_dY As MideVan.CtrNumero
    Friend WithEvents c_dX As MideVan.CtrNumero
    Friend WithEvents c_des_x As System.Windows.Forms.CheckBox
    Friend WithEvents c_des_y As System.Windows.Forms.CheckBox
    Friend WithEvents c_des_z As System.Windows.Forms.CheckBox
End Class
