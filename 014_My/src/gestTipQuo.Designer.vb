<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gestTipQuo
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
        Me.c_indice00 = New System.Windows.Forms.Label
        Me.c_altezza00 = New System.Windows.Forms.TextBox
        Me.c_font00 = New System.Windows.Forms.TextBox
        Me.c_cotint00 = New System.Windows.Forms.TextBox
        Me.c_descri00 = New System.Windows.Forms.TextBox
        Me.c_descri01 = New System.Windows.Forms.TextBox
        Me.c_cotint01 = New System.Windows.Forms.TextBox
        Me.c_font01 = New System.Windows.Forms.TextBox
        Me.c_altezza01 = New System.Windows.Forms.TextBox
        Me.c_indice01 = New System.Windows.Forms.Label
        Me.c_descri02 = New System.Windows.Forms.TextBox
        Me.c_cotint02 = New System.Windows.Forms.TextBox
        Me.c_font02 = New System.Windows.Forms.TextBox
        Me.c_altezza02 = New System.Windows.Forms.TextBox
        Me.c_indice02 = New System.Windows.Forms.Label
        Me.c_descri03 = New System.Windows.Forms.TextBox
        Me.c_cotint03 = New System.Windows.Forms.TextBox
        Me.c_font03 = New System.Windows.Forms.TextBox
        Me.c_altezza03 = New System.Windows.Forms.TextBox
        Me.c_indice03 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.c_cotvis03 = New System.Windows.Forms.Label
        Me.c_cotvis02 = New System.Windows.Forms.Label
        Me.c_cotvis01 = New System.Windows.Forms.Label
        Me.c_cotvis00 = New System.Windows.Forms.Label
        Me.annulla_c = New System.Windows.Forms.Button
        Me.ok_c = New System.Windows.Forms.Button
        Me.salva_c = New System.Windows.Forms.CheckBox
        Me.reimposta_c = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.c_pct03 = New System.Windows.Forms.TextBox
        Me.c_pct02 = New System.Windows.Forms.TextBox
        Me.c_pct01 = New System.Windows.Forms.TextBox
        Me.c_pct00 = New System.Windows.Forms.TextBox
        Me.c_copvis00 = New System.Windows.Forms.Label
        Me.c_copvis01 = New System.Windows.Forms.Label
        Me.c_copvis02 = New System.Windows.Forms.Label
        Me.c_copvis03 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.c_copint03 = New System.Windows.Forms.TextBox
        Me.c_copint02 = New System.Windows.Forms.TextBox
        Me.c_copint01 = New System.Windows.Forms.TextBox
        Me.c_copint00 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.c_diapal03 = New System.Windows.Forms.TextBox
        Me.c_diapal02 = New System.Windows.Forms.TextBox
        Me.c_diapal01 = New System.Windows.Forms.TextBox
        Me.c_diapal00 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.c_distes03 = New System.Windows.Forms.TextBox
        Me.c_distes02 = New System.Windows.Forms.TextBox
        Me.c_distes01 = New System.Windows.Forms.TextBox
        Me.c_distes00 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.c_deci03 = New System.Windows.Forms.TextBox
        Me.c_deci02 = New System.Windows.Forms.TextBox
        Me.c_deci01 = New System.Windows.Forms.TextBox
        Me.c_deci00 = New System.Windows.Forms.TextBox
        Me.c_deci04 = New System.Windows.Forms.TextBox
        Me.c_distes04 = New System.Windows.Forms.TextBox
        Me.c_diapal04 = New System.Windows.Forms.TextBox
        Me.c_copvis04 = New System.Windows.Forms.Label
        Me.c_copint04 = New System.Windows.Forms.TextBox
        Me.c_pct04 = New System.Windows.Forms.TextBox
        Me.c_cotvis04 = New System.Windows.Forms.Label
        Me.c_descri04 = New System.Windows.Forms.TextBox
        Me.c_cotint04 = New System.Windows.Forms.TextBox
        Me.c_font04 = New System.Windows.Forms.TextBox
        Me.c_altezza04 = New System.Windows.Forms.TextBox
        Me.c_indice04 = New System.Windows.Forms.Label
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.Label2 = New System.Windows.Forms.Label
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
        'c_cotint00
        '
        Me.c_cotint00.Location = New System.Drawing.Point(163, 32)
        Me.c_cotint00.Name = "c_cotint00"
        Me.c_cotint00.ReadOnly = True
        Me.c_cotint00.Size = New System.Drawing.Size(61, 20)
        Me.c_cotint00.TabIndex = 4
        Me.c_cotint00.Text = "16777215"
        '
        'c_descri00
        '
        Me.c_descri00.Location = New System.Drawing.Point(440, 32)
        Me.c_descri00.Name = "c_descri00"
        Me.c_descri00.ReadOnly = True
        Me.c_descri00.Size = New System.Drawing.Size(149, 20)
        Me.c_descri00.TabIndex = 7
        Me.c_descri00.Text = "titolo"
        '
        'c_descri01
        '
        Me.c_descri01.Location = New System.Drawing.Point(440, 58)
        Me.c_descri01.Name = "c_descri01"
        Me.c_descri01.ReadOnly = True
        Me.c_descri01.Size = New System.Drawing.Size(149, 20)
        Me.c_descri01.TabIndex = 14
        Me.c_descri01.Text = "titolo"
        '
        'c_cotint01
        '
        Me.c_cotint01.Location = New System.Drawing.Point(163, 58)
        Me.c_cotint01.Name = "c_cotint01"
        Me.c_cotint01.ReadOnly = True
        Me.c_cotint01.Size = New System.Drawing.Size(61, 20)
        Me.c_cotint01.TabIndex = 11
        Me.c_cotint01.Text = "16777215"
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
        Me.c_descri02.Location = New System.Drawing.Point(440, 84)
        Me.c_descri02.Name = "c_descri02"
        Me.c_descri02.ReadOnly = True
        Me.c_descri02.Size = New System.Drawing.Size(149, 20)
        Me.c_descri02.TabIndex = 21
        Me.c_descri02.Text = "titolo"
        '
        'c_cotint02
        '
        Me.c_cotint02.Location = New System.Drawing.Point(163, 84)
        Me.c_cotint02.Name = "c_cotint02"
        Me.c_cotint02.ReadOnly = True
        Me.c_cotint02.Size = New System.Drawing.Size(61, 20)
        Me.c_cotint02.TabIndex = 18
        Me.c_cotint02.Text = "16777215"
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
        Me.c_descri03.Location = New System.Drawing.Point(440, 110)
        Me.c_descri03.Name = "c_descri03"
        Me.c_descri03.ReadOnly = True
        Me.c_descri03.Size = New System.Drawing.Size(149, 20)
        Me.c_descri03.TabIndex = 28
        Me.c_descri03.Text = "titolo"
        '
        'c_cotint03
        '
        Me.c_cotint03.Location = New System.Drawing.Point(163, 110)
        Me.c_cotint03.Name = "c_cotint03"
        Me.c_cotint03.ReadOnly = True
        Me.c_cotint03.Size = New System.Drawing.Size(61, 20)
        Me.c_cotint03.TabIndex = 25
        Me.c_cotint03.Text = "16777215"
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
        Me.Label6.Location = New System.Drawing.Point(172, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "colore testo"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(437, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "descrizione"
        '
        'c_cotvis03
        '
        Me.c_cotvis03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_cotvis03.Location = New System.Drawing.Point(221, 110)
        Me.c_cotvis03.Name = "c_cotvis03"
        Me.c_cotvis03.Size = New System.Drawing.Size(22, 20)
        Me.c_cotvis03.TabIndex = 33
        '
        'c_cotvis02
        '
        Me.c_cotvis02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_cotvis02.Location = New System.Drawing.Point(221, 84)
        Me.c_cotvis02.Name = "c_cotvis02"
        Me.c_cotvis02.Size = New System.Drawing.Size(22, 20)
        Me.c_cotvis02.TabIndex = 34
        '
        'c_cotvis01
        '
        Me.c_cotvis01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_cotvis01.Location = New System.Drawing.Point(221, 58)
        Me.c_cotvis01.Name = "c_cotvis01"
        Me.c_cotvis01.Size = New System.Drawing.Size(22, 20)
        Me.c_cotvis01.TabIndex = 35
        '
        'c_cotvis00
        '
        Me.c_cotvis00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_cotvis00.Location = New System.Drawing.Point(221, 32)
        Me.c_cotvis00.Name = "c_cotvis00"
        Me.c_cotvis00.Size = New System.Drawing.Size(22, 20)
        Me.c_cotvis00.TabIndex = 36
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
        Me.reimposta_c.Location = New System.Drawing.Point(507, 166)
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
        'c_copvis00
        '
        Me.c_copvis00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_copvis00.Location = New System.Drawing.Point(307, 32)
        Me.c_copvis00.Name = "c_copvis00"
        Me.c_copvis00.Size = New System.Drawing.Size(22, 20)
        Me.c_copvis00.TabIndex = 54
        '
        'c_copvis01
        '
        Me.c_copvis01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_copvis01.Location = New System.Drawing.Point(307, 58)
        Me.c_copvis01.Name = "c_copvis01"
        Me.c_copvis01.Size = New System.Drawing.Size(22, 20)
        Me.c_copvis01.TabIndex = 53
        '
        'c_copvis02
        '
        Me.c_copvis02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_copvis02.Location = New System.Drawing.Point(307, 84)
        Me.c_copvis02.Name = "c_copvis02"
        Me.c_copvis02.Size = New System.Drawing.Size(22, 20)
        Me.c_copvis02.TabIndex = 52
        '
        'c_copvis03
        '
        Me.c_copvis03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_copvis03.Location = New System.Drawing.Point(307, 110)
        Me.c_copvis03.Name = "c_copvis03"
        Me.c_copvis03.Size = New System.Drawing.Size(22, 20)
        Me.c_copvis03.TabIndex = 51
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(265, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 50
        Me.Label10.Text = "colore linee"
        '
        'c_copint03
        '
        Me.c_copint03.Location = New System.Drawing.Point(249, 110)
        Me.c_copint03.Name = "c_copint03"
        Me.c_copint03.ReadOnly = True
        Me.c_copint03.Size = New System.Drawing.Size(61, 20)
        Me.c_copint03.TabIndex = 49
        Me.c_copint03.Text = "16777215"
        '
        'c_copint02
        '
        Me.c_copint02.Location = New System.Drawing.Point(249, 84)
        Me.c_copint02.Name = "c_copint02"
        Me.c_copint02.ReadOnly = True
        Me.c_copint02.Size = New System.Drawing.Size(61, 20)
        Me.c_copint02.TabIndex = 48
        Me.c_copint02.Text = "16777215"
        '
        'c_copint01
        '
        Me.c_copint01.Location = New System.Drawing.Point(249, 58)
        Me.c_copint01.Name = "c_copint01"
        Me.c_copint01.ReadOnly = True
        Me.c_copint01.Size = New System.Drawing.Size(61, 20)
        Me.c_copint01.TabIndex = 47
        Me.c_copint01.Text = "16777215"
        '
        'c_copint00
        '
        Me.c_copint00.Location = New System.Drawing.Point(249, 32)
        Me.c_copint00.Name = "c_copint00"
        Me.c_copint00.ReadOnly = True
        Me.c_copint00.Size = New System.Drawing.Size(61, 20)
        Me.c_copint00.TabIndex = 46
        Me.c_copint00.Text = "16777215"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(332, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "dia.p."
        '
        'c_diapal03
        '
        Me.c_diapal03.Location = New System.Drawing.Point(335, 110)
        Me.c_diapal03.Name = "c_diapal03"
        Me.c_diapal03.Size = New System.Drawing.Size(29, 20)
        Me.c_diapal03.TabIndex = 58
        Me.c_diapal03.Text = "10"
        '
        'c_diapal02
        '
        Me.c_diapal02.Location = New System.Drawing.Point(335, 84)
        Me.c_diapal02.Name = "c_diapal02"
        Me.c_diapal02.Size = New System.Drawing.Size(29, 20)
        Me.c_diapal02.TabIndex = 57
        Me.c_diapal02.Text = "10"
        '
        'c_diapal01
        '
        Me.c_diapal01.Location = New System.Drawing.Point(335, 58)
        Me.c_diapal01.Name = "c_diapal01"
        Me.c_diapal01.Size = New System.Drawing.Size(29, 20)
        Me.c_diapal01.TabIndex = 56
        Me.c_diapal01.Text = "10"
        '
        'c_diapal00
        '
        Me.c_diapal00.Location = New System.Drawing.Point(335, 32)
        Me.c_diapal00.Name = "c_diapal00"
        Me.c_diapal00.Size = New System.Drawing.Size(29, 20)
        Me.c_diapal00.TabIndex = 55
        Me.c_diapal00.Text = "10"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(367, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "dist."
        '
        'c_distes03
        '
        Me.c_distes03.Location = New System.Drawing.Point(370, 110)
        Me.c_distes03.Name = "c_distes03"
        Me.c_distes03.Size = New System.Drawing.Size(29, 20)
        Me.c_distes03.TabIndex = 63
        Me.c_distes03.Text = "10"
        '
        'c_distes02
        '
        Me.c_distes02.Location = New System.Drawing.Point(370, 84)
        Me.c_distes02.Name = "c_distes02"
        Me.c_distes02.Size = New System.Drawing.Size(29, 20)
        Me.c_distes02.TabIndex = 62
        Me.c_distes02.Text = "10"
        '
        'c_distes01
        '
        Me.c_distes01.Location = New System.Drawing.Point(370, 58)
        Me.c_distes01.Name = "c_distes01"
        Me.c_distes01.Size = New System.Drawing.Size(29, 20)
        Me.c_distes01.TabIndex = 61
        Me.c_distes01.Text = "10"
        '
        'c_distes00
        '
        Me.c_distes00.Location = New System.Drawing.Point(370, 32)
        Me.c_distes00.Name = "c_distes00"
        Me.c_distes00.Size = New System.Drawing.Size(29, 20)
        Me.c_distes00.TabIndex = 60
        Me.c_distes00.Text = "10"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(402, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 69
        Me.Label13.Text = "dec."
        '
        'c_deci03
        '
        Me.c_deci03.Location = New System.Drawing.Point(405, 110)
        Me.c_deci03.Name = "c_deci03"
        Me.c_deci03.Size = New System.Drawing.Size(29, 20)
        Me.c_deci03.TabIndex = 68
        Me.c_deci03.Text = "10"
        '
        'c_deci02
        '
        Me.c_deci02.Location = New System.Drawing.Point(405, 84)
        Me.c_deci02.Name = "c_deci02"
        Me.c_deci02.Size = New System.Drawing.Size(29, 20)
        Me.c_deci02.TabIndex = 67
        Me.c_deci02.Text = "10"
        '
        'c_deci01
        '
        Me.c_deci01.Location = New System.Drawing.Point(405, 58)
        Me.c_deci01.Name = "c_deci01"
        Me.c_deci01.Size = New System.Drawing.Size(29, 20)
        Me.c_deci01.TabIndex = 66
        Me.c_deci01.Text = "10"
        '
        'c_deci00
        '
        Me.c_deci00.Location = New System.Drawing.Point(405, 32)
        Me.c_deci00.Name = "c_deci00"
        Me.c_deci00.Size = New System.Drawing.Size(29, 20)
        Me.c_deci00.TabIndex = 65
        Me.c_deci00.Text = "10"
        '
        'c_deci04
        '
        Me.c_deci04.Location = New System.Drawing.Point(405, 136)
        Me.c_deci04.Name = "c_deci04"
        Me.c_deci04.Size = New System.Drawing.Size(29, 20)
        Me.c_deci04.TabIndex = 81
        Me.c_deci04.Text = "10"
        '
        'c_distes04
        '
        Me.c_distes04.Location = New System.Drawing.Point(370, 136)
        Me.c_distes04.Name = "c_distes04"
        Me.c_distes04.Size = New System.Drawing.Size(29, 20)
        Me.c_distes04.TabIndex = 80
        Me.c_distes04.Text = "10"
        '
        'c_diapal04
        '
        Me.c_diapal04.Location = New System.Drawing.Point(335, 136)
        Me.c_diapal04.Name = "c_diapal04"
        Me.c_diapal04.Size = New System.Drawing.Size(29, 20)
        Me.c_diapal04.TabIndex = 79
        Me.c_diapal04.Text = "10"
        '
        'c_copvis04
        '
        Me.c_copvis04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_copvis04.Location = New System.Drawing.Point(307, 136)
        Me.c_copvis04.Name = "c_copvis04"
        Me.c_copvis04.Size = New System.Drawing.Size(22, 20)
        Me.c_copvis04.TabIndex = 78
        '
        'c_copint04
        '
        Me.c_copint04.Location = New System.Drawing.Point(249, 136)
        Me.c_copint04.Name = "c_copint04"
        Me.c_copint04.ReadOnly = True
        Me.c_copint04.Size = New System.Drawing.Size(61, 20)
        Me.c_copint04.TabIndex = 77
        Me.c_copint04.Text = "16777215"
        '
        'c_pct04
        '
        Me.c_pct04.Location = New System.Drawing.Point(23, 136)
        Me.c_pct04.Name = "c_pct04"
        Me.c_pct04.ReadOnly = True
        Me.c_pct04.Size = New System.Drawing.Size(18, 20)
        Me.c_pct04.TabIndex = 76
        Me.c_pct04.Text = "10"
        '
        'c_cotvis04
        '
        Me.c_cotvis04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_cotvis04.Location = New System.Drawing.Point(221, 136)
        Me.c_cotvis04.Name = "c_cotvis04"
        Me.c_cotvis04.Size = New System.Drawing.Size(22, 20)
        Me.c_cotvis04.TabIndex = 75
        '
        'c_descri04
        '
        Me.c_descri04.Location = New System.Drawing.Point(440, 136)
        Me.c_descri04.Name = "c_descri04"
        Me.c_descri04.ReadOnly = True
        Me.c_descri04.Size = New System.Drawing.Size(149, 20)
        Me.c_descri04.TabIndex = 74
        Me.c_descri04.Text = "titolo"
        '
        'c_cotint04
        '
        Me.c_cotint04.Location = New System.Drawing.Point(163, 136)
        Me.c_cotint04.Name = "c_cotint04"
        Me.c_cotint04.ReadOnly = True
        Me.c_cotint04.Size = New System.Drawing.Size(61, 20)
        Me.c_cotint04.TabIndex = 73
        Me.c_cotint04.Text = "16777215"
        '
        'c_font04
        '
        Me.c_font04.Location = New System.Drawing.Point(39, 136)
        Me.c_font04.Name = "c_font04"
        Me.c_font04.ReadOnly = True
        Me.c_font04.Size = New System.Drawing.Size(73, 20)
        Me.c_font04.TabIndex = 72
        Me.c_font04.Text = "courier new"
        '
        'c_altezza04
        '
        Me.c_altezza04.Location = New System.Drawing.Point(128, 136)
        Me.c_altezza04.Name = "c_altezza04"
        Me.c_altezza04.Size = New System.Drawing.Size(29, 20)
        Me.c_altezza04.TabIndex = 71
        Me.c_altezza04.Text = "10"
        '
        'c_indice04
        '
        Me.c_indice04.AutoSize = True
        Me.c_indice04.Location = New System.Drawing.Point(2, 139)
        Me.c_indice04.Name = "c_indice04"
        Me.c_indice04.Size = New System.Drawing.Size(13, 13)
        Me.c_indice04.TabIndex = 70
        Me.c_indice04.Text = "5"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(594, 32)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(18, 124)
        Me.VScrollBar1.TabIndex = 82
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(232, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 25)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "FORM ABBANDONATO"
        '
        'gestTipQuo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 220)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.c_deci04)
        Me.Controls.Add(Me.c_distes04)
        Me.Controls.Add(Me.c_diapal04)
        Me.Controls.Add(Me.c_copvis04)
        Me.Controls.Add(Me.c_copint04)
        Me.Controls.Add(Me.c_pct04)
        Me.Controls.Add(Me.c_cotvis04)
        Me.Controls.Add(Me.c_descri04)
        Me.Controls.Add(Me.c_cotint04)
        Me.Controls.Add(Me.c_font04)
        Me.Controls.Add(Me.c_altezza04)
        Me.Controls.Add(Me.c_indice04)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.c_deci03)
        Me.Controls.Add(Me.c_deci02)
        Me.Controls.Add(Me.c_deci01)
        Me.Controls.Add(Me.c_deci00)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.c_distes03)
        Me.Controls.Add(Me.c_distes02)
        Me.Controls.Add(Me.c_distes01)
        Me.Controls.Add(Me.c_distes00)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.c_diapal03)
        Me.Controls.Add(Me.c_diapal02)
        Me.Controls.Add(Me.c_diapal01)
        Me.Controls.Add(Me.c_diapal00)
        Me.Controls.Add(Me.c_copvis00)
        Me.Controls.Add(Me.c_copvis01)
        Me.Controls.Add(Me.c_copvis02)
        Me.Controls.Add(Me.c_copvis03)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.c_copint03)
        Me.Controls.Add(Me.c_copint02)
        Me.Controls.Add(Me.c_copint01)
        Me.Controls.Add(Me.c_copint00)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_pct03)
        Me.Controls.Add(Me.c_pct02)
        Me.Controls.Add(Me.c_pct01)
        Me.Controls.Add(Me.c_pct00)
        Me.Controls.Add(Me.reimposta_c)
        Me.Controls.Add(Me.salva_c)
        Me.Controls.Add(Me.ok_c)
        Me.Controls.Add(Me.annulla_c)
        Me.Controls.Add(Me.c_cotvis00)
        Me.Controls.Add(Me.c_cotvis01)
        Me.Controls.Add(Me.c_cotvis02)
        Me.Controls.Add(Me.c_cotvis03)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_descri03)
        Me.Controls.Add(Me.c_cotint03)
        Me.Controls.Add(Me.c_font03)
        Me.Controls.Add(Me.c_altezza03)
        Me.Controls.Add(Me.c_indice03)
        Me.Controls.Add(Me.c_descri02)
        Me.Controls.Add(Me.c_cotint02)
        Me.Controls.Add(Me.c_font02)
        Me.Controls.Add(Me.c_altezza02)
        Me.Controls.Add(Me.c_indice02)
        Me.Controls.Add(Me.c_descri01)
        Me.Controls.Add(Me.c_cotint01)
        Me.Controls.Add(Me.c_font01)
        Me.Controls.Add(Me.c_altezza01)
        Me.Controls.Add(Me.c_indice01)
        Me.Controls.Add(Me.c_descri00)
        Me.Controls.Add(Me.c_cotint00)
        Me.Controls.Add(Me.c_font00)
        Me.Controls.Add(Me.c_altezza00)
        Me.Controls.Add(Me.c_indice00)
        Me.Name = "gestTipQuo"
        Me.Text = TITOLOMSG
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_indice00 As System.Windows.Forms.Label
    Friend WithEvents c_altezza00 As System.Windows.Forms.TextBox
    Friend WithEvents c_font00 As System.Windows.Forms.TextBox
    Friend WithEvents c_cotint00 As System.Windows.Forms.TextBox
    Friend WithEvents c_descri00 As System.Windows.Forms.TextBox
    Friend WithEvents c_descri01 As System.Windows.Forms.TextBox
    Friend WithEvents c_cotint01 As System.Windows.Forms.TextBox
    Friend WithEvents c_font01 As System.Windows.Forms.TextBox
    Friend WithEvents c_altezza01 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice01 As System.Windows.Forms.Label
    Friend WithEvents c_descri02 As System.Windows.Forms.TextBox
    Friend WithEvents c_cotint02 As System.Windows.Forms.TextBox
    Friend WithEvents c_font02 As System.Windows.Forms.TextBox
    Friend WithEvents c_altezza02 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice02 As System.Windows.Forms.Label
    Friend WithEvents c_descri03 As System.Windows.Forms.TextBox
    Friend WithEvents c_cotint03 As System.Windows.Forms.TextBox
    Friend WithEvents c_font03 As System.Windows.Forms.TextBox
    Friend WithEvents c_altezza03 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice03 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_cotvis03 As System.Windows.Forms.Label
    Friend WithEvents c_cotvis02 As System.Windows.Forms.Label
    Friend WithEvents c_cotvis01 As System.Windows.Forms.Label
    Friend WithEvents c_cotvis00 As System.Windows.Forms.Label
    Friend WithEvents annulla_c As System.Windows.Forms.Button
    Friend WithEvents ok_c As System.Windows.Forms.Button
    Friend WithEvents salva_c As System.Windows.Forms.CheckBox
    Friend WithEvents reimposta_c As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_pct03 As System.Windows.Forms.TextBox
    Friend WithEvents c_pct02 As System.Windows.Forms.TextBox
    Friend WithEvents c_pct01 As System.Windows.Forms.TextBox
    Friend WithEvents c_pct00 As System.Windows.Forms.TextBox
    Friend WithEvents c_copvis00 As System.Windows.Forms.Label
    Friend WithEvents c_copvis01 As System.Windows.Forms.Label
    Friend WithEvents c_copvis02 As System.Windows.Forms.Label
    Friend WithEvents c_copvis03 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_copint03 As System.Windows.Forms.TextBox
    Friend WithEvents c_copint02 As System.Windows.Forms.TextBox
    Friend WithEvents c_copint01 As System.Windows.Forms.TextBox
    Friend WithEvents c_copint00 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents c_diapal03 As System.Windows.Forms.TextBox
    Friend WithEvents c_diapal02 As System.Windows.Forms.TextBox
    Friend WithEvents c_diapal01 As System.Windows.Forms.TextBox
    Friend WithEvents c_diapal00 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents c_distes03 As System.Windows.Forms.TextBox
    Friend WithEvents c_distes02 As System.Windows.Forms.TextBox
    Friend WithEvents c_distes01 As System.Windows.Forms.TextBox
    Friend WithEvents c_distes00 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents c_deci03 As System.Windows.Forms.TextBox
    Friend WithEvents c_deci02 As System.Windows.Forms.TextBox
    Friend WithEvents c_deci01 As System.Windows.Forms.TextBox
    Friend WithEvents c_deci00 As System.Windows.Forms.TextBox
    Friend WithEvents c_deci04 As System.Windows.Forms.TextBox
    Friend WithEvents c_distes04 As System.Windows.Forms.TextBox
    Friend WithEvents c_diapal04 As System.Windows.Forms.TextBox
    Friend WithEvents c_copvis04 As System.Windows.Forms.Label
    Friend WithEvents c_copint04 As System.Windows.Forms.TextBox
    Friend WithEvents c_pct04 As System.Windows.Forms.TextBox
    Friend WithEvents c_cotvis04 As System.Windows.Forms.Label
    Friend WithEvents c_descri04 As System.Windows.Forms.TextBox
    Friend WithEvents c_cotint04 As System.Windows.Forms.TextBox
    Friend WithEvents c_font04 As System.Windows.Forms.TextBox
    Friend WithEvents c_altezza04 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice04 As System.Windows.Forms.Label
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
