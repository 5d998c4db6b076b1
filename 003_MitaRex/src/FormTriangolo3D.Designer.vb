<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTriangolo3D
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTriangolo3D))
        Me.c_bt_chi = New System.Windows.Forms.Button
        Me.c_rb1_asster = New System.Windows.Forms.RadioButton
        Me.c_rb2_canc = New System.Windows.Forms.RadioButton
        Me.c_txt_info = New System.Windows.Forms.TextBox
        Me.c_tipter = New System.Windows.Forms.ComboBox
        Me.c_rb0_info = New System.Windows.Forms.RadioButton
        Me.c_rb3_divtri = New System.Windows.Forms.RadioButton
        Me.c_rb4_divlat = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'c_bt_chi
        '
        Me.c_bt_chi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_chi.Image = CType(resources.GetObject("c_bt_chi.Image"), System.Drawing.Image)
        Me.c_bt_chi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_chi.Location = New System.Drawing.Point(197, 286)
        Me.c_bt_chi.Name = "c_bt_chi"
        Me.c_bt_chi.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_chi.TabIndex = 84
        Me.c_bt_chi.Text = "    Chiudi"
        Me.c_bt_chi.UseVisualStyleBackColor = True
        '
        'c_rb1_asster
        '
        Me.c_rb1_asster.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rb1_asster.AutoSize = True
        Me.c_rb1_asster.Location = New System.Drawing.Point(12, 142)
        Me.c_rb1_asster.Name = "c_rb1_asster"
        Me.c_rb1_asster.Size = New System.Drawing.Size(122, 17)
        Me.c_rb1_asster.TabIndex = 85
        Me.c_rb1_asster.Text = "Assegna tipo terreno"
        Me.c_rb1_asster.UseVisualStyleBackColor = True
        '
        'c_rb2_canc
        '
        Me.c_rb2_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rb2_canc.AutoSize = True
        Me.c_rb2_canc.Location = New System.Drawing.Point(12, 191)
        Me.c_rb2_canc.Name = "c_rb2_canc"
        Me.c_rb2_canc.Size = New System.Drawing.Size(101, 17)
        Me.c_rb2_canc.TabIndex = 86
        Me.c_rb2_canc.Text = "Elimina triangolo"
        Me.c_rb2_canc.UseVisualStyleBackColor = True
        '
        'c_txt_info
        '
        Me.c_txt_info.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_txt_info.Location = New System.Drawing.Point(12, 12)
        Me.c_txt_info.Multiline = True
        Me.c_txt_info.Name = "c_txt_info"
        Me.c_txt_info.ReadOnly = True
        Me.c_txt_info.Size = New System.Drawing.Size(260, 101)
        Me.c_txt_info.TabIndex = 87
        '
        'c_tipter
        '
        Me.c_tipter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tipter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_tipter.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tipter.Location = New System.Drawing.Point(12, 165)
        Me.c_tipter.Name = "c_tipter"
        Me.c_tipter.Size = New System.Drawing.Size(260, 20)
        Me.c_tipter.TabIndex = 88
        '
        'c_rb0_info
        '
        Me.c_rb0_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rb0_info.AutoSize = True
        Me.c_rb0_info.Checked = True
        Me.c_rb0_info.Location = New System.Drawing.Point(12, 119)
        Me.c_rb0_info.Name = "c_rb0_info"
        Me.c_rb0_info.Size = New System.Drawing.Size(220, 17)
        Me.c_rb0_info.TabIndex = 89
        Me.c_rb0_info.TabStop = True
        Me.c_rb0_info.Text = "Nessuna operazione (mostra informazioni)"
        Me.c_rb0_info.UseVisualStyleBackColor = True
        '
        'c_rb3_divtri
        '
        Me.c_rb3_divtri.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rb3_divtri.AutoSize = True
        Me.c_rb3_divtri.Location = New System.Drawing.Point(12, 214)
        Me.c_rb3_divtri.Name = "c_rb3_divtri"
        Me.c_rb3_divtri.Size = New System.Drawing.Size(94, 17)
        Me.c_rb3_divtri.TabIndex = 90
        Me.c_rb3_divtri.Text = "Dividi triangolo"
        Me.c_rb3_divtri.UseVisualStyleBackColor = True
        '
        'c_rb4_divlat
        '
        Me.c_rb4_divlat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_rb4_divlat.AutoSize = True
        Me.c_rb4_divlat.Location = New System.Drawing.Point(138, 214)
        Me.c_rb4_divlat.Name = "c_rb4_divlat"
        Me.c_rb4_divlat.Size = New System.Drawing.Size(67, 17)
        Me.c_rb4_divlat.TabIndex = 91
        Me.c_rb4_divlat.Text = "Dividi lato"
        Me.c_rb4_divlat.UseVisualStyleBackColor = True
        '
        'FormTriangolo3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 321)
        Me.ControlBox = False
        Me.Controls.Add(Me.c_rb4_divlat)
        Me.Controls.Add(Me.c_rb3_divtri)
        Me.Controls.Add(Me.c_rb0_info)
        Me.Controls.Add(Me.c_tipter)
        Me.Controls.Add(Me.c_txt_info)
        Me.Controls.Add(Me.c_rb2_canc)
        Me.Controls.Add(Me.c_rb1_asster)
        Me.Controls.Add(Me.c_bt_chi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTriangolo3D"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scegli triangolo 3D"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_bt_chi As System.Windows.Forms.Button
    Friend WithEvents c_rb1_asster As System.Windows.Forms.RadioButton
    Friend WithEvents c_rb2_canc As System.Windows.Forms.RadioButton
    Friend WithEvents c_txt_info As System.Windows.Forms.TextBox
    Friend WithEvents c_tipter As System.Windows.Forms.ComboBox
    Friend WithEvents c_rb0_info As System.Windows.Forms.RadioButton
    Friend WithEvents c_rb3_divtri As System.Windows.Forms.RadioButton
    Friend WithEvents c_rb4_divlat As System.Windows.Forms.RadioButton
End Class
