<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTerrenoQuote3D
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTerrenoQuote3D))
        Me.c_tass_baric = New System.Windows.Forms.RadioButton()
        Me.c_tass_tutti = New System.Windows.Forms.RadioButton()
        Me.c_tipter = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_q0 = New MideVan.CtrNumero()
        Me.c_q1 = New MideVan.CtrNumero()
        Me.c_bt_ann = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'c_tass_baric
        '
        Me.c_tass_baric.AutoSize = True
        Me.c_tass_baric.Location = New System.Drawing.Point(16, 92)
        Me.c_tass_baric.Name = "c_tass_baric"
        Me.c_tass_baric.Size = New System.Drawing.Size(181, 17)
        Me.c_tass_baric.TabIndex = 84
        Me.c_tass_baric.TabStop = True
        Me.c_tass_baric.Text = "Assegna se il baricentro è interno"
        Me.c_tass_baric.UseVisualStyleBackColor = True
        '
        'c_tass_tutti
        '
        Me.c_tass_tutti.AutoSize = True
        Me.c_tass_tutti.Checked = True
        Me.c_tass_tutti.Location = New System.Drawing.Point(16, 69)
        Me.c_tass_tutti.Name = "c_tass_tutti"
        Me.c_tass_tutti.Size = New System.Drawing.Size(193, 17)
        Me.c_tass_tutti.TabIndex = 83
        Me.c_tass_tutti.TabStop = True
        Me.c_tass_tutti.Text = "Assegna se tutti i vertici sono interni"
        Me.c_tass_tutti.UseVisualStyleBackColor = True
        '
        'c_tipter
        '
        Me.c_tipter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_tipter.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tipter.Location = New System.Drawing.Point(16, 115)
        Me.c_tipter.Name = "c_tipter"
        Me.c_tipter.Size = New System.Drawing.Size(255, 20)
        Me.c_tipter.TabIndex = 82
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "Quota superiore:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "Quota inferiore:"
        '
        'c_q0
        '
        Me.c_q0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_q0.ForeColor = System.Drawing.Color.Black
        Me.c_q0.Location = New System.Drawing.Point(191, 11)
        Me.c_q0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_q0.Name = "c_q0"
        Me.c_q0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_q0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ConDecimali, 2, 6, -1, 0)
        Me.c_q0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ValoreFisso
        Me.c_q0.Size = New System.Drawing.Size(80, 20)
        Me.c_q0.TabIndex = 78
        '
        'c_q1
        '
        Me.c_q1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_q1.ForeColor = System.Drawing.Color.Black
        Me.c_q1.Location = New System.Drawing.Point(191, 39)
        Me.c_q1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_q1.Name = "c_q1"
        Me.c_q1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Normale, 1.0R)
        Me.c_q1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ConDecimali, 2, 6, -1, 0)
        Me.c_q1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ValoreFisso
        Me.c_q1.Size = New System.Drawing.Size(80, 20)
        Me.c_q1.TabIndex = 79
        '
        'c_bt_ann
        '
        Me.c_bt_ann.Image = CType(resources.GetObject("c_bt_ann.Image"), System.Drawing.Image)
        Me.c_bt_ann.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ann.Location = New System.Drawing.Point(149, 141)
        Me.c_bt_ann.Name = "c_bt_ann"
        Me.c_bt_ann.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ann.TabIndex = 77
        Me.c_bt_ann.Text = "    Annulla"
        Me.c_bt_ann.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(68, 141)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 76
        Me.c_bt_ok.Text = "    OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'FormTerrenoQuote3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 174)
        Me.ControlBox = False
        Me.Controls.Add(Me.c_tass_baric)
        Me.Controls.Add(Me.c_tass_tutti)
        Me.Controls.Add(Me.c_tipter)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_q0)
        Me.Controls.Add(Me.c_q1)
        Me.Controls.Add(Me.c_bt_ann)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTerrenoQuote3D"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assegna Tipo Terreno per Quota"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_tass_baric As System.Windows.Forms.RadioButton
    Friend WithEvents c_tass_tutti As System.Windows.Forms.RadioButton
    Friend WithEvents c_tipter As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_q0 As MideVan.CtrNumero
    Friend WithEvents c_q1 As MideVan.CtrNumero
    Friend WithEvents c_bt_ann As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
End Class
