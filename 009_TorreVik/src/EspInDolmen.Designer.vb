<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EspInDolmen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EspInDolmen))
        Me.c_cascar = New System.Windows.Forms.ComboBox()
        Me.c_cascar_txt = New System.Windows.Forms.Label()
        Me.c_ztm = New MideVan.CtrNumero()
        Me.c_ztm_txt = New System.Windows.Forms.Label()
        Me.c_ncar = New System.Windows.Forms.NumericUpDown()
        Me.c_ncar_txt = New System.Windows.Forms.Label()
        Me.bt_cnf = New System.Windows.Forms.Button()
        Me.c_desc = New System.Windows.Forms.TextBox()
        Me.c_desc_txt = New System.Windows.Forms.Label()
        Me.c_invsgn = New System.Windows.Forms.CheckBox()
        Me.c_z0 = New MideVan.CtrNumero()
        Me.c_p0 = New MideVan.CtrNumero()
        Me.c_z0_txt = New System.Windows.Forms.Label()
        Me.c_p0_txt = New System.Windows.Forms.Label()
        Me.c_p1_txt = New System.Windows.Forms.Label()
        Me.c_z1_txt = New System.Windows.Forms.Label()
        Me.c_p1 = New MideVan.CtrNumero()
        Me.c_z1 = New MideVan.CtrNumero()
        Me.btn_ann = New System.Windows.Forms.Button()
        CType(Me.c_ncar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c_cascar
        '
        Me.c_cascar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cascar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_cascar.FormattingEnabled = True
        Me.c_cascar.Location = New System.Drawing.Point(12, 27)
        Me.c_cascar.Name = "c_cascar"
        Me.c_cascar.Size = New System.Drawing.Size(260, 21)
        Me.c_cascar.TabIndex = 88
        '
        'c_cascar_txt
        '
        Me.c_cascar_txt.AutoSize = True
        Me.c_cascar_txt.Location = New System.Drawing.Point(12, 9)
        Me.c_cascar_txt.Name = "c_cascar_txt"
        Me.c_cascar_txt.Size = New System.Drawing.Size(74, 13)
        Me.c_cascar_txt.TabIndex = 89
        Me.c_cascar_txt.Text = "Caso di carico"
        '
        'c_ztm
        '
        Me.c_ztm.BackColor = System.Drawing.Color.Transparent
        Me.c_ztm.ForeColor = System.Drawing.Color.Black
        Me.c_ztm.Location = New System.Drawing.Point(224, 55)
        Me.c_ztm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ztm.Name = "c_ztm"
        Me.c_ztm.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Dimensionless, MideVan.UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        Me.c_ztm.Size = New System.Drawing.Size(48, 20)
        Me.c_ztm.TabIndex = 129
        '
        'c_ztm_txt
        '
        Me.c_ztm_txt.AutoSize = True
        Me.c_ztm_txt.Location = New System.Drawing.Point(12, 58)
        Me.c_ztm_txt.Name = "c_ztm_txt"
        Me.c_ztm_txt.Size = New System.Drawing.Size(180, 13)
        Me.c_ztm_txt.TabIndex = 130
        Me.c_ztm_txt.Text = "Quota della testa muro in Dolmen 3D"
        '
        'c_ncar
        '
        Me.c_ncar.Location = New System.Drawing.Point(224, 169)
        Me.c_ncar.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.c_ncar.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.c_ncar.Name = "c_ncar"
        Me.c_ncar.Size = New System.Drawing.Size(48, 20)
        Me.c_ncar.TabIndex = 131
        Me.c_ncar.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'c_ncar_txt
        '
        Me.c_ncar_txt.AutoSize = True
        Me.c_ncar_txt.Location = New System.Drawing.Point(12, 171)
        Me.c_ncar_txt.Name = "c_ncar_txt"
        Me.c_ncar_txt.Size = New System.Drawing.Size(151, 13)
        Me.c_ncar_txt.TabIndex = 132
        Me.c_ncar_txt.Text = "Numero di suddivisioni verticali"
        '
        'bt_cnf
        '
        Me.bt_cnf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_cnf.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_cnf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_cnf.Image = CType(resources.GetObject("bt_cnf.Image"), System.Drawing.Image)
        Me.bt_cnf.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.bt_cnf.Location = New System.Drawing.Point(100, 226)
        Me.bt_cnf.Name = "bt_cnf"
        Me.bt_cnf.Size = New System.Drawing.Size(83, 25)
        Me.bt_cnf.TabIndex = 163
        Me.bt_cnf.Text = "      Conferma"
        Me.bt_cnf.UseVisualStyleBackColor = False
        '
        'c_desc
        '
        Me.c_desc.Location = New System.Drawing.Point(125, 195)
        Me.c_desc.MaxLength = 20
        Me.c_desc.Name = "c_desc"
        Me.c_desc.Size = New System.Drawing.Size(147, 20)
        Me.c_desc.TabIndex = 164
        '
        'c_desc_txt
        '
        Me.c_desc_txt.AutoSize = True
        Me.c_desc_txt.Location = New System.Drawing.Point(12, 198)
        Me.c_desc_txt.Name = "c_desc_txt"
        Me.c_desc_txt.Size = New System.Drawing.Size(62, 13)
        Me.c_desc_txt.TabIndex = 165
        Me.c_desc_txt.Text = "Descrizione"
        '
        'c_invsgn
        '
        Me.c_invsgn.AutoSize = True
        Me.c_invsgn.Location = New System.Drawing.Point(12, 82)
        Me.c_invsgn.Name = "c_invsgn"
        Me.c_invsgn.Size = New System.Drawing.Size(87, 17)
        Me.c_invsgn.TabIndex = 166
        Me.c_invsgn.Text = "Inverti segno"
        Me.c_invsgn.UseVisualStyleBackColor = True
        '
        'c_z0
        '
        Me.c_z0.BackColor = System.Drawing.Color.Transparent
        Me.c_z0.ForeColor = System.Drawing.Color.Black
        Me.c_z0.Location = New System.Drawing.Point(57, 110)
        Me.c_z0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_z0.Name = "c_z0"
        Me.c_z0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Dimensionless, MideVan.UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        Me.c_z0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Errore_di_presentazione, 2, 6, -1, 0)
        Me.c_z0.NumReadOnly = True
        Me.c_z0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_z0.Size = New System.Drawing.Size(48, 20)
        Me.c_z0.TabIndex = 167
        '
        'c_p0
        '
        Me.c_p0.BackColor = System.Drawing.Color.Transparent
        Me.c_p0.ForeColor = System.Drawing.Color.Black
        Me.c_p0.Location = New System.Drawing.Point(158, 110)
        Me.c_p0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_p0.Name = "c_p0"
        Me.c_p0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Peso_x_Volume_5_meno_2, MideVan.UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        Me.c_p0.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Errore_di_presentazione, 2, 6, -1, 0)
        Me.c_p0.NumReadOnly = True
        Me.c_p0.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_p0.Size = New System.Drawing.Size(78, 20)
        Me.c_p0.TabIndex = 168
        '
        'c_z0_txt
        '
        Me.c_z0_txt.AutoSize = True
        Me.c_z0_txt.Location = New System.Drawing.Point(30, 114)
        Me.c_z0_txt.Name = "c_z0_txt"
        Me.c_z0_txt.Size = New System.Drawing.Size(18, 13)
        Me.c_z0_txt.TabIndex = 169
        Me.c_z0_txt.Text = "z0"
        '
        'c_p0_txt
        '
        Me.c_p0_txt.AutoSize = True
        Me.c_p0_txt.Location = New System.Drawing.Point(122, 114)
        Me.c_p0_txt.Name = "c_p0_txt"
        Me.c_p0_txt.Size = New System.Drawing.Size(19, 13)
        Me.c_p0_txt.TabIndex = 170
        Me.c_p0_txt.Text = "-->"
        '
        'c_p1_txt
        '
        Me.c_p1_txt.AutoSize = True
        Me.c_p1_txt.Location = New System.Drawing.Point(122, 142)
        Me.c_p1_txt.Name = "c_p1_txt"
        Me.c_p1_txt.Size = New System.Drawing.Size(19, 13)
        Me.c_p1_txt.TabIndex = 174
        Me.c_p1_txt.Text = "-->"
        '
        'c_z1_txt
        '
        Me.c_z1_txt.AutoSize = True
        Me.c_z1_txt.Location = New System.Drawing.Point(30, 142)
        Me.c_z1_txt.Name = "c_z1_txt"
        Me.c_z1_txt.Size = New System.Drawing.Size(18, 13)
        Me.c_z1_txt.TabIndex = 173
        Me.c_z1_txt.Text = "z1"
        '
        'c_p1
        '
        Me.c_p1.BackColor = System.Drawing.Color.Transparent
        Me.c_p1.ForeColor = System.Drawing.Color.Black
        Me.c_p1.Location = New System.Drawing.Point(158, 138)
        Me.c_p1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_p1.Name = "c_p1"
        Me.c_p1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Peso_x_Volume_5_meno_2, MideVan.UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        Me.c_p1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Errore_di_presentazione, 2, 6, -1, 0)
        Me.c_p1.NumReadOnly = True
        Me.c_p1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_p1.Size = New System.Drawing.Size(78, 20)
        Me.c_p1.TabIndex = 172
        '
        'c_z1
        '
        Me.c_z1.BackColor = System.Drawing.Color.Transparent
        Me.c_z1.ForeColor = System.Drawing.Color.Black
        Me.c_z1.Location = New System.Drawing.Point(57, 138)
        Me.c_z1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_z1.Name = "c_z1"
        Me.c_z1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Dimensionless, MideVan.UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        Me.c_z1.NumOpzioni = New MideVan.UMis.OpzTestoNumero(MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Errore_di_presentazione, 2, 6, -1, 0)
        Me.c_z1.NumReadOnly = True
        Me.c_z1.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Nessuna
        Me.c_z1.Size = New System.Drawing.Size(48, 20)
        Me.c_z1.TabIndex = 171
        '
        'btn_ann
        '
        Me.btn_ann.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_ann.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_ann.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ann.Image = CType(resources.GetObject("btn_ann.Image"), System.Drawing.Image)
        Me.btn_ann.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_ann.Location = New System.Drawing.Point(189, 226)
        Me.btn_ann.Name = "btn_ann"
        Me.btn_ann.Size = New System.Drawing.Size(83, 25)
        Me.btn_ann.TabIndex = 175
        Me.btn_ann.Text = "     Annulla"
        Me.btn_ann.UseVisualStyleBackColor = False
        '
        'EspInDolmen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(284, 263)
        Me.Controls.Add(Me.btn_ann)
        Me.Controls.Add(Me.c_p1_txt)
        Me.Controls.Add(Me.c_z1_txt)
        Me.Controls.Add(Me.c_p1)
        Me.Controls.Add(Me.c_z1)
        Me.Controls.Add(Me.c_p0_txt)
        Me.Controls.Add(Me.c_z0_txt)
        Me.Controls.Add(Me.c_p0)
        Me.Controls.Add(Me.c_z0)
        Me.Controls.Add(Me.c_invsgn)
        Me.Controls.Add(Me.c_desc_txt)
        Me.Controls.Add(Me.c_desc)
        Me.Controls.Add(Me.bt_cnf)
        Me.Controls.Add(Me.c_ncar_txt)
        Me.Controls.Add(Me.c_ncar)
        Me.Controls.Add(Me.c_ztm_txt)
        Me.Controls.Add(Me.c_ztm)
        Me.Controls.Add(Me.c_cascar_txt)
        Me.Controls.Add(Me.c_cascar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EspInDolmen"
        Me.ShowInTaskbar = False
        Me.Text = "esporta carico in Dolmen 3D"
        CType(Me.c_ncar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_cascar As System.Windows.Forms.ComboBox
    Friend WithEvents c_cascar_txt As System.Windows.Forms.Label
    Friend WithEvents c_ztm As MideVan.CtrNumero
    Friend WithEvents c_ztm_txt As System.Windows.Forms.Label
    Friend WithEvents c_ncar As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_ncar_txt As System.Windows.Forms.Label
    Friend WithEvents bt_cnf As System.Windows.Forms.Button
    Friend WithEvents c_desc As System.Windows.Forms.TextBox
    Friend WithEvents c_desc_txt As System.Windows.Forms.Label
    Friend WithEvents c_invsgn As System.Windows.Forms.CheckBox
    Friend WithEvents c_z0 As MideVan.CtrNumero
    Friend WithEvents c_p0 As MideVan.CtrNumero
    Friend WithEvents c_z0_txt As System.Windows.Forms.Label
    Friend WithEvents c_p0_txt As System.Windows.Forms.Label
    Friend WithEvents c_p1_txt As System.Windows.Forms.Label
    Friend WithEvents c_z1_txt As System.Windows.Forms.Label
    Friend WithEvents c_p1 As MideVan.CtrNumero
    Friend WithEvents c_z1 As MideVan.CtrNumero
    Friend WithEvents btn_ann As System.Windows.Forms.Button
End Class
