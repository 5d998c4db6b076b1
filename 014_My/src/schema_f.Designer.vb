<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class schema_f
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_schemaCircLivelli = New System.Windows.Forms.ComboBox()
        Me.c_schemaRettLivelli = New System.Windows.Forms.ComboBox()
        Me.c_schemaCircolare = New System.Windows.Forms.ComboBox()
        Me.c_schemaRettangolare = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_schemaCircNumero = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_schemaRettNumero = New System.Windows.Forms.TextBox()
        Me.c_aste = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.c_chiudi = New System.Windows.Forms.Button()
        Me.c_inserisci = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.c_schemaCircLivelli)
        Me.Panel1.Controls.Add(Me.c_schemaRettLivelli)
        Me.Panel1.Controls.Add(Me.c_schemaCircolare)
        Me.Panel1.Controls.Add(Me.c_schemaRettangolare)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.c_schemaCircNumero)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.c_schemaRettNumero)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 94)
        Me.Panel1.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(324, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "livello"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(288, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "nro"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(88, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "schema da inserire"
        '
        'c_schemaCircLivelli
        '
        Me.c_schemaCircLivelli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_schemaCircLivelli.FormattingEnabled = True
        Me.c_schemaCircLivelli.Location = New System.Drawing.Point(324, 52)
        Me.c_schemaCircLivelli.Name = "c_schemaCircLivelli"
        Me.c_schemaCircLivelli.Size = New System.Drawing.Size(54, 21)
        Me.c_schemaCircLivelli.TabIndex = 36
        '
        'c_schemaRettLivelli
        '
        Me.c_schemaRettLivelli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_schemaRettLivelli.FormattingEnabled = True
        Me.c_schemaRettLivelli.Location = New System.Drawing.Point(324, 28)
        Me.c_schemaRettLivelli.Name = "c_schemaRettLivelli"
        Me.c_schemaRettLivelli.Size = New System.Drawing.Size(54, 21)
        Me.c_schemaRettLivelli.TabIndex = 35
        '
        'c_schemaCircolare
        '
        Me.c_schemaCircolare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_schemaCircolare.FormattingEnabled = True
        Me.c_schemaCircolare.Location = New System.Drawing.Point(82, 52)
        Me.c_schemaCircolare.Name = "c_schemaCircolare"
        Me.c_schemaCircolare.Size = New System.Drawing.Size(198, 21)
        Me.c_schemaCircolare.TabIndex = 34
        '
        'c_schemaRettangolare
        '
        Me.c_schemaRettangolare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_schemaRettangolare.FormattingEnabled = True
        Me.c_schemaRettangolare.Location = New System.Drawing.Point(82, 28)
        Me.c_schemaRettangolare.Name = "c_schemaRettangolare"
        Me.c_schemaRettangolare.Size = New System.Drawing.Size(198, 21)
        Me.c_schemaRettangolare.TabIndex = 33
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Circolare"
        '
        'c_schemaCircNumero
        '
        Me.c_schemaCircNumero.Location = New System.Drawing.Point(286, 52)
        Me.c_schemaCircNumero.Name = "c_schemaCircNumero"
        Me.c_schemaCircNumero.ReadOnly = True
        Me.c_schemaCircNumero.Size = New System.Drawing.Size(30, 20)
        Me.c_schemaCircNumero.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Rettangolare"
        '
        'c_schemaRettNumero
        '
        Me.c_schemaRettNumero.Location = New System.Drawing.Point(286, 28)
        Me.c_schemaRettNumero.Name = "c_schemaRettNumero"
        Me.c_schemaRettNumero.ReadOnly = True
        Me.c_schemaRettNumero.Size = New System.Drawing.Size(30, 20)
        Me.c_schemaRettNumero.TabIndex = 4
        '
        'c_aste
        '
        Me.c_aste.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_aste.FormattingEnabled = True
        Me.c_aste.Location = New System.Drawing.Point(10, 112)
        Me.c_aste.Name = "c_aste"
        Me.c_aste.Size = New System.Drawing.Size(54, 21)
        Me.c_aste.TabIndex = 36
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(68, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Asta"
        '
        'c_chiudi
        '
        Me.c_chiudi.Location = New System.Drawing.Point(328, 114)
        Me.c_chiudi.Name = "c_chiudi"
        Me.c_chiudi.Size = New System.Drawing.Size(74, 22)
        Me.c_chiudi.TabIndex = 43
        Me.c_chiudi.Text = "CHIUDI"
        Me.c_chiudi.UseVisualStyleBackColor = True
        '
        'c_inserisci
        '
        Me.c_inserisci.Location = New System.Drawing.Point(248, 114)
        Me.c_inserisci.Name = "c_inserisci"
        Me.c_inserisci.Size = New System.Drawing.Size(74, 22)
        Me.c_inserisci.TabIndex = 42
        Me.c_inserisci.Text = "INSERISCI"
        Me.c_inserisci.UseVisualStyleBackColor = True
        '
        'schema_f
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 142)
        Me.Controls.Add(Me.c_chiudi)
        Me.Controls.Add(Me.c_inserisci)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.c_aste)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "schema_f"
        Me.Text = "schema_f"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_schemaCircNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_schemaRettNumero As System.Windows.Forms.TextBox
    Friend WithEvents c_schemaRettangolare As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_schemaCircLivelli As System.Windows.Forms.ComboBox
    Friend WithEvents c_schemaRettLivelli As System.Windows.Forms.ComboBox
    Friend WithEvents c_schemaCircolare As System.Windows.Forms.ComboBox
    Friend WithEvents c_aste As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_chiudi As System.Windows.Forms.Button
    Friend WithEvents c_inserisci As System.Windows.Forms.Button
End Class
