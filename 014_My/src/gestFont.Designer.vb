<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gestFont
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
        Me.c_indice00 = New System.Windows.Forms.Label()
        Me.c_altezza00 = New System.Windows.Forms.TextBox()
        Me.c_font00 = New System.Windows.Forms.TextBox()
        Me.c_colint00 = New System.Windows.Forms.TextBox()
        Me.c_grass00 = New System.Windows.Forms.CheckBox()
        Me.c_descri00 = New System.Windows.Forms.TextBox()
        Me.c_descri01 = New System.Windows.Forms.TextBox()
        Me.c_grass01 = New System.Windows.Forms.CheckBox()
        Me.c_colint01 = New System.Windows.Forms.TextBox()
        Me.c_font01 = New System.Windows.Forms.TextBox()
        Me.c_altezza01 = New System.Windows.Forms.TextBox()
        Me.c_indice01 = New System.Windows.Forms.Label()
        Me.c_descri02 = New System.Windows.Forms.TextBox()
        Me.c_grass02 = New System.Windows.Forms.CheckBox()
        Me.c_colint02 = New System.Windows.Forms.TextBox()
        Me.c_font02 = New System.Windows.Forms.TextBox()
        Me.c_altezza02 = New System.Windows.Forms.TextBox()
        Me.c_indice02 = New System.Windows.Forms.Label()
        Me.c_descri03 = New System.Windows.Forms.TextBox()
        Me.c_grass03 = New System.Windows.Forms.CheckBox()
        Me.c_colint03 = New System.Windows.Forms.TextBox()
        Me.c_font03 = New System.Windows.Forms.TextBox()
        Me.c_altezza03 = New System.Windows.Forms.TextBox()
        Me.c_indice03 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_colvis03 = New System.Windows.Forms.Label()
        Me.c_colvis02 = New System.Windows.Forms.Label()
        Me.c_colvis01 = New System.Windows.Forms.Label()
        Me.c_colvis00 = New System.Windows.Forms.Label()
        Me.annulla_c = New System.Windows.Forms.Button()
        Me.ok_c = New System.Windows.Forms.Button()
        Me.salva_c = New System.Windows.Forms.CheckBox()
        Me.reimposta_c = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_pct03 = New System.Windows.Forms.TextBox()
        Me.c_pct02 = New System.Windows.Forms.TextBox()
        Me.c_pct01 = New System.Windows.Forms.TextBox()
        Me.c_pct00 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'c_indice00
        '
        Me.c_indice00.AutoSize = True
        Me.c_indice00.Location = New System.Drawing.Point(2, 35)
        Me.c_indice00.Name = "c_indice00"
        Me.c_indice00.Size = New System.Drawing.Size(13, 13)
        Me.c_indice00.TabIndex = 0
        Me.c_indice00.Text = "1"
        '
        'c_altezza00
        '
        Me.c_altezza00.Location = New System.Drawing.Point(128, 32)
        Me.c_altezza00.Name = "c_altezza00"
        Me.c_altezza00.Size = New System.Drawing.Size(29, 20)
        Me.c_altezza00.TabIndex = 2
        Me.c_altezza00.Text = "10"
        '
        'c_font00
        '
        Me.c_font00.Location = New System.Drawing.Point(39, 32)
        Me.c_font00.Name = "c_font00"
        Me.c_font00.ReadOnly = True
        Me.c_font00.Size = New System.Drawing.Size(73, 20)
        Me.c_font00.TabIndex = 3
        Me.c_font00.Text = "courier new"
        '
        'c_colint00
        '
        Me.c_colint00.Location = New System.Drawing.Point(163, 32)
        Me.c_colint00.Name = "c_colint00"
        Me.c_colint00.ReadOnly = True
        Me.c_colint00.Size = New System.Drawing.Size(61, 20)
        Me.c_colint00.TabIndex = 4
        Me.c_colint00.Text = "16777215"
        '
        'c_grass00
        '
        Me.c_grass00.AutoSize = True
        Me.c_grass00.Location = New System.Drawing.Point(249, 34)
        Me.c_grass00.Name = "c_grass00"
        Me.c_grass00.Size = New System.Drawing.Size(69, 17)
        Me.c_grass00.TabIndex = 6
        Me.c_grass00.Text = "grassetto"
        Me.c_grass00.UseVisualStyleBackColor = True
        '
        'c_descri00
        '
        Me.c_descri00.Location = New System.Drawing.Point(324, 31)
        Me.c_descri00.Name = "c_descri00"
        Me.c_descri00.ReadOnly = True
        Me.c_descri00.Size = New System.Drawing.Size(149, 20)
        Me.c_descri00.TabIndex = 7
        Me.c_descri00.Text = "titolo"
        '
        'c_descri01
        '
        Me.c_descri01.Location = New System.Drawing.Point(324, 57)
        Me.c_descri01.Name = "c_descri01"
        Me.c_descri01.ReadOnly = True
        Me.c_descri01.Size = New System.Drawing.Size(149, 20)
        Me.c_descri01.TabIndex = 14
        Me.c_descri01.Text = "titolo"
        '
        'c_grass01
        '
        Me.c_grass01.AutoSize = True
        Me.c_grass01.Location = New System.Drawing.Point(249, 60)
        Me.c_grass01.Name = "c_grass01"
        Me.c_grass01.Size = New System.Drawing.Size(69, 17)
        Me.c_grass01.TabIndex = 13
        Me.c_grass01.Text = "grassetto"
        Me.c_grass01.UseVisualStyleBackColor = True
        '
        'c_colint01
        '
        Me.c_colint01.Location = New System.Drawing.Point(163, 58)
        Me.c_colint01.Name = "c_colint01"
        Me.c_colint01.ReadOnly = True
        Me.c_colint01.Size = New System.Drawing.Size(61, 20)
        Me.c_colint01.TabIndex = 11
        Me.c_colint01.Text = "16777215"
        '
        'c_font01
        '
        Me.c_font01.Location = New System.Drawing.Point(39, 58)
        Me.c_font01.Name = "c_font01"
        Me.c_font01.ReadOnly = True
        Me.c_font01.Size = New System.Drawing.Size(73, 20)
        Me.c_font01.TabIndex = 10
        Me.c_font01.Text = "courier new"
        '
        'c_altezza01
        '
        Me.c_altezza01.Location = New System.Drawing.Point(128, 58)
        Me.c_altezza01.Name = "c_altezza01"
        Me.c_altezza01.Size = New System.Drawing.Size(29, 20)
        Me.c_altezza01.TabIndex = 9
        Me.c_altezza01.Text = "10"
        '
        'c_indice01
        '
        Me.c_indice01.AutoSize = True
        Me.c_indice01.Location = New System.Drawing.Point(2, 61)
        Me.c_indice01.Name = "c_indice01"
        Me.c_indice01.Size = New System.Drawing.Size(13, 13)
        Me.c_indice01.TabIndex = 8
        Me.c_indice01.Text = "2"
        '
        'c_descri02
        '
        Me.c_descri02.Location = New System.Drawing.Point(324, 83)
        Me.c_descri02.Name = "c_descri02"
        Me.c_descri02.ReadOnly = True
        Me.c_descri02.Size = New System.Drawing.Size(149, 20)
        Me.c_descri02.TabIndex = 21
        Me.c_descri02.Text = "titolo"
        '
        'c_grass02
        '
        Me.c_grass02.AutoSize = True
        Me.c_grass02.Location = New System.Drawing.Point(249, 86)
        Me.c_grass02.Name = "c_grass02"
        Me.c_grass02.Size = New System.Drawing.Size(69, 17)
        Me.c_grass02.TabIndex = 20
        Me.c_grass02.Text = "grassetto"
        Me.c_grass02.UseVisualStyleBackColor = True
        '
        'c_colint02
        '
        Me.c_colint02.Location = New System.Drawing.Point(163, 84)
        Me.c_colint02.Name = "c_colint02"
        Me.c_colint02.ReadOnly = True
        Me.c_colint02.Size = New System.Drawing.Size(61, 20)
        Me.c_colint02.TabIndex = 18
        Me.c_colint02.Text = "16777215"
        '
        'c_font02
        '
        Me.c_font02.Location = New System.Drawing.Point(39, 84)
        Me.c_font02.Name = "c_font02"
        Me.c_font02.ReadOnly = True
        Me.c_font02.Size = New System.Drawing.Size(73, 20)
        Me.c_font02.TabIndex = 17
        Me.c_font02.Text = "courier new"
        '
        'c_altezza02
        '
        Me.c_altezza02.Location = New System.Drawing.Point(128, 84)
        Me.c_altezza02.Name = "c_altezza02"
        Me.c_altezza02.Size = New System.Drawing.Size(29, 20)
        Me.c_altezza02.TabIndex = 16
        Me.c_altezza02.Text = "10"
        '
        'c_indice02
        '
        Me.c_indice02.AutoSize = True
        Me.c_indice02.Location = New System.Drawing.Point(2, 87)
        Me.c_indice02.Name = "c_indice02"
        Me.c_indice02.Size = New System.Drawing.Size(13, 13)
        Me.c_indice02.TabIndex = 15
        Me.c_indice02.Text = "3"
        '
        'c_descri03
        '
        Me.c_descri03.Location = New System.Drawing.Point(324, 109)
        Me.c_descri03.Name = "c_descri03"
        Me.c_descri03.ReadOnly = True
        Me.c_descri03.Size = New System.Drawing.Size(149, 20)
        Me.c_descri03.TabIndex = 28
        Me.c_descri03.Text = "titolo"
        '
        'c_grass03
        '
        Me.c_grass03.AutoSize = True
        Me.c_grass03.Location = New System.Drawing.Point(249, 112)
        Me.c_grass03.Name = "c_grass03"
        Me.c_grass03.Size = New System.Drawing.Size(69, 17)
        Me.c_grass03.TabIndex = 27
        Me.c_grass03.Text = "grassetto"
        Me.c_grass03.UseVisualStyleBackColor = True
        '
        'c_colint03
        '
        Me.c_colint03.Location = New System.Drawing.Point(163, 110)
        Me.c_colint03.Name = "c_colint03"
        Me.c_colint03.ReadOnly = True
        Me.c_colint03.Size = New System.Drawing.Size(61, 20)
        Me.c_colint03.TabIndex = 25
        Me.c_colint03.Text = "16777215"
        '
        'c_font03
        '
        Me.c_font03.Location = New System.Drawing.Point(39, 110)
        Me.c_font03.Name = "c_font03"
        Me.c_font03.ReadOnly = True
        Me.c_font03.Size = New System.Drawing.Size(73, 20)
        Me.c_font03.TabIndex = 24
        Me.c_font03.Text = "courier new"
        '
        'c_altezza03
        '
        Me.c_altezza03.Location = New System.Drawing.Point(128, 110)
        Me.c_altezza03.Name = "c_altezza03"
        Me.c_altezza03.Size = New System.Drawing.Size(29, 20)
        Me.c_altezza03.TabIndex = 23
        Me.c_altezza03.Text = "10"
        '
        'c_indice03
        '
        Me.c_indice03.AutoSize = True
        Me.c_indice03.Location = New System.Drawing.Point(2, 113)
        Me.c_indice03.Name = "c_indice03"
        Me.c_indice03.Size = New System.Drawing.Size(13, 13)
        Me.c_indice03.TabIndex = 22
        Me.c_indice03.Text = "4"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(56, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "nome"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(125, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "alt."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(188, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "colore"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(321, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "descrizione"
        '
        'c_colvis03
        '
        Me.c_colvis03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_colvis03.Location = New System.Drawing.Point(221, 110)
        Me.c_colvis03.Name = "c_colvis03"
        Me.c_colvis03.Size = New System.Drawing.Size(22, 20)
        Me.c_colvis03.TabIndex = 33
        '
        'c_colvis02
        '
        Me.c_colvis02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_colvis02.Location = New System.Drawing.Point(221, 84)
        Me.c_colvis02.Name = "c_colvis02"
        Me.c_colvis02.Size = New System.Drawing.Size(22, 20)
        Me.c_colvis02.TabIndex = 34
        '
        'c_colvis01
        '
        Me.c_colvis01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_colvis01.Location = New System.Drawing.Point(221, 58)
        Me.c_colvis01.Name = "c_colvis01"
        Me.c_colvis01.Size = New System.Drawing.Size(22, 20)
        Me.c_colvis01.TabIndex = 35
        '
        'c_colvis00
        '
        Me.c_colvis00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_colvis00.Location = New System.Drawing.Point(221, 32)
        Me.c_colvis00.Name = "c_colvis00"
        Me.c_colvis00.Size = New System.Drawing.Size(22, 20)
        Me.c_colvis00.TabIndex = 36
        '
        'annulla_c
        '
        Me.annulla_c.Location = New System.Drawing.Point(109, 166)
        Me.annulla_c.Name = "annulla_c"
        Me.annulla_c.Size = New System.Drawing.Size(82, 27)
        Me.annulla_c.TabIndex = 37
        Me.annulla_c.Text = "Annulla"
        Me.annulla_c.UseVisualStyleBackColor = True
        '
        'ok_c
        '
        Me.ok_c.Location = New System.Drawing.Point(21, 166)
        Me.ok_c.Name = "ok_c"
        Me.ok_c.Size = New System.Drawing.Size(82, 27)
        Me.ok_c.TabIndex = 38
        Me.ok_c.Text = "OK"
        Me.ok_c.UseVisualStyleBackColor = True
        '
        'salva_c
        '
        Me.salva_c.AutoSize = True
        Me.salva_c.Checked = True
        Me.salva_c.CheckState = System.Windows.Forms.CheckState.Checked
        Me.salva_c.Location = New System.Drawing.Point(21, 199)
        Me.salva_c.Name = "salva_c"
        Me.salva_c.Size = New System.Drawing.Size(368, 17)
        Me.salva_c.TabIndex = 39
        Me.salva_c.Text = "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente."
        Me.salva_c.UseVisualStyleBackColor = True
        '
        'reimposta_c
        '
        Me.reimposta_c.Location = New System.Drawing.Point(363, 166)
        Me.reimposta_c.Name = "reimposta_c"
        Me.reimposta_c.Size = New System.Drawing.Size(82, 27)
        Me.reimposta_c.TabIndex = 40
        Me.reimposta_c.Text = "Reimposta"
        Me.reimposta_c.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "pct"
        '
        'c_pct03
        '
        Me.c_pct03.Location = New System.Drawing.Point(23, 110)
        Me.c_pct03.Name = "c_pct03"
        Me.c_pct03.ReadOnly = True
        Me.c_pct03.Size = New System.Drawing.Size(18, 20)
        Me.c_pct03.TabIndex = 44
        Me.c_pct03.Text = "10"
        '
        'c_pct02
        '
        Me.c_pct02.Location = New System.Drawing.Point(23, 84)
        Me.c_pct02.Name = "c_pct02"
        Me.c_pct02.ReadOnly = True
        Me.c_pct02.Size = New System.Drawing.Size(18, 20)
        Me.c_pct02.TabIndex = 43
        Me.c_pct02.Text = "10"
        '
        'c_pct01
        '
        Me.c_pct01.Location = New System.Drawing.Point(23, 58)
        Me.c_pct01.Name = "c_pct01"
        Me.c_pct01.ReadOnly = True
        Me.c_pct01.Size = New System.Drawing.Size(18, 20)
        Me.c_pct01.TabIndex = 42
        Me.c_pct01.Text = "10"
        '
        'c_pct00
        '
        Me.c_pct00.Location = New System.Drawing.Point(23, 32)
        Me.c_pct00.Name = "c_pct00"
        Me.c_pct00.ReadOnly = True
        Me.c_pct00.Size = New System.Drawing.Size(18, 20)
        Me.c_pct00.TabIndex = 41
        Me.c_pct00.Text = "10"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(198, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "ABBANDONATO"
        '
        'gestFont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 219)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_pct03)
        Me.Controls.Add(Me.c_pct02)
        Me.Controls.Add(Me.c_pct01)
        Me.Controls.Add(Me.c_pct00)
        Me.Controls.Add(Me.reimposta_c)
        Me.Controls.Add(Me.salva_c)
        Me.Controls.Add(Me.ok_c)
        Me.Controls.Add(Me.annulla_c)
        Me.Controls.Add(Me.c_colvis00)
        Me.Controls.Add(Me.c_colvis01)
        Me.Controls.Add(Me.c_colvis02)
        Me.Controls.Add(Me.c_colvis03)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_descri03)
        Me.Controls.Add(Me.c_grass03)
        Me.Controls.Add(Me.c_colint03)
        Me.Controls.Add(Me.c_font03)
        Me.Controls.Add(Me.c_altezza03)
        Me.Controls.Add(Me.c_indice03)
        Me.Controls.Add(Me.c_descri02)
        Me.Controls.Add(Me.c_grass02)
        Me.Controls.Add(Me.c_colint02)
        Me.Controls.Add(Me.c_font02)
        Me.Controls.Add(Me.c_altezza02)
        Me.Controls.Add(Me.c_indice02)
        Me.Controls.Add(Me.c_descri01)
        Me.Controls.Add(Me.c_grass01)
        Me.Controls.Add(Me.c_colint01)
        Me.Controls.Add(Me.c_font01)
        Me.Controls.Add(Me.c_altezza01)
        Me.Controls.Add(Me.c_indice01)
        Me.Controls.Add(Me.c_descri00)
        Me.Controls.Add(Me.c_grass00)
        Me.Controls.Add(Me.c_colint00)
        Me.Controls.Add(Me.c_font00)
        Me.Controls.Add(Me.c_altezza00)
        Me.Controls.Add(Me.c_indice00)
        Me.Name = "gestFont"
        Me.Text = TITOLOMSG
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_indice00 As System.Windows.Forms.Label
    Friend WithEvents c_altezza00 As System.Windows.Forms.TextBox
    Friend WithEvents c_font00 As System.Windows.Forms.TextBox
    Friend WithEvents c_colint00 As System.Windows.Forms.TextBox
    Friend WithEvents c_grass00 As System.Windows.Forms.CheckBox
    Friend WithEvents c_descri00 As System.Windows.Forms.TextBox
    Friend WithEvents c_descri01 As System.Windows.Forms.TextBox
    Friend WithEvents c_grass01 As System.Windows.Forms.CheckBox
    Friend WithEvents c_colint01 As System.Windows.Forms.TextBox
    Friend WithEvents c_font01 As System.Windows.Forms.TextBox
    Friend WithEvents c_altezza01 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice01 As System.Windows.Forms.Label
    Friend WithEvents c_descri02 As System.Windows.Forms.TextBox
    Friend WithEvents c_grass02 As System.Windows.Forms.CheckBox
    Friend WithEvents c_colint02 As System.Windows.Forms.TextBox
    Friend WithEvents c_font02 As System.Windows.Forms.TextBox
    Friend WithEvents c_altezza02 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice02 As System.Windows.Forms.Label
    Friend WithEvents c_descri03 As System.Windows.Forms.TextBox
    Friend WithEvents c_grass03 As System.Windows.Forms.CheckBox
    Friend WithEvents c_colint03 As System.Windows.Forms.TextBox
    Friend WithEvents c_font03 As System.Windows.Forms.TextBox
    Friend WithEvents c_altezza03 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice03 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_colvis03 As System.Windows.Forms.Label
    Friend WithEvents c_colvis02 As System.Windows.Forms.Label
    Friend WithEvents c_colvis01 As System.Windows.Forms.Label
    Friend WithEvents c_colvis00 As System.Windows.Forms.Label
    Friend WithEvents annulla_c As System.Windows.Forms.Button
    Friend WithEvents ok_c As System.Windows.Forms.Button
    Friend WithEvents salva_c As System.Windows.Forms.CheckBox
    Friend WithEvents reimposta_c As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_pct03 As System.Windows.Forms.TextBox
    Friend WithEvents c_pct02 As System.Windows.Forms.TextBox
    Friend WithEvents c_pct01 As System.Windows.Forms.TextBox
    Friend WithEvents c_pct00 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
