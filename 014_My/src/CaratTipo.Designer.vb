<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CaratTipo
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.c_indice00 = New System.Windows.Forms.Label()
        Me.c_font00 = New System.Windows.Forms.TextBox()
        Me.c_font01 = New System.Windows.Forms.TextBox()
        Me.c_indice01 = New System.Windows.Forms.Label()
        Me.c_font02 = New System.Windows.Forms.TextBox()
        Me.c_indice02 = New System.Windows.Forms.Label()
        Me.c_font03 = New System.Windows.Forms.TextBox()
        Me.c_indice03 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_dxo03 = New System.Windows.Forms.TextBox()
        Me.c_dxo02 = New System.Windows.Forms.TextBox()
        Me.c_dxo01 = New System.Windows.Forms.TextBox()
        Me.c_dxo00 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_dyo03 = New System.Windows.Forms.TextBox()
        Me.c_dyo02 = New System.Windows.Forms.TextBox()
        Me.c_dyo01 = New System.Windows.Forms.TextBox()
        Me.c_dyo00 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_ric03 = New System.Windows.Forms.TextBox()
        Me.c_ric02 = New System.Windows.Forms.TextBox()
        Me.c_ric01 = New System.Windows.Forms.TextBox()
        Me.c_ric00 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_dxc03 = New System.Windows.Forms.TextBox()
        Me.c_dxc02 = New System.Windows.Forms.TextBox()
        Me.c_dxc01 = New System.Windows.Forms.TextBox()
        Me.c_dxc00 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c_rac03 = New System.Windows.Forms.TextBox()
        Me.c_rac02 = New System.Windows.Forms.TextBox()
        Me.c_rac01 = New System.Windows.Forms.TextBox()
        Me.c_rac00 = New System.Windows.Forms.TextBox()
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
        'c_font00
        '
        Me.c_font00.Location = New System.Drawing.Point(21, 32)
        Me.c_font00.Name = "c_font00"
        Me.c_font00.ReadOnly = True
        Me.c_font00.Size = New System.Drawing.Size(73, 20)
        Me.c_font00.TabIndex = 3
        Me.c_font00.Text = "courier new"
        '
        'c_font01
        '
        Me.c_font01.Location = New System.Drawing.Point(21, 58)
        Me.c_font01.Name = "c_font01"
        Me.c_font01.ReadOnly = True
        Me.c_font01.Size = New System.Drawing.Size(73, 20)
        Me.c_font01.TabIndex = 10
        Me.c_font01.Text = "courier new"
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
        'c_font02
        '
        Me.c_font02.Location = New System.Drawing.Point(21, 84)
        Me.c_font02.Name = "c_font02"
        Me.c_font02.ReadOnly = True
        Me.c_font02.Size = New System.Drawing.Size(73, 20)
        Me.c_font02.TabIndex = 17
        Me.c_font02.Text = "courier new"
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
        'c_font03
        '
        Me.c_font03.Location = New System.Drawing.Point(21, 110)
        Me.c_font03.Name = "c_font03"
        Me.c_font03.ReadOnly = True
        Me.c_font03.Size = New System.Drawing.Size(73, 20)
        Me.c_font03.TabIndex = 24
        Me.c_font03.Text = "courier new"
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
        Me.Label4.Location = New System.Drawing.Point(38, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "nome"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(99, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Dx O"
        '
        'c_dxo03
        '
        Me.c_dxo03.Location = New System.Drawing.Point(100, 110)
        Me.c_dxo03.Name = "c_dxo03"
        Me.c_dxo03.ReadOnly = True
        Me.c_dxo03.Size = New System.Drawing.Size(29, 20)
        Me.c_dxo03.TabIndex = 46
        Me.c_dxo03.Text = "10"
        '
        'c_dxo02
        '
        Me.c_dxo02.Location = New System.Drawing.Point(100, 84)
        Me.c_dxo02.Name = "c_dxo02"
        Me.c_dxo02.ReadOnly = True
        Me.c_dxo02.Size = New System.Drawing.Size(29, 20)
        Me.c_dxo02.TabIndex = 45
        Me.c_dxo02.Text = "10"
        '
        'c_dxo01
        '
        Me.c_dxo01.Location = New System.Drawing.Point(100, 58)
        Me.c_dxo01.Name = "c_dxo01"
        Me.c_dxo01.ReadOnly = True
        Me.c_dxo01.Size = New System.Drawing.Size(29, 20)
        Me.c_dxo01.TabIndex = 44
        Me.c_dxo01.Text = "10"
        '
        'c_dxo00
        '
        Me.c_dxo00.Location = New System.Drawing.Point(100, 32)
        Me.c_dxo00.Name = "c_dxo00"
        Me.c_dxo00.ReadOnly = True
        Me.c_dxo00.Size = New System.Drawing.Size(29, 20)
        Me.c_dxo00.TabIndex = 43
        Me.c_dxo00.Text = "10"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(134, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Dy O"
        '
        'c_dyo03
        '
        Me.c_dyo03.Location = New System.Drawing.Point(135, 110)
        Me.c_dyo03.Name = "c_dyo03"
        Me.c_dyo03.ReadOnly = True
        Me.c_dyo03.Size = New System.Drawing.Size(29, 20)
        Me.c_dyo03.TabIndex = 51
        Me.c_dyo03.Text = "10"
        '
        'c_dyo02
        '
        Me.c_dyo02.Location = New System.Drawing.Point(135, 84)
        Me.c_dyo02.Name = "c_dyo02"
        Me.c_dyo02.ReadOnly = True
        Me.c_dyo02.Size = New System.Drawing.Size(29, 20)
        Me.c_dyo02.TabIndex = 50
        Me.c_dyo02.Text = "10"
        '
        'c_dyo01
        '
        Me.c_dyo01.Location = New System.Drawing.Point(135, 58)
        Me.c_dyo01.Name = "c_dyo01"
        Me.c_dyo01.ReadOnly = True
        Me.c_dyo01.Size = New System.Drawing.Size(29, 20)
        Me.c_dyo01.TabIndex = 49
        Me.c_dyo01.Text = "10"
        '
        'c_dyo00
        '
        Me.c_dyo00.Location = New System.Drawing.Point(135, 32)
        Me.c_dyo00.Name = "c_dyo00"
        Me.c_dyo00.ReadOnly = True
        Me.c_dyo00.Size = New System.Drawing.Size(29, 20)
        Me.c_dyo00.TabIndex = 48
        Me.c_dyo00.Text = "10"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(204, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Ri.A"
        '
        'c_ric03
        '
        Me.c_ric03.Location = New System.Drawing.Point(205, 110)
        Me.c_ric03.Name = "c_ric03"
        Me.c_ric03.ReadOnly = True
        Me.c_ric03.Size = New System.Drawing.Size(29, 20)
        Me.c_ric03.TabIndex = 61
        Me.c_ric03.Text = "10"
        '
        'c_ric02
        '
        Me.c_ric02.Location = New System.Drawing.Point(205, 84)
        Me.c_ric02.Name = "c_ric02"
        Me.c_ric02.ReadOnly = True
        Me.c_ric02.Size = New System.Drawing.Size(29, 20)
        Me.c_ric02.TabIndex = 60
        Me.c_ric02.Text = "10"
        '
        'c_ric01
        '
        Me.c_ric01.Location = New System.Drawing.Point(205, 58)
        Me.c_ric01.Name = "c_ric01"
        Me.c_ric01.ReadOnly = True
        Me.c_ric01.Size = New System.Drawing.Size(29, 20)
        Me.c_ric01.TabIndex = 59
        Me.c_ric01.Text = "10"
        '
        'c_ric00
        '
        Me.c_ric00.Location = New System.Drawing.Point(205, 32)
        Me.c_ric00.Name = "c_ric00"
        Me.c_ric00.ReadOnly = True
        Me.c_ric00.Size = New System.Drawing.Size(29, 20)
        Me.c_ric00.TabIndex = 58
        Me.c_ric00.Text = "10"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(169, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 57
        Me.Label9.Text = "Dx C"
        '
        'c_dxc03
        '
        Me.c_dxc03.Location = New System.Drawing.Point(170, 110)
        Me.c_dxc03.Name = "c_dxc03"
        Me.c_dxc03.ReadOnly = True
        Me.c_dxc03.Size = New System.Drawing.Size(29, 20)
        Me.c_dxc03.TabIndex = 56
        Me.c_dxc03.Text = "10"
        '
        'c_dxc02
        '
        Me.c_dxc02.Location = New System.Drawing.Point(170, 84)
        Me.c_dxc02.Name = "c_dxc02"
        Me.c_dxc02.ReadOnly = True
        Me.c_dxc02.Size = New System.Drawing.Size(29, 20)
        Me.c_dxc02.TabIndex = 55
        Me.c_dxc02.Text = "10"
        '
        'c_dxc01
        '
        Me.c_dxc01.Location = New System.Drawing.Point(170, 58)
        Me.c_dxc01.Name = "c_dxc01"
        Me.c_dxc01.ReadOnly = True
        Me.c_dxc01.Size = New System.Drawing.Size(29, 20)
        Me.c_dxc01.TabIndex = 54
        Me.c_dxc01.Text = "10"
        '
        'c_dxc00
        '
        Me.c_dxc00.Location = New System.Drawing.Point(170, 32)
        Me.c_dxc00.Name = "c_dxc00"
        Me.c_dxc00.ReadOnly = True
        Me.c_dxc00.Size = New System.Drawing.Size(29, 20)
        Me.c_dxc00.TabIndex = 53
        Me.c_dxc00.Text = "10"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(239, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 67
        Me.Label10.Text = "Ra.C"
        '
        'c_rac03
        '
        Me.c_rac03.Location = New System.Drawing.Point(240, 110)
        Me.c_rac03.Name = "c_rac03"
        Me.c_rac03.ReadOnly = True
        Me.c_rac03.Size = New System.Drawing.Size(29, 20)
        Me.c_rac03.TabIndex = 66
        Me.c_rac03.Text = "10"
        '
        'c_rac02
        '
        Me.c_rac02.Location = New System.Drawing.Point(240, 84)
        Me.c_rac02.Name = "c_rac02"
        Me.c_rac02.ReadOnly = True
        Me.c_rac02.Size = New System.Drawing.Size(29, 20)
        Me.c_rac02.TabIndex = 65
        Me.c_rac02.Text = "10"
        '
        'c_rac01
        '
        Me.c_rac01.Location = New System.Drawing.Point(240, 58)
        Me.c_rac01.Name = "c_rac01"
        Me.c_rac01.ReadOnly = True
        Me.c_rac01.Size = New System.Drawing.Size(29, 20)
        Me.c_rac01.TabIndex = 64
        Me.c_rac01.Text = "10"
        '
        'c_rac00
        '
        Me.c_rac00.Location = New System.Drawing.Point(240, 32)
        Me.c_rac00.Name = "c_rac00"
        Me.c_rac00.ReadOnly = True
        Me.c_rac00.Size = New System.Drawing.Size(29, 20)
        Me.c_rac00.TabIndex = 63
        Me.c_rac00.Text = "10"
        '
        'CaratTipo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 139)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.c_rac03)
        Me.Controls.Add(Me.c_rac02)
        Me.Controls.Add(Me.c_rac01)
        Me.Controls.Add(Me.c_rac00)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.c_ric03)
        Me.Controls.Add(Me.c_ric02)
        Me.Controls.Add(Me.c_ric01)
        Me.Controls.Add(Me.c_ric00)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.c_dxc03)
        Me.Controls.Add(Me.c_dxc02)
        Me.Controls.Add(Me.c_dxc01)
        Me.Controls.Add(Me.c_dxc00)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.c_dyo03)
        Me.Controls.Add(Me.c_dyo02)
        Me.Controls.Add(Me.c_dyo01)
        Me.Controls.Add(Me.c_dyo00)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.c_dxo03)
        Me.Controls.Add(Me.c_dxo02)
        Me.Controls.Add(Me.c_dxo01)
        Me.Controls.Add(Me.c_dxo00)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_font03)
        Me.Controls.Add(Me.c_indice03)
        Me.Controls.Add(Me.c_font02)
        Me.Controls.Add(Me.c_indice02)
        Me.Controls.Add(Me.c_font01)
        Me.Controls.Add(Me.c_indice01)
        Me.Controls.Add(Me.c_font00)
        Me.Controls.Add(Me.c_indice00)
        Me.Name = "CaratTipo"
        Me.Text = "Parametri caratteri-tipo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_indice00 As System.Windows.Forms.Label
    Friend WithEvents c_font00 As System.Windows.Forms.TextBox
    Friend WithEvents c_font01 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice01 As System.Windows.Forms.Label
    Friend WithEvents c_font02 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice02 As System.Windows.Forms.Label
    Friend WithEvents c_font03 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice03 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_dxo03 As System.Windows.Forms.TextBox
    Friend WithEvents c_dxo02 As System.Windows.Forms.TextBox
    Friend WithEvents c_dxo01 As System.Windows.Forms.TextBox
    Friend WithEvents c_dxo00 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_dyo03 As System.Windows.Forms.TextBox
    Friend WithEvents c_dyo02 As System.Windows.Forms.TextBox
    Friend WithEvents c_dyo01 As System.Windows.Forms.TextBox
    Friend WithEvents c_dyo00 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_ric03 As System.Windows.Forms.TextBox
    Friend WithEvents c_ric02 As System.Windows.Forms.TextBox
    Friend WithEvents c_ric01 As System.Windows.Forms.TextBox
    Friend WithEvents c_ric00 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_dxc03 As System.Windows.Forms.TextBox
    Friend WithEvents c_dxc02 As System.Windows.Forms.TextBox
    Friend WithEvents c_dxc01 As System.Windows.Forms.TextBox
    Friend WithEvents c_dxc00 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_rac03 As System.Windows.Forms.TextBox
    Friend WithEvents c_rac02 As System.Windows.Forms.TextBox
    Friend WithEvents c_rac01 As System.Windows.Forms.TextBox
    Friend WithEvents c_rac00 As System.Windows.Forms.TextBox

End Class
