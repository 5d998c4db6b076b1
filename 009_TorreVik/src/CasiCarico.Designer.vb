<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CasiCarico
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CasiCarico))
        Me.btn_casi_annulla = New System.Windows.Forms.Button()
        Me.btn_casi_conf = New System.Windows.Forms.Button()
        Me.gb_casiImp = New System.Windows.Forms.GroupBox()
        Me.bt_prop = New System.Windows.Forms.Button()
        Me.bt_dupl = New System.Windows.Forms.Button()
        Me.bt_agg = New System.Windows.Forms.Button()
        Me.bt_elim = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lb_attenzione = New System.Windows.Forms.Label()
        Me.CtrGri_casi = New MideVan.CtrGriStringhe()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.cmb_oCar_tipo = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lb_caso = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CtrGri_casoSel = New MideVan.CtrGriStringhe()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cb_opzCal_AutoCasi_form = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.gb_casiImp.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_casi_annulla
        '
        Me.btn_casi_annulla.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_casi_annulla.Image = CType(resources.GetObject("btn_casi_annulla.Image"), System.Drawing.Image)
        Me.btn_casi_annulla.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_casi_annulla.Location = New System.Drawing.Point(775, 508)
        Me.btn_casi_annulla.Name = "btn_casi_annulla"
        Me.btn_casi_annulla.Size = New System.Drawing.Size(85, 25)
        Me.btn_casi_annulla.TabIndex = 21
        Me.btn_casi_annulla.Text = "      Annulla"
        Me.btn_casi_annulla.UseVisualStyleBackColor = False
        '
        'btn_casi_conf
        '
        Me.btn_casi_conf.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_casi_conf.Image = CType(resources.GetObject("btn_casi_conf.Image"), System.Drawing.Image)
        Me.btn_casi_conf.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_casi_conf.Location = New System.Drawing.Point(867, 508)
        Me.btn_casi_conf.Name = "btn_casi_conf"
        Me.btn_casi_conf.Size = New System.Drawing.Size(85, 25)
        Me.btn_casi_conf.TabIndex = 20
        Me.btn_casi_conf.Text = "      Conferma"
        Me.btn_casi_conf.UseVisualStyleBackColor = False
        '
        'gb_casiImp
        '
        Me.gb_casiImp.Controls.Add(Me.lb_attenzione)
        Me.gb_casiImp.Controls.Add(Me.bt_prop)
        Me.gb_casiImp.Controls.Add(Me.bt_dupl)
        Me.gb_casiImp.Controls.Add(Me.bt_agg)
        Me.gb_casiImp.Controls.Add(Me.bt_elim)
        Me.gb_casiImp.Controls.Add(Me.Panel2)
        Me.gb_casiImp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_casiImp.Location = New System.Drawing.Point(7, 12)
        Me.gb_casiImp.Name = "gb_casiImp"
        Me.gb_casiImp.Size = New System.Drawing.Size(630, 428)
        Me.gb_casiImp.TabIndex = 16
        Me.gb_casiImp.TabStop = False
        Me.gb_casiImp.Text = "Casi di Carico "
        '
        'bt_prop
        '
        Me.bt_prop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_prop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_prop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_prop.Image = CType(resources.GetObject("bt_prop.Image"), System.Drawing.Image)
        Me.bt_prop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_prop.Location = New System.Drawing.Point(97, 396)
        Me.bt_prop.Name = "bt_prop"
        Me.bt_prop.Size = New System.Drawing.Size(85, 25)
        Me.bt_prop.TabIndex = 23
        Me.bt_prop.Text = "   Proponi"
        Me.ToolTip1.SetToolTip(Me.bt_prop, "Proponi casi di carico ""tipici"" (sostituendo i casi presenti)")
        Me.bt_prop.UseVisualStyleBackColor = False
        '
        'bt_dupl
        '
        Me.bt_dupl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_dupl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_dupl.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_dupl.Image = CType(resources.GetObject("bt_dupl.Image"), System.Drawing.Image)
        Me.bt_dupl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_dupl.Location = New System.Drawing.Point(281, 396)
        Me.bt_dupl.Name = "bt_dupl"
        Me.bt_dupl.Size = New System.Drawing.Size(85, 25)
        Me.bt_dupl.TabIndex = 28
        Me.bt_dupl.Text = "     Duplica"
        Me.ToolTip1.SetToolTip(Me.bt_dupl, "Duplica il caso di carico selezionato e lo moltiplica per il coeff. scritto")
        Me.bt_dupl.UseVisualStyleBackColor = False
        '
        'bt_agg
        '
        Me.bt_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_agg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_agg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_agg.Image = CType(resources.GetObject("bt_agg.Image"), System.Drawing.Image)
        Me.bt_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_agg.Location = New System.Drawing.Point(189, 396)
        Me.bt_agg.Name = "bt_agg"
        Me.bt_agg.Size = New System.Drawing.Size(85, 25)
        Me.bt_agg.TabIndex = 16
        Me.bt_agg.Text = "    Aggiungi"
        Me.ToolTip1.SetToolTip(Me.bt_agg, "Crea nuovo caso di carico")
        Me.bt_agg.UseVisualStyleBackColor = False
        '
        'bt_elim
        '
        Me.bt_elim.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_elim.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_elim.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_elim.Image = CType(resources.GetObject("bt_elim.Image"), System.Drawing.Image)
        Me.bt_elim.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_elim.Location = New System.Drawing.Point(5, 396)
        Me.bt_elim.Name = "bt_elim"
        Me.bt_elim.Size = New System.Drawing.Size(85, 25)
        Me.bt_elim.TabIndex = 15
        Me.bt_elim.Text = "     Elimina"
        Me.ToolTip1.SetToolTip(Me.bt_elim, "Elimina il caso selezionato (se non selezionato elimina l'ultimo).")
        Me.bt_elim.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.CtrGri_casi)
        Me.Panel2.Location = New System.Drawing.Point(6, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(618, 369)
        Me.Panel2.TabIndex = 0
        '
        'lb_attenzione
        '
        Me.lb_attenzione.BackColor = System.Drawing.Color.Ivory
        Me.lb_attenzione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb_attenzione.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_attenzione.ForeColor = System.Drawing.Color.Red
        Me.lb_attenzione.Image = CType(resources.GetObject("lb_attenzione.Image"), System.Drawing.Image)
        Me.lb_attenzione.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb_attenzione.Location = New System.Drawing.Point(5, 393)
        Me.lb_attenzione.Name = "lb_attenzione"
        Me.lb_attenzione.Size = New System.Drawing.Size(423, 32)
        Me.lb_attenzione.TabIndex = 167
        Me.lb_attenzione.Text = "ATTENZIONE i casi di carico sono in SOLA LETTURA perchè sono creati e gestiti in a" & _
            "utomatico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in base all'approccio scelto. Per poterli personalizzare occorre disabi" & _
            "ltare l'apposita opzione." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lb_attenzione.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lb_attenzione.Visible = False
        '
        'CtrGri_casi
        '
        Me.CtrGri_casi.AutoScroll = True
        Me.CtrGri_casi.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.CtrGri_casi.BackColor = System.Drawing.SystemColors.Window
        Me.CtrGri_casi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrGri_casi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrGri_casi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtrGri_casi.GriAttivaCSV = True
        Me.CtrGri_casi.GriBloccaIntestazione = True
        Me.CtrGri_casi.GriMostraSempreSelezione = True
        Me.CtrGri_casi.Location = New System.Drawing.Point(0, 0)
        Me.CtrGri_casi.Name = "CtrGri_casi"
        Me.CtrGri_casi.Size = New System.Drawing.Size(616, 367)
        Me.CtrGri_casi.TabIndex = 0
        '
        'Button56
        '
        Me.Button56.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button56.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button56.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button56.Location = New System.Drawing.Point(570, 54)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(18, 21)
        Me.Button56.TabIndex = 220
        Me.Button56.Text = "?"
        Me.Button56.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button56.UseVisualStyleBackColor = False
        '
        'Label160
        '
        Me.Label160.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.Location = New System.Drawing.Point(356, 19)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(267, 29)
        Me.Label160.TabIndex = 155
        Me.Label160.Text = "Considera come carico principale variabile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(per coeff. psi [NTC 18 2.5.3 ]) :"
        '
        'Label97
        '
        Me.Label97.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(364, 58)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(65, 14)
        Me.Label97.TabIndex = 154
        Me.Label97.Text = "casi di tipo :"
        '
        'cmb_oCar_tipo
        '
        Me.cmb_oCar_tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_oCar_tipo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_oCar_tipo.FormattingEnabled = True
        Me.cmb_oCar_tipo.Location = New System.Drawing.Point(430, 55)
        Me.cmb_oCar_tipo.Name = "cmb_oCar_tipo"
        Me.cmb_oCar_tipo.Size = New System.Drawing.Size(134, 20)
        Me.cmb_oCar_tipo.TabIndex = 153
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lb_caso)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(643, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(418, 490)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Valori per singolo caso di carico"
        '
        'lb_caso
        '
        Me.lb_caso.AutoSize = True
        Me.lb_caso.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_caso.Location = New System.Drawing.Point(6, 31)
        Me.lb_caso.Name = "lb_caso"
        Me.lb_caso.Size = New System.Drawing.Size(56, 15)
        Me.lb_caso.TabIndex = 2
        Me.lb_caso.Text = "nessuno"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "caso evidenziato :"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CtrGri_casoSel)
        Me.Panel1.Location = New System.Drawing.Point(6, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(406, 433)
        Me.Panel1.TabIndex = 0
        '
        'CtrGri_casoSel
        '
        Me.CtrGri_casoSel.AutoScroll = True
        Me.CtrGri_casoSel.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.CtrGri_casoSel.BackColor = System.Drawing.SystemColors.Window
        Me.CtrGri_casoSel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrGri_casoSel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrGri_casoSel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtrGri_casoSel.GriAttivaCSV = True
        Me.CtrGri_casoSel.GriBloccaIntestazione = True
        Me.CtrGri_casoSel.Location = New System.Drawing.Point(0, 0)
        Me.CtrGri_casoSel.Name = "CtrGri_casoSel"
        Me.CtrGri_casoSel.Size = New System.Drawing.Size(404, 431)
        Me.CtrGri_casoSel.TabIndex = 0
        '
        'cb_opzCal_AutoCasi_form
        '
        Me.cb_opzCal_AutoCasi_form.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cb_opzCal_AutoCasi_form.Location = New System.Drawing.Point(16, 20)
        Me.cb_opzCal_AutoCasi_form.Name = "cb_opzCal_AutoCasi_form"
        Me.cb_opzCal_AutoCasi_form.Size = New System.Drawing.Size(237, 36)
        Me.cb_opzCal_AutoCasi_form.TabIndex = 220
        Me.cb_opzCal_AutoCasi_form.Text = "propone sempre in automatico " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "i casi di carico necessari"
        Me.cb_opzCal_AutoCasi_form.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button56)
        Me.GroupBox2.Controls.Add(Me.cb_opzCal_AutoCasi_form)
        Me.GroupBox2.Controls.Add(Me.Label160)
        Me.GroupBox2.Controls.Add(Me.cmb_oCar_tipo)
        Me.GroupBox2.Controls.Add(Me.Label97)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 446)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(630, 87)
        Me.GroupBox2.TabIndex = 221
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Opzioni"
        '
        'CasiCarico
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1066, 537)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btn_casi_annulla)
        Me.Controls.Add(Me.btn_casi_conf)
        Me.Controls.Add(Me.gb_casiImp)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CasiCarico"
        Me.ShowInTaskbar = False
        Me.Text = "Casi di Carico"
        Me.gb_casiImp.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_casi_annulla As System.Windows.Forms.Button
    Friend WithEvents btn_casi_conf As System.Windows.Forms.Button
    Friend WithEvents gb_casiImp As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CtrGri_casi As MideVan.CtrGriStringhe
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CtrGri_casoSel As MideVan.CtrGriStringhe
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lb_caso As System.Windows.Forms.Label
    Friend WithEvents bt_elim As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents bt_agg As System.Windows.Forms.Button
    Friend WithEvents bt_dupl As System.Windows.Forms.Button
    Friend WithEvents bt_prop As System.Windows.Forms.Button
    Friend WithEvents lb_attenzione As System.Windows.Forms.Label
    Friend WithEvents cb_opzCal_AutoCasi_form As System.Windows.Forms.CheckBox
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents cmb_oCar_tipo As System.Windows.Forms.ComboBox
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
