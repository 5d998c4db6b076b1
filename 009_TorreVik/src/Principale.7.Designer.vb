Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        '
        'cb_ris_pal_tag_fs
        '
        Me.cb_ris_pal_tag_fs.Size = New System.Drawing.Size(36, 18)
        Me.cb_ris_pal_tag_fs.TabIndex = 234
        Me.cb_ris_pal_tag_fs.Text = "fs"
        Me.ToolTip1.SetToolTip(Me.cb_ris_pal_tag_fs, "fattori di sicurezza sui pali (taglio)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.cb_ris_pal_tag_fs.UseVisualStyleBackColor = False
        '
        'cb_ris_pal_M
        '
        Me.cb_ris_pal_M.AutoSize = True
        Me.cb_ris_pal_M.BackColor = System.Drawing.Color.MediumOrchid
        Me.cb_ris_pal_M.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_pal_M.ForeColor = System.Drawing.Color.White
        Me.cb_ris_pal_M.Location = New System.Drawing.Point(166, 69)
        Me.cb_ris_pal_M.Name = "cb_ris_pal_M"
        Me.cb_ris_pal_M.Size = New System.Drawing.Size(34, 18)
        Me.cb_ris_pal_M.TabIndex = 231
        Me.cb_ris_pal_M.Text = "M"
        Me.ToolTip1.SetToolTip(Me.cb_ris_pal_M, "momenti sui pali")
        Me.cb_ris_pal_M.UseVisualStyleBackColor = False
        '
        'cb_ris_pal_T
        '
        Me.cb_ris_pal_T.AutoSize = True
        Me.cb_ris_pal_T.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cb_ris_pal_T.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_pal_T.ForeColor = System.Drawing.Color.White
        Me.cb_ris_pal_T.Location = New System.Drawing.Point(136, 69)
        Me.cb_ris_pal_T.Name = "cb_ris_pal_T"
        Me.cb_ris_pal_T.Size = New System.Drawing.Size(32, 18)
        Me.cb_ris_pal_T.TabIndex = 232
        Me.cb_ris_pal_T.Text = "T"
        Me.ToolTip1.SetToolTip(Me.cb_ris_pal_T, "taglio sui pali")
        Me.cb_ris_pal_T.UseVisualStyleBackColor = False
        '
        'cb_ris_tens
        '
        Me.cb_ris_tens.AutoSize = True
        Me.cb_ris_tens.BackColor = System.Drawing.Color.DarkGray
        Me.cb_ris_tens.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_tens.Location = New System.Drawing.Point(253, 89)
        Me.cb_ris_tens.Name = "cb_ris_tens"
        Me.cb_ris_tens.Size = New System.Drawing.Size(52, 18)
        Me.cb_ris_tens.TabIndex = 230
        Me.cb_ris_tens.Text = "Tens."
        Me.ToolTip1.SetToolTip(Me.cb_ris_tens, "tensioni")
        Me.cb_ris_tens.UseVisualStyleBackColor = False
        '
        'cb_ris_aliCAP
        '
        Me.cb_ris_aliCAP.AutoSize = True
        Me.cb_ris_aliCAP.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.cb_ris_aliCAP.Checked = True
        Me.cb_ris_aliCAP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_aliCAP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_aliCAP.Location = New System.Drawing.Point(217, 89)
        Me.cb_ris_aliCAP.Name = "cb_ris_aliCAP"
        Me.cb_ris_aliCAP.Size = New System.Drawing.Size(36, 18)
        Me.cb_ris_aliCAP.TabIndex = 229
        Me.cb_ris_aliCAP.Text = "ali"
        Me.ToolTip1.SetToolTip(Me.cb_ris_aliCAP, "verifiche ali pannelli")
        Me.cb_ris_aliCAP.UseVisualStyleBackColor = False
        '
        'cb_ris_CAP
        '
        Me.cb_ris_CAP.AutoSize = True
        Me.cb_ris_CAP.BackColor = System.Drawing.Color.LightGreen
        Me.cb_ris_CAP.Checked = True
        Me.cb_ris_CAP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_CAP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_CAP.ForeColor = System.Drawing.Color.Black
        Me.cb_ris_CAP.Location = New System.Drawing.Point(268, 26)
        Me.cb_ris_CAP.Name = "cb_ris_CAP"
        Me.cb_ris_CAP.Size = New System.Drawing.Size(32, 46)
        Me.cb_ris_CAP.TabIndex = 218
        Me.cb_ris_CAP.Text = "g" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "o"
        Me.ToolTip1.SetToolTip(Me.cb_ris_CAP, "verifiche geotecniche")
        Me.cb_ris_CAP.UseVisualStyleBackColor = False
        '
        'cb_ris_dente
        '
        Me.cb_ris_dente.AutoSize = True
        Me.cb_ris_dente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cb_ris_dente.Checked = True
        Me.cb_ris_dente.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_dente.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_dente.Location = New System.Drawing.Point(175, 89)
        Me.cb_ris_dente.Name = "cb_ris_dente"
        Me.cb_ris_dente.Size = New System.Drawing.Size(42, 18)
        Me.cb_ris_dente.TabIndex = 226
        Me.cb_ris_dente.Text = "Dnt"
        Me.ToolTip1.SetToolTip(Me.cb_ris_dente, "verifica Dente")
        Me.cb_ris_dente.UseVisualStyleBackColor = False
        '
        'cb_ris_fnd_mom_fs
        '
        Me.cb_ris_fnd_mom_fs.AutoSize = True
        Me.cb_ris_fnd_mom_fs.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_ris_fnd_mom_fs.Checked = True
        Me.cb_ris_fnd_mom_fs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_fnd_mom_fs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_fnd_mom_fs.ForeColor = System.Drawing.Color.Black
        Me.cb_ris_fnd_mom_fs.Location = New System.Drawing.Point(232, 49)
        Me.cb_ris_fnd_mom_fs.Name = "cb_ris_fnd_mom_fs"
        Me.cb_ris_fnd_mom_fs.Size = New System.Drawing.Size(36, 18)
        Me.cb_ris_fnd_mom_fs.TabIndex = 224
        Me.cb_ris_fnd_mom_fs.Text = "fs"
        Me.ToolTip1.SetToolTip(Me.cb_ris_fnd_mom_fs, "fattori di sicurezza sulla fondazione (flessione)")
        Me.cb_ris_fnd_mom_fs.UseVisualStyleBackColor = False
        '
        'cb_ris_casi
        '
        Me.cb_ris_casi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_ris_casi.FormattingEnabled = True
        Me.cb_ris_casi.Location = New System.Drawing.Point(113, 1)
        Me.cb_ris_casi.Name = "cb_ris_casi"
        Me.cb_ris_casi.Size = New System.Drawing.Size(188, 22)
        Me.cb_ris_casi.TabIndex = 203
        '
        'cb_ris_pal
        '
        Me.cb_ris_pal.AutoSize = True
        Me.cb_ris_pal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cb_ris_pal.Checked = True
        Me.cb_ris_pal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_pal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_pal.Location = New System.Drawing.Point(133, 89)
        Me.cb_ris_pal.Name = "cb_ris_pal"
        Me.cb_ris_pal.Size = New System.Drawing.Size(42, 18)
        Me.cb_ris_pal.TabIndex = 222
        Me.cb_ris_pal.Text = "Pali"
        Me.ToolTip1.SetToolTip(Me.cb_ris_pal, "sollecitazioni pali")
        Me.cb_ris_pal.UseVisualStyleBackColor = False
        '
        'cb_ris_tir_mod
        '
        Me.cb_ris_tir_mod.AutoSize = True
        Me.cb_ris_tir_mod.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cb_ris_tir_mod.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb_ris_tir_mod.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cb_ris_tir_mod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_tir_mod.Location = New System.Drawing.Point(44, 89)
        Me.cb_ris_tir_mod.Name = "cb_ris_tir_mod"
        Me.cb_ris_tir_mod.Size = New System.Drawing.Size(38, 18)
        Me.cb_ris_tir_mod.TabIndex = 221
        Me.cb_ris_tir_mod.Text = "/ m"
        Me.ToolTip1.SetToolTip(Me.cb_ris_tir_mod, "verifica tiranti a modulo di profondità")
        Me.cb_ris_tir_mod.UseVisualStyleBackColor = False
        '
        'cb_ris_vin
        '
        Me.cb_ris_vin.AutoSize = True
        Me.cb_ris_vin.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_ris_vin.Checked = True
        Me.cb_ris_vin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_vin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_vin.Location = New System.Drawing.Point(82, 89)
        Me.cb_ris_vin.Name = "cb_ris_vin"
        Me.cb_ris_vin.Size = New System.Drawing.Size(51, 18)
        Me.cb_ris_vin.TabIndex = 220
        Me.cb_ris_vin.Text = "Vinc."
        Me.ToolTip1.SetToolTip(Me.cb_ris_vin, "sollecitazioni su vincolo")
        Me.cb_ris_vin.UseVisualStyleBackColor = False
        '
        'cb_ris_tir
        '
        Me.cb_ris_tir.AutoSize = True
        Me.cb_ris_tir.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cb_ris_tir.Checked = True
        Me.cb_ris_tir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_tir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_tir.Location = New System.Drawing.Point(3, 89)
        Me.cb_ris_tir.Name = "cb_ris_tir"
        Me.cb_ris_tir.Size = New System.Drawing.Size(40, 18)
        Me.cb_ris_tir.TabIndex = 219
        Me.cb_ris_tir.Text = "Tir."
        Me.ToolTip1.SetToolTip(Me.cb_ris_tir, "verifica tiranti")
        Me.cb_ris_tir.UseVisualStyleBackColor = False
        '
        'cb_ris_assi
        '
        Me.cb_ris_assi.AutoSize = True
        Me.cb_ris_assi.Checked = True
        Me.cb_ris_assi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_assi.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_assi.Location = New System.Drawing.Point(6, 14)
        Me.cb_ris_assi.Name = "cb_ris_assi"
        Me.cb_ris_assi.Size = New System.Drawing.Size(41, 16)
        Me.cb_ris_assi.TabIndex = 217
        Me.cb_ris_assi.Text = "assi"
        Me.cb_ris_assi.UseVisualStyleBackColor = True
        '
        'cb_RIS
        '
        Me.cb_RIS.AutoSize = True
        Me.cb_RIS.Checked = True
        Me.cb_RIS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_RIS.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_RIS.Location = New System.Drawing.Point(6, 0)
        Me.cb_RIS.Name = "cb_RIS"
        Me.cb_RIS.Size = New System.Drawing.Size(64, 16)
        Me.cb_RIS.TabIndex = 190
        Me.cb_RIS.Text = "Visualizza"
        Me.cb_RIS.UseVisualStyleBackColor = True
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label239.Location = New System.Drawing.Point(4, 31)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(28, 15)
        Me.Label239.TabIndex = 205
        Me.Label239.Text = " Elv."
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label240.Location = New System.Drawing.Point(3, 47)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(34, 15)
        Me.Label240.TabIndex = 206
        Me.Label240.Text = " Fnd."
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label223.Location = New System.Drawing.Point(73, 5)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(38, 14)
        Me.Label223.TabIndex = 204
        Me.Label223.Text = "Caso :"
        Me.Label223.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cb_ris_elv_mom_fs
        '
        Me.cb_ris_elv_mom_fs.AutoSize = True
        Me.cb_ris_elv_mom_fs.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cb_ris_elv_mom_fs.Checked = True
        Me.cb_ris_elv_mom_fs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_elv_mom_fs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_elv_mom_fs.ForeColor = System.Drawing.Color.Black
        Me.cb_ris_elv_mom_fs.Location = New System.Drawing.Point(233, 29)
        Me.cb_ris_elv_mom_fs.Name = "cb_ris_elv_mom_fs"
        Me.cb_ris_elv_mom_fs.Size = New System.Drawing.Size(36, 18)
        Me.cb_ris_elv_mom_fs.TabIndex = 223
        Me.cb_ris_elv_mom_fs.Text = "fs"
        Me.ToolTip1.SetToolTip(Me.cb_ris_elv_mom_fs, "fattori di sicurezza sul fusto (flessione)")
        Me.cb_ris_elv_mom_fs.UseVisualStyleBackColor = False
        '
        'cb_ris_elv_tag_fs
        '
        Me.cb_ris_elv_tag_fs.AutoSize = True
        Me.cb_ris_elv_tag_fs.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cb_ris_elv_tag_fs.Checked = True
        Me.cb_ris_elv_tag_fs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_elv_tag_fs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_elv_tag_fs.ForeColor = System.Drawing.Color.Black
        Me.cb_ris_elv_tag_fs.Location = New System.Drawing.Point(199, 29)
        Me.cb_ris_elv_tag_fs.Name = "cb_ris_elv_tag_fs"
        Me.cb_ris_elv_tag_fs.Size = New System.Drawing.Size(36, 18)
        Me.cb_ris_elv_tag_fs.TabIndex = 227
        Me.cb_ris_elv_tag_fs.Text = "fs"
        Me.ToolTip1.SetToolTip(Me.cb_ris_elv_tag_fs, "fattori di sicurezza sul fusto (taglio)")
        Me.cb_ris_elv_tag_fs.UseVisualStyleBackColor = False
        '
        'cb_ris_fnd_tag_fs
        '
        Me.cb_ris_fnd_tag_fs.AutoSize = True
        Me.cb_ris_fnd_tag_fs.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cb_ris_fnd_tag_fs.Checked = True
        Me.cb_ris_fnd_tag_fs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_fnd_tag_fs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_fnd_tag_fs.ForeColor = System.Drawing.Color.Black
        Me.cb_ris_fnd_tag_fs.Location = New System.Drawing.Point(199, 49)
        Me.cb_ris_fnd_tag_fs.Name = "cb_ris_fnd_tag_fs"
        Me.cb_ris_fnd_tag_fs.Size = New System.Drawing.Size(36, 18)
        Me.cb_ris_fnd_tag_fs.TabIndex = 228
        Me.cb_ris_fnd_tag_fs.Text = "fs"
        Me.ToolTip1.SetToolTip(Me.cb_ris_fnd_tag_fs, "fattori di sicurezza sulla fondazione (taglio)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.cb_ris_fnd_tag_fs.UseVisualStyleBackColor = False
        '
        'cb_ris_elv_M
        '
        Me.cb_ris_elv_M.AutoSize = True
        Me.cb_ris_elv_M.BackColor = System.Drawing.Color.MediumOrchid
        Me.cb_ris_elv_M.Checked = True
        Me.cb_ris_elv_M.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_elv_M.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_elv_M.ForeColor = System.Drawing.Color.White
        Me.cb_ris_elv_M.Location = New System.Drawing.Point(166, 29)
        Me.cb_ris_elv_M.Name = "cb_ris_elv_M"
        Me.cb_ris_elv_M.Size = New System.Drawing.Size(34, 18)
        Me.cb_ris_elv_M.TabIndex = 208
        Me.cb_ris_elv_M.Text = "M"
        Me.ToolTip1.SetToolTip(Me.cb_ris_elv_M, "momenti sul fusto")
        Me.cb_ris_elv_M.UseVisualStyleBackColor = False
        '
        'cb_ris_fnd_M
        '
        Me.cb_ris_fnd_M.AutoSize = True
        Me.cb_ris_fnd_M.BackColor = System.Drawing.Color.MediumOrchid
        Me.cb_ris_fnd_M.Checked = True
        Me.cb_ris_fnd_M.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_fnd_M.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_fnd_M.ForeColor = System.Drawing.Color.White
        Me.cb_ris_fnd_M.Location = New System.Drawing.Point(166, 49)
        Me.cb_ris_fnd_M.Name = "cb_ris_fnd_M"
        Me.cb_ris_fnd_M.Size = New System.Drawing.Size(34, 18)
        Me.cb_ris_fnd_M.TabIndex = 213
        Me.cb_ris_fnd_M.Text = "M"
        Me.ToolTip1.SetToolTip(Me.cb_ris_fnd_M, "momenti sulla fondazione")
        Me.cb_ris_fnd_M.UseVisualStyleBackColor = False
        '
        'cb_ris_fnd_T
        '
        Me.cb_ris_fnd_T.AutoSize = True
        Me.cb_ris_fnd_T.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cb_ris_fnd_T.Checked = True
        Me.cb_ris_fnd_T.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_fnd_T.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_fnd_T.ForeColor = System.Drawing.Color.White
        Me.cb_ris_fnd_T.Location = New System.Drawing.Point(136, 49)
        Me.cb_ris_fnd_T.Name = "cb_ris_fnd_T"
        Me.cb_ris_fnd_T.Size = New System.Drawing.Size(32, 18)
        Me.cb_ris_fnd_T.TabIndex = 214
        Me.cb_ris_fnd_T.Text = "T"
        Me.ToolTip1.SetToolTip(Me.cb_ris_fnd_T, "taglio sulla fondazione")
        Me.cb_ris_fnd_T.UseVisualStyleBackColor = False
        '
        'cb_ris_elv_T
        '
        Me.cb_ris_elv_T.AutoSize = True
        Me.cb_ris_elv_T.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cb_ris_elv_T.Checked = True
        Me.cb_ris_elv_T.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_elv_T.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_elv_T.ForeColor = System.Drawing.Color.White
        Me.cb_ris_elv_T.Location = New System.Drawing.Point(136, 29)
        Me.cb_ris_elv_T.Name = "cb_ris_elv_T"
        Me.cb_ris_elv_T.Size = New System.Drawing.Size(32, 18)
        Me.cb_ris_elv_T.TabIndex = 209
        Me.cb_ris_elv_T.Text = "T"
        Me.ToolTip1.SetToolTip(Me.cb_ris_elv_T, "taglio sul fusto")
        Me.cb_ris_elv_T.UseVisualStyleBackColor = False
        '
        'cb_ris_fnd_P
        '
        Me.cb_ris_fnd_P.AutoSize = True
        Me.cb_ris_fnd_P.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.cb_ris_fnd_P.Checked = True
        Me.cb_ris_fnd_P.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_fnd_P.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_fnd_P.Location = New System.Drawing.Point(104, 49)
        Me.cb_ris_fnd_P.Name = "cb_ris_fnd_P"
        Me.cb_ris_fnd_P.Size = New System.Drawing.Size(32, 18)
        Me.cb_ris_fnd_P.TabIndex = 216
        Me.cb_ris_fnd_P.Text = "P"
        Me.ToolTip1.SetToolTip(Me.cb_ris_fnd_P, "pressioni sulla fondazione")
        Me.cb_ris_fnd_P.UseVisualStyleBackColor = False
        '
        'cb_ris_elv_N
        '
        Me.cb_ris_elv_N.AutoSize = True
        Me.cb_ris_elv_N.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cb_ris_elv_N.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_elv_N.Location = New System.Drawing.Point(104, 29)
        Me.cb_ris_elv_N.Name = "cb_ris_elv_N"
        Me.cb_ris_elv_N.Size = New System.Drawing.Size(33, 18)
        Me.cb_ris_elv_N.TabIndex = 207
        Me.cb_ris_elv_N.Text = "N"
        Me.ToolTip1.SetToolTip(Me.cb_ris_elv_N, "sforzo normale sul fusto")
        Me.cb_ris_elv_N.UseVisualStyleBackColor = False
        '
        'cb_ris_fnd_S
        '
        Me.cb_ris_fnd_S.AutoSize = True
        Me.cb_ris_fnd_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cb_ris_fnd_S.Checked = True
        Me.cb_ris_fnd_S.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_fnd_S.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_fnd_S.Location = New System.Drawing.Point(73, 49)
        Me.cb_ris_fnd_S.Name = "cb_ris_fnd_S"
        Me.cb_ris_fnd_S.Size = New System.Drawing.Size(33, 18)
        Me.cb_ris_fnd_S.TabIndex = 225
        Me.cb_ris_fnd_S.Text = "S"
        Me.ToolTip1.SetToolTip(Me.cb_ris_fnd_S, "sottopressione idraulica")
        Me.cb_ris_fnd_S.UseVisualStyleBackColor = False
        '
        'cb_ris_elv_F
        '
        Me.cb_ris_elv_F.AutoSize = True
        Me.cb_ris_elv_F.BackColor = System.Drawing.Color.Coral
        Me.cb_ris_elv_F.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_elv_F.Location = New System.Drawing.Point(73, 29)
        Me.cb_ris_elv_F.Name = "cb_ris_elv_F"
        Me.cb_ris_elv_F.Size = New System.Drawing.Size(32, 18)
        Me.cb_ris_elv_F.TabIndex = 210
        Me.cb_ris_elv_F.Text = "F"
        Me.ToolTip1.SetToolTip(Me.cb_ris_elv_F, "forze sul fusto")
        Me.cb_ris_elv_F.UseVisualStyleBackColor = False
        '
        'cb_ris_elv_P
        '
        Me.cb_ris_elv_P.AutoSize = True
        Me.cb_ris_elv_P.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.cb_ris_elv_P.Checked = True
        Me.cb_ris_elv_P.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ris_elv_P.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_elv_P.Location = New System.Drawing.Point(42, 29)
        Me.cb_ris_elv_P.Name = "cb_ris_elv_P"
        Me.cb_ris_elv_P.Size = New System.Drawing.Size(32, 18)
        Me.cb_ris_elv_P.TabIndex = 211
        Me.cb_ris_elv_P.Text = "P"
        Me.ToolTip1.SetToolTip(Me.cb_ris_elv_P, "pressioni sul fusto")
        Me.cb_ris_elv_P.UseVisualStyleBackColor = False
        '
        'cb_ris_pal_N
        '
        Me.cb_ris_pal_N.AutoSize = True
        Me.cb_ris_pal_N.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cb_ris_pal_N.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ris_pal_N.Location = New System.Drawing.Point(104, 69)
        Me.cb_ris_pal_N.Name = "cb_ris_pal_N"
        Me.cb_ris_pal_N.Size = New System.Drawing.Size(33, 18)
        Me.cb_ris_pal_N.TabIndex = 235
        Me.cb_ris_pal_N.Text = "N"
        Me.ToolTip1.SetToolTip(Me.cb_ris_pal_N, "sforzo normale sui pali")
        Me.cb_ris_pal_N.UseVisualStyleBackColor = False
        '
        'Label231
        '
        Me.Label231.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Label231.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label231.Image = CType(resources.GetObject("Label231.Image"), System.Drawing.Image)
        Me.Label231.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label231.Location = New System.Drawing.Point(5, 423)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(248, 30)
        Me.Label231.TabIndex = 94
        Me.Label231.Text = "Pesi"
        Me.Label231.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel43
        '
        Me.Panel43.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.Panel43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel43.Controls.Add(Me.c_peso_tot)
        Me.Panel43.Controls.Add(Me.c_peso_fusto)
        Me.Panel43.Controls.Add(Me.Label229)
        Me.Panel43.Controls.Add(Me.Label227)
        Me.Panel43.Controls.Add(Me.c_peso_fondaz)
        Me.Panel43.Controls.Add(Me.Label228)
        Me.Panel43.Controls.Add(Me.Label232)
        Me.Panel43.Controls.Add(Me.c_ps)
        Me.Panel43.Location = New System.Drawing.Point(5, 452)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(248, 110)
        Me.Panel43.TabIndex = 93
        '
        'c_peso_tot
        '
        Me.c_peso_tot.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_peso_tot.ForeColor = System.Drawing.Color.Black
        Me.c_peso_tot.Location = New System.Drawing.Point(132, 82)
        Me.c_peso_tot.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_peso_tot.Name = "c_peso_tot"
        Me.c_peso_tot.NumGrandezza = New MideVan.UMisGrandezza("", CType(6, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.Indietro_1a1, 1.0R)
        Me.c_peso_tot.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Ottimale, 2, 6, -1, 0)
        Me.c_peso_tot.NumReadOnly = True
        Me.c_peso_tot.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ContornoRosso
        Me.c_peso_tot.Size = New System.Drawing.Size(80, 18)
        Me.c_peso_tot.TabIndex = 211
        '
        'c_peso_fusto
        '
        Me.c_peso_fusto.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_peso_fusto.ForeColor = System.Drawing.Color.Black
        Me.c_peso_fusto.Location = New System.Drawing.Point(132, 34)
        Me.c_peso_fusto.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_peso_fusto.Name = "c_peso_fusto"
        Me.c_peso_fusto.NumGrandezza = New MideVan.UMisGrandezza("", CType(6, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.Indietro_1a1, 1.0R)
        Me.c_peso_fusto.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Ottimale, 2, 6, -1, 0)
        Me.c_peso_fusto.NumReadOnly = True
        Me.c_peso_fusto.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ContornoRosso
        Me.c_peso_fusto.Size = New System.Drawing.Size(80, 18)
        Me.c_peso_fusto.TabIndex = 207
        '
        'Label229
        '
        Me.Label229.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label229.Location = New System.Drawing.Point(7, 85)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(52, 12)
        Me.Label229.TabIndex = 212
        Me.Label229.Text = "Totale"
        '
        'Label227
        '
        Me.Label227.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label227.Location = New System.Drawing.Point(7, 37)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(52, 12)
        Me.Label227.TabIndex = 208
        Me.Label227.Text = "Fusto"
        '
        'c_peso_fondaz
        '
        Me.c_peso_fondaz.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_peso_fondaz.ForeColor = System.Drawing.Color.Black
        Me.c_peso_fondaz.Location = New System.Drawing.Point(132, 58)
        Me.c_peso_fondaz.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_peso_fondaz.Name = "c_peso_fondaz"
        Me.c_peso_fondaz.NumGrandezza = New MideVan.UMisGrandezza("", CType(6, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.Indietro_1a1, 1.0R)
        Me.c_peso_fondaz.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Ottimale, 2, 6, -1, 0)
        Me.c_peso_fondaz.NumReadOnly = True
        Me.c_peso_fondaz.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ContornoRosso
        Me.c_peso_fondaz.Size = New System.Drawing.Size(80, 18)
        Me.c_peso_fondaz.TabIndex = 209
        '
        'Label228
        '
        Me.Label228.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label228.Location = New System.Drawing.Point(7, 61)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(52, 12)
        Me.Label228.TabIndex = 210
        Me.Label228.Text = "Fondazione"
        '
        'Label232
        '
        Me.Label232.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label232.Location = New System.Drawing.Point(0, 12)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(95, 12)
        Me.Label232.TabIndex = 208
        Me.Label232.Text = "- peso specifico cls "
        '
        'c_ps
        '
        Me.c_ps.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ps.ForeColor = System.Drawing.Color.Black
        Me.c_ps.Location = New System.Drawing.Point(132, 10)
        Me.c_ps.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_ps.Name = "c_ps"
        Me.c_ps.NumGrandezza = New MideVan.UMisGrandezza("", CType(10, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.Indietro_1a1, 1.0R)
        Me.c_ps.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Ottimale, 2, 6, -1, 0)
        Me.c_ps.NumValore = 0.0025R
        Me.c_ps.Size = New System.Drawing.Size(80, 18)
        Me.c_ps.TabIndex = 207
        '
        'Label216
        '
        Me.Label216.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label216.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label216.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label216.Image = CType(resources.GetObject("Label216.Image"), System.Drawing.Image)
        Me.Label216.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label216.Location = New System.Drawing.Point(6, 8)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(334, 30)
        Me.Label216.TabIndex = 90
        Me.Label216.Text = "FEM / Calcolo"
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel38
        '
        Me.Panel38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel38.BackColor = System.Drawing.Color.Azure
        Me.Panel38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Controls.Add(Me.Panel46)
        Me.Panel38.Controls.Add(Me.Panel39)
        Me.Panel38.Location = New System.Drawing.Point(6, 37)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(334, 68)
        Me.Panel38.TabIndex = 89
        '
        'Panel46
        '
        Me.Panel46.BackColor = System.Drawing.Color.White
        Me.Panel46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel46.Controls.Add(Me.Button23)
        Me.Panel46.Controls.Add(Me.Label233)
        Me.Panel46.Location = New System.Drawing.Point(26, 3)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(72, 57)
        Me.Panel46.TabIndex = 210
        '
        'Button23
        '
        Me.Button23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button23.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Image = CType(resources.GetObject("Button23.Image"), System.Drawing.Image)
        Me.Button23.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button23.Location = New System.Drawing.Point(14, 12)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(40, 40)
        Me.Button23.TabIndex = 207
        Me.ToolTip1.SetToolTip(Me.Button23, "avvia calcolo")
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label233.Location = New System.Drawing.Point(3, 1)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(63, 12)
        Me.Label233.TabIndex = 209
        Me.Label233.Text = "avvia Calcolo"
        '
        'Panel39
        '
        Me.Panel39.BackColor = System.Drawing.Color.Honeydew
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel39.Controls.Add(Me.Button21)
        Me.Panel39.Controls.Add(Me.Label222)
        Me.Panel39.Controls.Add(Me.c_molt_passo)
        Me.Panel39.Controls.Add(Me.c_molt_da)
        Me.Panel39.Controls.Add(Me.Button17)
        Me.Panel39.Controls.Add(Me.c_molt_a)
        Me.Panel39.Controls.Add(Me.Label218)
        Me.Panel39.Controls.Add(Me.Label220)
        Me.Panel39.Controls.Add(Me.Label221)
        Me.Panel39.Location = New System.Drawing.Point(124, 5)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(147, 53)
        Me.Panel39.TabIndex = 202
        '
        'Button21
        '
        Me.Button21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button21.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Image = CType(resources.GetObject("Button21.Image"), System.Drawing.Image)
        Me.Button21.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button21.Location = New System.Drawing.Point(114, 21)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(25, 25)
        Me.Button21.TabIndex = 207
        Me.ToolTip1.SetToolTip(Me.Button21, "stop animazione")
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label222.Location = New System.Drawing.Point(12, 2)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(118, 12)
        Me.Label222.TabIndex = 206
        Me.Label222.Text = "    deformazioni animate    "
        '
        'c_molt_passo
        '
        Me.c_molt_passo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_molt_passo.ForeColor = System.Drawing.Color.Black
        Me.c_molt_passo.Location = New System.Drawing.Point(59, 27)
        Me.c_molt_passo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_molt_passo.Name = "c_molt_passo"
        Me.c_molt_passo.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.Indietro_1a1, 1.0R)
        Me.c_molt_passo.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Ottimale, 2, 6, -1, 0)
        Me.c_molt_passo.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ContornoRosso
        Me.c_molt_passo.NumValore = 5
        Me.c_molt_passo.Size = New System.Drawing.Size(25, 18)
        Me.c_molt_passo.TabIndex = 205
        '
        'c_molt_da
        '
        Me.c_molt_da.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_molt_da.ForeColor = System.Drawing.Color.Black
        Me.c_molt_da.Location = New System.Drawing.Point(3, 27)
        Me.c_molt_da.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_molt_da.Name = "c_molt_da"
        Me.c_molt_da.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.Indietro_1a1, 1.0R)
        Me.c_molt_da.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Ottimale, 2, 6, -1, 0)
        Me.c_molt_da.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ContornoRosso
        Me.c_molt_da.NumValore = 10
        Me.c_molt_da.Size = New System.Drawing.Size(25, 18)
        Me.c_molt_da.TabIndex = 200
        '
        'Button17
        '
        Me.Button17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button17.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Image = CType(resources.GetObject("Button17.Image"), System.Drawing.Image)
        Me.Button17.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button17.Location = New System.Drawing.Point(89, 21)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(25, 25)
        Me.Button17.TabIndex = 198
        Me.ToolTip1.SetToolTip(Me.Button17, "avvia animazione")
        Me.Button17.UseVisualStyleBackColor = False
        '
        'c_molt_a
        '
        Me.c_molt_a.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_molt_a.ForeColor = System.Drawing.Color.Black
        Me.c_molt_a.Location = New System.Drawing.Point(31, 27)
        Me.c_molt_a.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.c_molt_a.Name = "c_molt_a"
        Me.c_molt_a.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), MideVan.UMis.TipoDimensione.Indietro_1a1, 1.0R)
        Me.c_molt_a.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Ottimale, 2, 6, -1, 0)
        Me.c_molt_a.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.ContornoRosso
        Me.c_molt_a.NumValore = 100.0R
        Me.c_molt_a.Size = New System.Drawing.Size(25, 18)
        Me.c_molt_a.TabIndex = 199
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label218.Location = New System.Drawing.Point(4, 16)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(21, 12)
        Me.Label218.TabIndex = 202
        Me.Label218.Text = "da :"
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label220.Location = New System.Drawing.Point(36, 16)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(16, 12)
        Me.Label220.TabIndex = 203
        Me.Label220.Text = "a :"
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label221.Location = New System.Drawing.Point(55, 16)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(26, 12)
        Me.Label221.TabIndex = 204
        Me.Label221.Text = "sec :"
        '
        'Label234
        '
        Me.Label234.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label234.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Label234.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label234.Image = CType(resources.GetObject("Label234.Image"), System.Drawing.Image)
        Me.Label234.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label234.Location = New System.Drawing.Point(6, 108)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(334, 30)
        Me.Label234.TabIndex = 98
        Me.Label234.Text = "RISULTATI : Forze/Pressioni - Sollecitazioni - fs"
        Me.Label234.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage11
        '
        Me.TabPage11.AutoScroll = True
        Me.TabPage11.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.TabPage11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage11.Controls.Add(Me.Panel40)
        Me.TabPage11.Controls.Add(Me.Panel32)
        Me.TabPage11.Controls.Add(Me.Label242)
        Me.TabPage11.Controls.Add(Me.Label241)
        Me.TabPage11.Controls.Add(Me.Panel31)
        Me.TabPage11.Controls.Add(Me.Button27)
        Me.TabPage11.Controls.Add(Me.Button39)
        Me.TabPage11.Controls.Add(Me.c_prova)
        Me.TabPage11.Controls.Add(Me.Panel30)
        Me.TabPage11.Controls.Add(Me.Button10)
        Me.TabPage11.Controls.Add(Me.Button20)
        Me.TabPage11.Controls.Add(Me.c_provaFnd)
        Me.TabPage11.ImageIndex = 12
        Me.TabPage11.Location = New System.Drawing.Point(4, 54)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(348, 751)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "sez"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Panel40
        '
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel40.Controls.Add(Me.TrackBar3)
        Me.Panel40.Location = New System.Drawing.Point(9, 39)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(35, 280)
        Me.Panel40.TabIndex = 182
        '
        'TrackBar3
        '
        Me.TrackBar3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TrackBar3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrackBar3.Location = New System.Drawing.Point(0, 0)
        Me.TrackBar3.Maximum = 100
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TrackBar3.Size = New System.Drawing.Size(31, 276)
        Me.TrackBar3.TabIndex = 167
        Me.TrackBar3.Value = 50
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel32.Controls.Add(Me.TrackBar2)
        Me.Panel32.Location = New System.Drawing.Point(6, 590)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(336, 35)
        Me.Panel32.TabIndex = 181
        '
        'TrackBar2
        '
        Me.TrackBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TrackBar2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrackBar2.Location = New System.Drawing.Point(0, 0)
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBar2.Size = New System.Drawing.Size(332, 31)
        Me.TrackBar2.TabIndex = 167
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBar2.Value = 50
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label242.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.Location = New System.Drawing.Point(9, 328)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(80, 28)
        Me.Label242.TabIndex = 180
        Me.Label242.Text = "Sezione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FONDAZIONE"
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label241.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label241.Location = New System.Drawing.Point(9, 7)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(74, 28)
        Me.Label241.TabIndex = 179
        Me.Label241.Text = "Sezione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ELEVAZIONE"
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.White
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel31.Controls.Add(Me.Label243)
        Me.Panel31.Controls.Add(Me.Label244)
        Me.Panel31.Controls.Add(Me.cad_prova_elv)
        Me.Panel31.Location = New System.Drawing.Point(44, 39)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(294, 281)
        Me.Panel31.TabIndex = 176
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.BackColor = System.Drawing.Color.Transparent
        Me.Label243.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.Location = New System.Drawing.Point(20, 20)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(32, 14)
        Me.Label243.TabIndex = 3
        Me.Label243.Text = "Valle"
        '
        'Label244
        '
        Me.Label244.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label244.AutoSize = True
        Me.Label244.BackColor = System.Drawing.Color.Transparent
        Me.Label244.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label244.Location = New System.Drawing.Point(20, 243)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(37, 14)
        Me.Label244.TabIndex = 4
        Me.Label244.Text = "Monte"
        '
        'cad_prova_elv
        '
        Me.cad_prova_elv.AllowDrop = True
        Me.cad_prova_elv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cad_prova_elv.BackColor = System.Drawing.Color.White
        Me.cad_prova_elv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cad_prova_elv.CadMarginiColoreSfondo = System.Drawing.SystemColors.ControlLight
        Me.cad_prova_elv.CadMarginiPixel = 15
        Me.cad_prova_elv.CadModoMargini = MideVan.CtrMiniCad.ModoMargini.Nessuno
        Me.cad_prova_elv.CadNodiDistanza = 15
        Me.cad_prova_elv.CadSoloLimitiTZ = False
        Me.cad_prova_elv.CadTrappolaDistanza = 15
        Me.cad_prova_elv.ContextMenuStrip = Me.menu_sez_elev
        Me.cad_prova_elv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cad_prova_elv.Location = New System.Drawing.Point(0, 0)
        Me.cad_prova_elv.Margin = New System.Windows.Forms.Padding(4)
        Me.cad_prova_elv.Name = "cad_prova_elv"

    End Sub

End Class
