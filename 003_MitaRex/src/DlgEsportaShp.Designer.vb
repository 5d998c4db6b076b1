<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgEsportaShp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgEsportaShp))
        Me.c_bt_canc = New System.Windows.Forms.Button
        Me.c_bt_ok = New System.Windows.Forms.Button
        Me.c_ncene_txt = New System.Windows.Forms.Label
        Me.c_ncene = New System.Windows.Forms.TextBox
        Me.c_ncvel = New System.Windows.Forms.TextBox
        Me.c_ncvel_txt = New System.Windows.Forms.Label
        Me.c_ncasp = New System.Windows.Forms.TextBox
        Me.c_ncasp_txt = New System.Windows.Forms.Label
        Me.c_ncnmt = New System.Windows.Forms.TextBox
        Me.c_ncnmt_txt = New System.Windows.Forms.Label
        Me.c_ncnmf = New System.Windows.Forms.TextBox
        Me.c_ncnmf_txt = New System.Windows.Forms.Label
        Me.c_pftra = New System.Windows.Forms.TextBox
        Me.c_pftra_txt = New System.Windows.Forms.CheckBox
        Me.c_pftrp_txt = New System.Windows.Forms.CheckBox
        Me.c_pftrp = New System.Windows.Forms.TextBox
        Me.c_pfien_txt = New System.Windows.Forms.CheckBox
        Me.c_pfien = New System.Windows.Forms.TextBox
        Me.c_pfive_txt = New System.Windows.Forms.CheckBox
        Me.c_pfive = New System.Windows.Forms.TextBox
        Me.c_pfiap_txt = New System.Windows.Forms.CheckBox
        Me.c_pfiap = New System.Windows.Forms.TextBox
        Me.c_pfint_txt = New System.Windows.Forms.CheckBox
        Me.c_pfint = New System.Windows.Forms.TextBox
        Me.c_pfinf_txt = New System.Windows.Forms.CheckBox
        Me.c_pfinf = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(495, 350)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 14
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(414, 350)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 13
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_ncene_txt
        '
        Me.c_ncene_txt.AutoSize = True
        Me.c_ncene_txt.Location = New System.Drawing.Point(12, 20)
        Me.c_ncene_txt.Name = "c_ncene_txt"
        Me.c_ncene_txt.Size = New System.Drawing.Size(202, 13)
        Me.c_ncene_txt.TabIndex = 15
        Me.c_ncene_txt.Text = "Nome del campo per Energia (max 4 car.)"
        '
        'c_ncene
        '
        Me.c_ncene.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ncene.Location = New System.Drawing.Point(310, 17)
        Me.c_ncene.MaxLength = 4
        Me.c_ncene.Name = "c_ncene"
        Me.c_ncene.Size = New System.Drawing.Size(260, 20)
        Me.c_ncene.TabIndex = 16
        '
        'c_ncvel
        '
        Me.c_ncvel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ncvel.Location = New System.Drawing.Point(310, 43)
        Me.c_ncvel.MaxLength = 4
        Me.c_ncvel.Name = "c_ncvel"
        Me.c_ncvel.Size = New System.Drawing.Size(260, 20)
        Me.c_ncvel.TabIndex = 18
        '
        'c_ncvel_txt
        '
        Me.c_ncvel_txt.AutoSize = True
        Me.c_ncvel_txt.Location = New System.Drawing.Point(12, 46)
        Me.c_ncvel_txt.Name = "c_ncvel_txt"
        Me.c_ncvel_txt.Size = New System.Drawing.Size(204, 13)
        Me.c_ncvel_txt.TabIndex = 17
        Me.c_ncvel_txt.Text = "Nome del campo per Velocità (max 4 car.)"
        '
        'c_ncasp
        '
        Me.c_ncasp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ncasp.Location = New System.Drawing.Point(310, 69)
        Me.c_ncasp.MaxLength = 4
        Me.c_ncasp.Name = "c_ncasp"
        Me.c_ncasp.Size = New System.Drawing.Size(260, 20)
        Me.c_ncasp.TabIndex = 20
        '
        'c_ncasp_txt
        '
        Me.c_ncasp_txt.AutoSize = True
        Me.c_ncasp_txt.Location = New System.Drawing.Point(12, 72)
        Me.c_ncasp_txt.Name = "c_ncasp_txt"
        Me.c_ncasp_txt.Size = New System.Drawing.Size(245, 13)
        Me.c_ncasp_txt.TabIndex = 19
        Me.c_ncasp_txt.Text = "Nome del campo per Altezza su profilo (max 4 car.)"
        '
        'c_ncnmt
        '
        Me.c_ncnmt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ncnmt.Location = New System.Drawing.Point(310, 95)
        Me.c_ncnmt.MaxLength = 4
        Me.c_ncnmt.Name = "c_ncnmt"
        Me.c_ncnmt.Size = New System.Drawing.Size(260, 20)
        Me.c_ncnmt.TabIndex = 22
        '
        'c_ncnmt_txt
        '
        Me.c_ncnmt_txt.AutoSize = True
        Me.c_ncnmt_txt.Location = New System.Drawing.Point(12, 98)
        Me.c_ncnmt_txt.Name = "c_ncnmt_txt"
        Me.c_ncnmt_txt.Size = New System.Drawing.Size(249, 13)
        Me.c_ncnmt_txt.TabIndex = 21
        Me.c_ncnmt_txt.Text = "Nome del campo per N° massi transitati (max 4 car.)"
        '
        'c_ncnmf
        '
        Me.c_ncnmf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ncnmf.Location = New System.Drawing.Point(310, 121)
        Me.c_ncnmf.MaxLength = 4
        Me.c_ncnmf.Name = "c_ncnmf"
        Me.c_ncnmf.Size = New System.Drawing.Size(260, 20)
        Me.c_ncnmf.TabIndex = 24
        '
        'c_ncnmf_txt
        '
        Me.c_ncnmf_txt.AutoSize = True
        Me.c_ncnmf_txt.Location = New System.Drawing.Point(12, 124)
        Me.c_ncnmf_txt.Name = "c_ncnmf_txt"
        Me.c_ncnmf_txt.Size = New System.Drawing.Size(232, 13)
        Me.c_ncnmf_txt.TabIndex = 23
        Me.c_ncnmf_txt.Text = "Nome del campo per N° massi fermi (max 4 car.)"
        '
        'c_pftra
        '
        Me.c_pftra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pftra.Location = New System.Drawing.Point(310, 157)
        Me.c_pftra.MaxLength = 20
        Me.c_pftra.Name = "c_pftra"
        Me.c_pftra.Size = New System.Drawing.Size(260, 20)
        Me.c_pftra.TabIndex = 26
        '
        'c_pftra_txt
        '
        Me.c_pftra_txt.AutoSize = True
        Me.c_pftra_txt.Location = New System.Drawing.Point(12, 159)
        Me.c_pftra_txt.Name = "c_pftra_txt"
        Me.c_pftra_txt.Size = New System.Drawing.Size(147, 17)
        Me.c_pftra_txt.TabIndex = 27
        Me.c_pftra_txt.Text = "Prefisso file per Traiettorie"
        Me.c_pftra_txt.UseVisualStyleBackColor = True
        '
        'c_pftrp_txt
        '
        Me.c_pftrp_txt.AutoSize = True
        Me.c_pftrp_txt.Location = New System.Drawing.Point(12, 185)
        Me.c_pftrp_txt.Name = "c_pftrp_txt"
        Me.c_pftrp_txt.Size = New System.Drawing.Size(171, 17)
        Me.c_pftrp_txt.TabIndex = 29
        Me.c_pftrp_txt.Text = "Prefisso file per Triangoli profilo"
        Me.c_pftrp_txt.UseVisualStyleBackColor = True
        '
        'c_pftrp
        '
        Me.c_pftrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pftrp.Location = New System.Drawing.Point(310, 183)
        Me.c_pftrp.MaxLength = 20
        Me.c_pftrp.Name = "c_pftrp"
        Me.c_pftrp.Size = New System.Drawing.Size(260, 20)
        Me.c_pftrp.TabIndex = 28
        '
        'c_pfien_txt
        '
        Me.c_pfien_txt.AutoSize = True
        Me.c_pfien_txt.Location = New System.Drawing.Point(12, 211)
        Me.c_pfien_txt.Name = "c_pfien_txt"
        Me.c_pfien_txt.Size = New System.Drawing.Size(175, 17)
        Me.c_pfien_txt.TabIndex = 31
        Me.c_pfien_txt.Text = "Prefisso file per Isolinee Energia"
        Me.c_pfien_txt.UseVisualStyleBackColor = True
        '
        'c_pfien
        '
        Me.c_pfien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pfien.Location = New System.Drawing.Point(310, 209)
        Me.c_pfien.MaxLength = 20
        Me.c_pfien.Name = "c_pfien"
        Me.c_pfien.Size = New System.Drawing.Size(260, 20)
        Me.c_pfien.TabIndex = 30
        '
        'c_pfive_txt
        '
        Me.c_pfive_txt.AutoSize = True
        Me.c_pfive_txt.Location = New System.Drawing.Point(12, 237)
        Me.c_pfive_txt.Name = "c_pfive_txt"
        Me.c_pfive_txt.Size = New System.Drawing.Size(177, 17)
        Me.c_pfive_txt.TabIndex = 33
        Me.c_pfive_txt.Text = "Prefisso file per Isolinee Velocità"
        Me.c_pfive_txt.UseVisualStyleBackColor = True
        '
        'c_pfive
        '
        Me.c_pfive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pfive.Location = New System.Drawing.Point(310, 235)
        Me.c_pfive.MaxLength = 20
        Me.c_pfive.Name = "c_pfive"
        Me.c_pfive.Size = New System.Drawing.Size(260, 20)
        Me.c_pfive.TabIndex = 32
        '
        'c_pfiap_txt
        '
        Me.c_pfiap_txt.AutoSize = True
        Me.c_pfiap_txt.Location = New System.Drawing.Point(12, 263)
        Me.c_pfiap_txt.Name = "c_pfiap_txt"
        Me.c_pfiap_txt.Size = New System.Drawing.Size(218, 17)
        Me.c_pfiap_txt.TabIndex = 35
        Me.c_pfiap_txt.Text = "Prefisso file per Isolinee Altezza su profilo"
        Me.c_pfiap_txt.UseVisualStyleBackColor = True
        '
        'c_pfiap
        '
        Me.c_pfiap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pfiap.Location = New System.Drawing.Point(310, 261)
        Me.c_pfiap.MaxLength = 20
        Me.c_pfiap.Name = "c_pfiap"
        Me.c_pfiap.Size = New System.Drawing.Size(260, 20)
        Me.c_pfiap.TabIndex = 34
        '
        'c_pfint_txt
        '
        Me.c_pfint_txt.AutoSize = True
        Me.c_pfint_txt.Location = New System.Drawing.Point(12, 289)
        Me.c_pfint_txt.Name = "c_pfint_txt"
        Me.c_pfint_txt.Size = New System.Drawing.Size(183, 17)
        Me.c_pfint_txt.TabIndex = 37
        Me.c_pfint_txt.Text = "Prefisso file per N° massi transitati"
        Me.c_pfint_txt.UseVisualStyleBackColor = True
        '
        'c_pfint
        '
        Me.c_pfint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pfint.Location = New System.Drawing.Point(310, 287)
        Me.c_pfint.MaxLength = 20
        Me.c_pfint.Name = "c_pfint"
        Me.c_pfint.Size = New System.Drawing.Size(260, 20)
        Me.c_pfint.TabIndex = 36
        '
        'c_pfinf_txt
        '
        Me.c_pfinf_txt.AutoSize = True
        Me.c_pfinf_txt.Location = New System.Drawing.Point(12, 315)
        Me.c_pfinf_txt.Name = "c_pfinf_txt"
        Me.c_pfinf_txt.Size = New System.Drawing.Size(166, 17)
        Me.c_pfinf_txt.TabIndex = 39
        Me.c_pfinf_txt.Text = "Prefisso file per N° massi fermi"
        Me.c_pfinf_txt.UseVisualStyleBackColor = True
        '
        'c_pfinf
        '
        Me.c_pfinf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pfinf.Location = New System.Drawing.Point(310, 313)
        Me.c_pfinf.MaxLength = 20
        Me.c_pfinf.Name = "c_pfinf"
        Me.c_pfinf.Size = New System.Drawing.Size(260, 20)
        Me.c_pfinf.TabIndex = 38
        '
        'DlgEsportaShp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 385)
        Me.Controls.Add(Me.c_pfinf_txt)
        Me.Controls.Add(Me.c_pfinf)
        Me.Controls.Add(Me.c_pfint_txt)
        Me.Controls.Add(Me.c_pfint)
        Me.Controls.Add(Me.c_pfiap_txt)
        Me.Controls.Add(Me.c_pfiap)
        Me.Controls.Add(Me.c_pfive_txt)
        Me.Controls.Add(Me.c_pfive)
        Me.Controls.Add(Me.c_pfien_txt)
        Me.Controls.Add(Me.c_pfien)
        Me.Controls.Add(Me.c_pftrp_txt)
        Me.Controls.Add(Me.c_pftrp)
        Me.Controls.Add(Me.c_pftra_txt)
        Me.Controls.Add(Me.c_pftra)
        Me.Controls.Add(Me.c_ncnmf)
        Me.Controls.Add(Me.c_ncnmf_txt)
        Me.Controls.Add(Me.c_ncnmt)
        Me.Controls.Add(Me.c_ncnmt_txt)
        Me.Controls.Add(Me.c_ncasp)
        Me.Controls.Add(Me.c_ncasp_txt)
        Me.Controls.Add(Me.c_ncvel)
        Me.Controls.Add(Me.c_ncvel_txt)
        Me.Controls.Add(Me.c_ncene)
        Me.Controls.Add(Me.c_ncene_txt)
        Me.Controls.Add(Me.c_bt_canc)
        Me.Controls.Add(Me.c_bt_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgEsportaShp"
        Me.ShowInTaskbar = False
        Me.Text = "Esporta Shapefile"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_bt_canc As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_ncene_txt As System.Windows.Forms.Label
    Friend WithEvents c_ncene As System.Windows.Forms.TextBox
    Friend WithEvents c_ncvel As System.Windows.Forms.TextBox
    Friend WithEvents c_ncvel_txt As System.Windows.Forms.Label
    Friend WithEvents c_ncasp As System.Windows.Forms.TextBox
    Friend WithEvents c_ncasp_txt As System.Windows.Forms.Label
    Friend WithEvents c_ncnmt As System.Windows.Forms.TextBox
    Friend WithEvents c_ncnmt_txt As System.Windows.Forms.Label
    Friend WithEvents c_ncnmf As System.Windows.Forms.TextBox
    Friend WithEvents c_ncnmf_txt As System.Windows.Forms.Label
    Friend WithEvents c_pftra As System.Windows.Forms.TextBox
    Friend WithEvents c_pftra_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pftrp_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pftrp As System.Windows.Forms.TextBox
    Friend WithEvents c_pfien_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pfien As System.Windows.Forms.TextBox
    Friend WithEvents c_pfive_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pfive As System.Windows.Forms.TextBox
    Friend WithEvents c_pfiap_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pfiap As System.Windows.Forms.TextBox
    Friend WithEvents c_pfint_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pfint As System.Windows.Forms.TextBox
    Friend WithEvents c_pfinf_txt As System.Windows.Forms.CheckBox
    Friend WithEvents c_pfinf As System.Windows.Forms.TextBox
End Class
