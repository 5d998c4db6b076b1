<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgDxInfo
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgDxInfo))
        Me.c_bt_canc = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.c_txt_info = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_bt_ref = New System.Windows.Forms.Button()
        Me.c_ada = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_ada_txt = New System.Windows.Forms.TextBox()
        Me.c_spl = New System.Windows.Forms.SplitContainer()
        Me.c_dev_msc_val = New System.Windows.Forms.NumericUpDown()
        Me.c_dev_msc = New System.Windows.Forms.CheckBox()
        Me.c_dev_imp = New System.Windows.Forms.Button()
        Me.c_dev_rtu = New System.Windows.Forms.CheckBox()
        Me.c_dev_dor = New System.Windows.Forms.CheckBox()
        Me.c_dev_pi = New System.Windows.Forms.CheckBox()
        Me.c_dev_dsf = New System.Windows.Forms.CheckBox()
        Me.c_dev_bbf = New System.Windows.Forms.CheckBox()
        Me.c_dev_rtu_val = New System.Windows.Forms.ComboBox()
        Me.c_dev_dor_val = New System.Windows.Forms.ComboBox()
        Me.c_dev_pi_val = New System.Windows.Forms.ComboBox()
        Me.c_dev_dsf_val = New System.Windows.Forms.ComboBox()
        Me.c_dev_bbf_val = New System.Windows.Forms.ComboBox()
        Me.c_bt_ada = New System.Windows.Forms.Button()
        Me.c_info = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.c_spl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_spl.Panel1.SuspendLayout()
        Me.c_spl.Panel2.SuspendLayout()
        Me.c_spl.SuspendLayout()
        CType(Me.c_dev_msc_val, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Enabled = False
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(420, 626)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 16
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(339, 626)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 15
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_txt_info
        '
        Me.c_txt_info.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_txt_info.Location = New System.Drawing.Point(3, 30)
        Me.c_txt_info.Multiline = True
        Me.c_txt_info.Name = "c_txt_info"
        Me.c_txt_info.ReadOnly = True
        Me.c_txt_info.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.c_txt_info.Size = New System.Drawing.Size(477, 223)
        Me.c_txt_info.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Hardware grafico corrente"
        '
        'c_bt_ref
        '
        Me.c_bt_ref.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ref.Image = CType(resources.GetObject("c_bt_ref.Image"), System.Drawing.Image)
        Me.c_bt_ref.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ref.Location = New System.Drawing.Point(310, 626)
        Me.c_bt_ref.Name = "c_bt_ref"
        Me.c_bt_ref.Size = New System.Drawing.Size(23, 23)
        Me.c_bt_ref.TabIndex = 19
        Me.c_bt_ref.UseVisualStyleBackColor = True
        '
        'c_ada
        '
        Me.c_ada.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_ada.FormattingEnabled = True
        Me.c_ada.Location = New System.Drawing.Point(168, 3)
        Me.c_ada.Name = "c_ada"
        Me.c_ada.Size = New System.Drawing.Size(283, 21)
        Me.c_ada.TabIndex = 137
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "Hardware grafici disponibili"
        '
        'c_ada_txt
        '
        Me.c_ada_txt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ada_txt.Location = New System.Drawing.Point(3, 30)
        Me.c_ada_txt.Multiline = True
        Me.c_ada_txt.Name = "c_ada_txt"
        Me.c_ada_txt.ReadOnly = True
        Me.c_ada_txt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.c_ada_txt.Size = New System.Drawing.Size(477, 151)
        Me.c_ada_txt.TabIndex = 139
        '
        'c_spl
        '
        Me.c_spl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_spl.Location = New System.Drawing.Point(12, 12)
        Me.c_spl.Name = "c_spl"
        Me.c_spl.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'c_spl.Panel1
        '
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_msc_val)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_msc)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_imp)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_rtu)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_dor)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_pi)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_dsf)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_bbf)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_rtu_val)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_dor_val)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_pi_val)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_dsf_val)
        Me.c_spl.Panel1.Controls.Add(Me.c_dev_bbf_val)
        Me.c_spl.Panel1.Controls.Add(Me.Label1)
        Me.c_spl.Panel1.Controls.Add(Me.c_txt_info)
        '
        'c_spl.Panel2
        '
        Me.c_spl.Panel2.Controls.Add(Me.c_bt_ada)
        Me.c_spl.Panel2.Controls.Add(Me.Label2)
        Me.c_spl.Panel2.Controls.Add(Me.c_ada_txt)
        Me.c_spl.Panel2.Controls.Add(Me.c_ada)
        Me.c_spl.Size = New System.Drawing.Size(483, 608)
        Me.c_spl.SplitterDistance = 420
        Me.c_spl.TabIndex = 140
        '
        'c_dev_msc_val
        '
        Me.c_dev_msc_val.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_dev_msc_val.Location = New System.Drawing.Point(168, 394)
        Me.c_dev_msc_val.Name = "c_dev_msc_val"
        Me.c_dev_msc_val.Size = New System.Drawing.Size(120, 20)
        Me.c_dev_msc_val.TabIndex = 155
        '
        'c_dev_msc
        '
        Me.c_dev_msc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_dev_msc.AutoSize = True
        Me.c_dev_msc.Location = New System.Drawing.Point(3, 396)
        Me.c_dev_msc.Name = "c_dev_msc"
        Me.c_dev_msc.Size = New System.Drawing.Size(117, 17)
        Me.c_dev_msc.TabIndex = 154
        Me.c_dev_msc.Text = "Multi Sample Count"
        Me.c_dev_msc.UseVisualStyleBackColor = True
        '
        'c_dev_imp
        '
        Me.c_dev_imp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dev_imp.Image = CType(resources.GetObject("c_dev_imp.Image"), System.Drawing.Image)
        Me.c_dev_imp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_dev_imp.Location = New System.Drawing.Point(457, 392)
        Me.c_dev_imp.Name = "c_dev_imp"
        Me.c_dev_imp.Size = New System.Drawing.Size(23, 23)
        Me.c_dev_imp.TabIndex = 153
        Me.c_info.SetToolTip(Me.c_dev_imp, "Applica le impostazioni scelte in questa sezione")
        Me.c_dev_imp.UseVisualStyleBackColor = True
        '
        'c_dev_rtu
        '
        Me.c_dev_rtu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_dev_rtu.AutoSize = True
        Me.c_dev_rtu.Location = New System.Drawing.Point(3, 369)
        Me.c_dev_rtu.Name = "c_dev_rtu"
        Me.c_dev_rtu.Size = New System.Drawing.Size(129, 17)
        Me.c_dev_rtu.TabIndex = 152
        Me.c_dev_rtu.Text = "Render Target Usage"
        Me.c_dev_rtu.UseVisualStyleBackColor = True
        '
        'c_dev_dor
        '
        Me.c_dev_dor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_dev_dor.AutoSize = True
        Me.c_dev_dor.Location = New System.Drawing.Point(3, 342)
        Me.c_dev_dor.Name = "c_dev_dor"
        Me.c_dev_dor.Size = New System.Drawing.Size(114, 17)
        Me.c_dev_dor.TabIndex = 151
        Me.c_dev_dor.Text = "Display Orientation"
        Me.c_dev_dor.UseVisualStyleBackColor = True
        '
        'c_dev_pi
        '
        Me.c_dev_pi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_dev_pi.AutoSize = True
        Me.c_dev_pi.Location = New System.Drawing.Point(3, 315)
        Me.c_dev_pi.Name = "c_dev_pi"
        Me.c_dev_pi.Size = New System.Drawing.Size(123, 17)
        Me.c_dev_pi.TabIndex = 150
        Me.c_dev_pi.Text = "Presentation Interval"
        Me.c_dev_pi.UseVisualStyleBackColor = True
        '
        'c_dev_dsf
        '
        Me.c_dev_dsf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_dev_dsf.AutoSize = True
        Me.c_dev_dsf.Location = New System.Drawing.Point(3, 288)
        Me.c_dev_dsf.Name = "c_dev_dsf"
        Me.c_dev_dsf.Size = New System.Drawing.Size(125, 17)
        Me.c_dev_dsf.TabIndex = 149
        Me.c_dev_dsf.Text = "Depth Stencil Format"
        Me.c_dev_dsf.UseVisualStyleBackColor = True
        '
        'c_dev_bbf
        '
        Me.c_dev_bbf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_dev_bbf.AutoSize = True
        Me.c_dev_bbf.Location = New System.Drawing.Point(3, 261)
        Me.c_dev_bbf.Name = "c_dev_bbf"
        Me.c_dev_bbf.Size = New System.Drawing.Size(117, 17)
        Me.c_dev_bbf.TabIndex = 148
        Me.c_dev_bbf.Text = "Back Buffer Format"
        Me.c_dev_bbf.UseVisualStyleBackColor = True
        '
        'c_dev_rtu_val
        '
        Me.c_dev_rtu_val.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dev_rtu_val.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_dev_rtu_val.FormattingEnabled = True
        Me.c_dev_rtu_val.Location = New System.Drawing.Point(168, 367)
        Me.c_dev_rtu_val.Name = "c_dev_rtu_val"
        Me.c_dev_rtu_val.Size = New System.Drawing.Size(312, 21)
        Me.c_dev_rtu_val.TabIndex = 147
        '
        'c_dev_dor_val
        '
        Me.c_dev_dor_val.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dev_dor_val.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_dev_dor_val.FormattingEnabled = True
        Me.c_dev_dor_val.Location = New System.Drawing.Point(168, 340)
        Me.c_dev_dor_val.Name = "c_dev_dor_val"
        Me.c_dev_dor_val.Size = New System.Drawing.Size(312, 21)
        Me.c_dev_dor_val.TabIndex = 145
        '
        'c_dev_pi_val
        '
        Me.c_dev_pi_val.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dev_pi_val.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_dev_pi_val.FormattingEnabled = True
        Me.c_dev_pi_val.Location = New System.Drawing.Point(168, 313)
        Me.c_dev_pi_val.Name = "c_dev_pi_val"
        Me.c_dev_pi_val.Size = New System.Drawing.Size(312, 21)
        Me.c_dev_pi_val.TabIndex = 143
        '
        'c_dev_dsf_val
        '
        Me.c_dev_dsf_val.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dev_dsf_val.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_dev_dsf_val.FormattingEnabled = True
        Me.c_dev_dsf_val.Location = New System.Drawing.Point(168, 286)
        Me.c_dev_dsf_val.Name = "c_dev_dsf_val"
        Me.c_dev_dsf_val.Size = New System.Drawing.Size(312, 21)
        Me.c_dev_dsf_val.TabIndex = 141
        '
        'c_dev_bbf_val
        '
        Me.c_dev_bbf_val.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dev_bbf_val.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_dev_bbf_val.FormattingEnabled = True
        Me.c_dev_bbf_val.Location = New System.Drawing.Point(168, 259)
        Me.c_dev_bbf_val.Name = "c_dev_bbf_val"
        Me.c_dev_bbf_val.Size = New System.Drawing.Size(312, 21)
        Me.c_dev_bbf_val.TabIndex = 139
        '
        'c_bt_ada
        '
        Me.c_bt_ada.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ada.Image = CType(resources.GetObject("c_bt_ada.Image"), System.Drawing.Image)
        Me.c_bt_ada.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ada.Location = New System.Drawing.Point(457, 3)
        Me.c_bt_ada.Name = "c_bt_ada"
        Me.c_bt_ada.Size = New System.Drawing.Size(23, 23)
        Me.c_bt_ada.TabIndex = 140
        Me.c_info.SetToolTip(Me.c_bt_ada, "Attiva l'hardware grafico selezionato")
        Me.c_bt_ada.UseVisualStyleBackColor = True
        '
        'DlgDxInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(507, 661)
        Me.Controls.Add(Me.c_spl)
        Me.Controls.Add(Me.c_bt_ref)
        Me.Controls.Add(Me.c_bt_canc)
        Me.Controls.Add(Me.c_bt_ok)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgDxInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Opzioni DirectX"
        Me.c_spl.Panel1.ResumeLayout(False)
        Me.c_spl.Panel1.PerformLayout()
        Me.c_spl.Panel2.ResumeLayout(False)
        Me.c_spl.Panel2.PerformLayout()
        CType(Me.c_spl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_spl.ResumeLayout(False)
        CType(Me.c_dev_msc_val, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_bt_canc As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_txt_info As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_bt_ref As System.Windows.Forms.Button
    Friend WithEvents c_ada As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_ada_txt As System.Windows.Forms.TextBox
    Friend WithEvents c_spl As System.Windows.Forms.SplitContainer
    Friend WithEvents c_bt_ada As System.Windows.Forms.Button
    Friend WithEvents c_dev_bbf_val As System.Windows.Forms.ComboBox
    Friend WithEvents c_dev_dsf_val As System.Windows.Forms.ComboBox
    Friend WithEvents c_dev_pi_val As System.Windows.Forms.ComboBox
    Friend WithEvents c_dev_dor_val As System.Windows.Forms.ComboBox
    Friend WithEvents c_dev_rtu As System.Windows.Forms.CheckBox
    Friend WithEvents c_dev_dor As System.Windows.Forms.CheckBox
    Friend WithEvents c_dev_pi As System.Windows.Forms.CheckBox
    Friend WithEvents c_dev_dsf As System.Windows.Forms.CheckBox
    Friend WithEvents c_dev_bbf As System.Windows.Forms.CheckBox
    Friend WithEvents c_dev_rtu_val As System.Windows.Forms.ComboBox
    Friend WithEvents c_dev_imp As System.Windows.Forms.Button
    Friend WithEvents c_dev_msc As System.Windows.Forms.CheckBox
    Friend WithEvents c_dev_msc_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_info As System.Windows.Forms.ToolTip
End Class
