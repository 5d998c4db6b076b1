<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_Allegati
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_Allegati))
        Me.Pb_anteprima_all = New System.Windows.Forms.PictureBox()
        Me.Bt_salvaEchiudi = New System.Windows.Forms.Button()
        Me.Pn_elenco_all = New System.Windows.Forms.Panel()
        Me.Lb_titolo_cap = New System.Windows.Forms.Label()
        Me.Lb_descr_all = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.Pb_anteprima_all, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pn_elenco_all.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pb_anteprima_all
        '
        Me.Pb_anteprima_all.BackColor = System.Drawing.SystemColors.Window
        Me.Pb_anteprima_all.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_anteprima_all.Location = New System.Drawing.Point(407, 2)
        Me.Pb_anteprima_all.Name = "Pb_anteprima_all"
        Me.Pb_anteprima_all.Size = New System.Drawing.Size(599, 587)
        Me.Pb_anteprima_all.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pb_anteprima_all.TabIndex = 1
        Me.Pb_anteprima_all.TabStop = False
        '
        'Bt_salvaEchiudi
        '
        Me.Bt_salvaEchiudi.AutoSize = True
        Me.Bt_salvaEchiudi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_salvaEchiudi.ForeColor = System.Drawing.Color.Black
        Me.Bt_salvaEchiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_salvaEchiudi.Location = New System.Drawing.Point(886, 593)
        Me.Bt_salvaEchiudi.Name = "Bt_salvaEchiudi"
        Me.Bt_salvaEchiudi.Size = New System.Drawing.Size(111, 27)
        Me.Bt_salvaEchiudi.TabIndex = 47
        Me.Bt_salvaEchiudi.Text = "Salva e Chiudi"
        Me.Bt_salvaEchiudi.UseVisualStyleBackColor = True
        '
        'Pn_elenco_all
        '
        Me.Pn_elenco_all.BackColor = System.Drawing.Color.Linen
        Me.Pn_elenco_all.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pn_elenco_all.Controls.Add(Me.Lb_titolo_cap)
        Me.Pn_elenco_all.Location = New System.Drawing.Point(2, 2)
        Me.Pn_elenco_all.Name = "Pn_elenco_all"
        Me.Pn_elenco_all.Size = New System.Drawing.Size(402, 587)
        Me.Pn_elenco_all.TabIndex = 48
        '
        'Lb_titolo_cap
        '
        Me.Lb_titolo_cap.AutoSize = True
        Me.Lb_titolo_cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_titolo_cap.Location = New System.Drawing.Point(85, 16)
        Me.Lb_titolo_cap.Name = "Lb_titolo_cap"
        Me.Lb_titolo_cap.Size = New System.Drawing.Size(233, 20)
        Me.Lb_titolo_cap.TabIndex = 14
        Me.Lb_titolo_cap.Text = "Elenco immagini da allegare"
        '
        'Lb_descr_all
        '
        Me.Lb_descr_all.AutoSize = True
        Me.Lb_descr_all.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_descr_all.Location = New System.Drawing.Point(411, 593)
        Me.Lb_descr_all.Name = "Lb_descr_all"
        Me.Lb_descr_all.Size = New System.Drawing.Size(0, 16)
        Me.Lb_descr_all.TabIndex = 49
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(458, 597)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(18, 18)
        Me.Button1.TabIndex = 15
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'RD1_00_Allegati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1009, 631)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Lb_descr_all)
        Me.Controls.Add(Me.Pn_elenco_all)
        Me.Controls.Add(Me.Bt_salvaEchiudi)
        Me.Controls.Add(Me.Pb_anteprima_all)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "RD1_00_Allegati"
        Me.Text = "RD1_00_Allegati"
        CType(Me.Pb_anteprima_all, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pn_elenco_all.ResumeLayout(False)
        Me.Pn_elenco_all.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pb_anteprima_all As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_salvaEchiudi As System.Windows.Forms.Button
    Friend WithEvents Pn_elenco_all As System.Windows.Forms.Panel
    Friend WithEvents Lb_titolo_cap As System.Windows.Forms.Label
    Friend WithEvents Lb_descr_all As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
