<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPunto3D
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPunto3D))
        Me.Label4 = New System.Windows.Forms.Label
        Me.c_dZ_usa = New System.Windows.Forms.CheckBox
        Me.c_dZ = New MideVan.CtrNumero
        Me.Label3 = New System.Windows.Forms.Label
        Me.c_pZ = New MideVan.CtrNumero
        Me.Label2 = New System.Windows.Forms.Label
        Me.c_pY = New MideVan.CtrNumero
        Me.Label1 = New System.Windows.Forms.Label
        Me.c_pX = New MideVan.CtrNumero
        Me.c_bt_ann = New System.Windows.Forms.Button
        Me.c_bt_ok = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(232, 13)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "Selezionare un punto sul versante con il mouse:"
        '
        'c_dZ_usa
        '
        Me.c_dZ_usa.AutoSize = True
        Me.c_dZ_usa.Location = New System.Drawing.Point(16, 121)
        Me.c_dZ_usa.Name = "c_dZ_usa"
        Me.c_dZ_usa.Size = New System.Drawing.Size(142, 17)
        Me.c_dZ_usa.TabIndex = 91
        Me.c_dZ_usa.Text = "Applica un'elevazione Z:"
        Me.c_dZ_usa.UseVisualStyleBackColor = True
        '
        'c_dZ
        '
        Me.c_dZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_dZ.ForeColor = System.Drawing.Color.Black
        Me.c_dZ.Location = New System.Drawing.Point(191, 118)
        Me.c_dZ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_dZ.Name = "c_dZ"
        Me.c_dZ.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NonDefinita, 1)
        Me.c_dZ.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimale, 2, 6, -1, 0)
        Me.c_dZ.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Eccezione
        Me.c_dZ.Size = New System.Drawing.Size(80, 20)
        Me.c_dZ.TabIndex = 90
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Coordinata Z:"
        '
        'c_pZ
        '
        Me.c_pZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pZ.ForeColor = System.Drawing.Color.Black
        Me.c_pZ.Location = New System.Drawing.Point(191, 90)
        Me.c_pZ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pZ.Name = "c_pZ"
        Me.c_pZ.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NonDefinita, 1)
        Me.c_pZ.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimale, 2, 6, -1, 0)
        Me.c_pZ.NumReadOnly = True
        Me.c_pZ.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Eccezione
        Me.c_pZ.Size = New System.Drawing.Size(80, 20)
        Me.c_pZ.TabIndex = 88
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Coordinata Y:"
        '
        'c_pY
        '
        Me.c_pY.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pY.ForeColor = System.Drawing.Color.Black
        Me.c_pY.Location = New System.Drawing.Point(191, 62)
        Me.c_pY.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pY.Name = "c_pY"
        Me.c_pY.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NonDefinita, 1)
        Me.c_pY.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimale, 2, 6, -1, 0)
        Me.c_pY.NumReadOnly = True
        Me.c_pY.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Eccezione
        Me.c_pY.Size = New System.Drawing.Size(80, 20)
        Me.c_pY.TabIndex = 86
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "Coordinata X:"
        '
        'c_pX
        '
        Me.c_pX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pX.ForeColor = System.Drawing.Color.Black
        Me.c_pX.Location = New System.Drawing.Point(191, 34)
        Me.c_pX.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_pX.Name = "c_pX"
        Me.c_pX.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.NonDefinita, 1)
        Me.c_pX.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimale, 2, 6, -1, 0)
        Me.c_pX.NumReadOnly = True
        Me.c_pX.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Eccezione
        Me.c_pX.Size = New System.Drawing.Size(80, 20)
        Me.c_pX.TabIndex = 84
        '
        'c_bt_ann
        '
        Me.c_bt_ann.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ann.Image = CType(resources.GetObject("c_bt_ann.Image"), System.Drawing.Image)
        Me.c_bt_ann.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ann.Location = New System.Drawing.Point(144, 167)
        Me.c_bt_ann.Name = "c_bt_ann"
        Me.c_bt_ann.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ann.TabIndex = 83
        Me.c_bt_ann.Text = "    Annulla"
        Me.c_bt_ann.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(63, 167)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 82
        Me.c_bt_ok.Text = "    OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'FormPunto3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 200)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_dZ_usa)
        Me.Controls.Add(Me.c_dZ)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.c_pZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.c_pY)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_pX)
        Me.Controls.Add(Me.c_bt_ann)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPunto3D"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scegli punto 3D"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_dZ_usa As System.Windows.Forms.CheckBox
    Friend WithEvents c_dZ As MideVan.CtrNumero
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_pZ As MideVan.CtrNumero
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_pY As MideVan.CtrNumero
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_pX As MideVan.CtrNumero
    Friend WithEvents c_bt_ann As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
End Class
