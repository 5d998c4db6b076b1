<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NA1_00_sol_modifica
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NA1_00_sol_modifica))
        Me.TB_nr_c = New System.Windows.Forms.TextBox()
        Me.TB_ty_c = New System.Windows.Forms.TextBox()
        Me.TB_tz_c = New System.Windows.Forms.TextBox()
        Me.TB_Mt_c = New System.Windows.Forms.TextBox()
        Me.TB_My_c = New System.Windows.Forms.TextBox()
        Me.TB_Mz_c = New System.Windows.Forms.TextBox()
        Me.punses_c = New System.Windows.Forms.Label()
        Me.TB_descr_c = New System.Windows.Forms.TextBox()
        Me.OK_c = New System.Windows.Forms.Button()
        Me.annulla_c = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TB_nr_c
        '
        Me.TB_nr_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_nr_c.Location = New System.Drawing.Point(5, 66)
        Me.TB_nr_c.Name = "TB_nr_c"
        Me.TB_nr_c.Size = New System.Drawing.Size(100, 22)
        Me.TB_nr_c.TabIndex = 0
        '
        'TB_ty_c
        '
        Me.TB_ty_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ty_c.Location = New System.Drawing.Point(111, 66)
        Me.TB_ty_c.Name = "TB_ty_c"
        Me.TB_ty_c.Size = New System.Drawing.Size(100, 22)
        Me.TB_ty_c.TabIndex = 1
        '
        'TB_tz_c
        '
        Me.TB_tz_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_tz_c.Location = New System.Drawing.Point(217, 66)
        Me.TB_tz_c.Name = "TB_tz_c"
        Me.TB_tz_c.Size = New System.Drawing.Size(100, 22)
        Me.TB_tz_c.TabIndex = 2
        '
        'TB_Mt_c
        '
        Me.TB_Mt_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mt_c.Location = New System.Drawing.Point(323, 66)
        Me.TB_Mt_c.Name = "TB_Mt_c"
        Me.TB_Mt_c.Size = New System.Drawing.Size(100, 22)
        Me.TB_Mt_c.TabIndex = 3
        '
        'TB_My_c
        '
        Me.TB_My_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_My_c.Location = New System.Drawing.Point(429, 66)
        Me.TB_My_c.Name = "TB_My_c"
        Me.TB_My_c.Size = New System.Drawing.Size(100, 22)
        Me.TB_My_c.TabIndex = 4
        '
        'TB_Mz_c
        '
        Me.TB_Mz_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mz_c.Location = New System.Drawing.Point(535, 66)
        Me.TB_Mz_c.Name = "TB_Mz_c"
        Me.TB_Mz_c.Size = New System.Drawing.Size(100, 22)
        Me.TB_Mz_c.TabIndex = 5
        '
        'punses_c
        '
        Me.punses_c.AutoSize = True
        Me.punses_c.BackColor = System.Drawing.Color.Transparent
        Me.punses_c.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.punses_c.Location = New System.Drawing.Point(12, 9)
        Me.punses_c.Name = "punses_c"
        Me.punses_c.Size = New System.Drawing.Size(164, 16)
        Me.punses_c.TabIndex = 6
        Me.punses_c.Text = "N° sestetto selezionato"
        '
        'TB_descr_c
        '
        Me.TB_descr_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_descr_c.Location = New System.Drawing.Point(149, 105)
        Me.TB_descr_c.Name = "TB_descr_c"
        Me.TB_descr_c.Size = New System.Drawing.Size(375, 22)
        Me.TB_descr_c.TabIndex = 7
        '
        'OK_c
        '
        Me.OK_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_c.ForeColor = System.Drawing.Color.Maroon
        Me.OK_c.Image = CType(resources.GetObject("OK_c.Image"), System.Drawing.Image)
        Me.OK_c.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OK_c.Location = New System.Drawing.Point(474, 142)
        Me.OK_c.Name = "OK_c"
        Me.OK_c.Size = New System.Drawing.Size(60, 27)
        Me.OK_c.TabIndex = 8
        Me.OK_c.Text = "Ok"
        Me.OK_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OK_c.UseVisualStyleBackColor = True
        '
        'annulla_c
        '
        Me.annulla_c.Font = New System.Drawing.Font("Maiandra GD", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.annulla_c.ForeColor = System.Drawing.Color.Maroon
        Me.annulla_c.Image = CType(resources.GetObject("annulla_c.Image"), System.Drawing.Image)
        Me.annulla_c.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.annulla_c.Location = New System.Drawing.Point(540, 142)
        Me.annulla_c.Name = "annulla_c"
        Me.annulla_c.Size = New System.Drawing.Size(90, 27)
        Me.annulla_c.TabIndex = 9
        Me.annulla_c.Text = "Annulla"
        Me.annulla_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.annulla_c.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "N"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(151, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Ty"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(257, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Tz"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(363, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Mt"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(469, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "My"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(575, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Mz"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Image = CType(resources.GetObject("Label7.Image"), System.Drawing.Image)
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(12, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 25)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Descrizione:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NA1_00_sol_modifica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(640, 201)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.annulla_c)
        Me.Controls.Add(Me.OK_c)
        Me.Controls.Add(Me.TB_descr_c)
        Me.Controls.Add(Me.punses_c)
        Me.Controls.Add(Me.TB_Mz_c)
        Me.Controls.Add(Me.TB_My_c)
        Me.Controls.Add(Me.TB_Mt_c)
        Me.Controls.Add(Me.TB_tz_c)
        Me.Controls.Add(Me.TB_ty_c)
        Me.Controls.Add(Me.TB_nr_c)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NA1_00_sol_modifica"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "AGGIUNGI o MODIFICA SOLLECITAZIONI"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TB_nr_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_ty_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_tz_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mt_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_My_c As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mz_c As System.Windows.Forms.TextBox
    Friend WithEvents punses_c As System.Windows.Forms.Label
    Friend WithEvents TB_descr_c As System.Windows.Forms.TextBox
    Friend WithEvents OK_c As System.Windows.Forms.Button
    Friend WithEvents annulla_c As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
