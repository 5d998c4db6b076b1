<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormProfilo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormProfilo))
        Me.c_tsc0 = New System.Windows.Forms.ToolStripContainer()
        Me.c_status = New System.Windows.Forms.StatusStrip()
        Me.c_status_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_cmdtitolo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_cmdtesto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_xy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_cad = New MideVan.CtrMiniCad()
        Me.c_menu = New System.Windows.Forms.MenuStrip()
        Me.m_stru = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool = New System.Windows.Forms.ToolStrip()
        Me.c_tool_esci = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_agg = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_spec = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_tramen = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_trapiu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_esp_georocce = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_saldxf = New System.Windows.Forms.ToolStripButton()
        Me.c_salvafile = New System.Windows.Forms.SaveFileDialog()
        Me.c_tsc0.BottomToolStripPanel.SuspendLayout()
        Me.c_tsc0.ContentPanel.SuspendLayout()
        Me.c_tsc0.TopToolStripPanel.SuspendLayout()
        Me.c_tsc0.SuspendLayout()
        Me.c_status.SuspendLayout()
        CType(Me.c_cad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_menu.SuspendLayout()
        Me.c_tool.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_tsc0
        '
        '
        'c_tsc0.BottomToolStripPanel
        '
        Me.c_tsc0.BottomToolStripPanel.Controls.Add(Me.c_status)
        '
        'c_tsc0.ContentPanel
        '
        Me.c_tsc0.ContentPanel.Controls.Add(Me.c_cad)
        Me.c_tsc0.ContentPanel.Size = New System.Drawing.Size(714, 516)
        Me.c_tsc0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tsc0.Location = New System.Drawing.Point(0, 0)
        Me.c_tsc0.Name = "c_tsc0"
        Me.c_tsc0.Size = New System.Drawing.Size(714, 587)
        Me.c_tsc0.TabIndex = 2
        Me.c_tsc0.Text = "ToolStripContainer1"
        '
        'c_tsc0.TopToolStripPanel
        '
        Me.c_tsc0.TopToolStripPanel.Controls.Add(Me.c_menu)
        Me.c_tsc0.TopToolStripPanel.Controls.Add(Me.c_tool)
        '
        'c_status
        '
        Me.c_status.Dock = System.Windows.Forms.DockStyle.None
        Me.c_status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_status_txt, Me.c_status_cmdtitolo, Me.c_status_cmdtesto, Me.c_status_xy})
        Me.c_status.Location = New System.Drawing.Point(0, 0)
        Me.c_status.Name = "c_status"
        Me.c_status.Size = New System.Drawing.Size(714, 22)
        Me.c_status.TabIndex = 5
        '
        'c_status_txt
        '
        Me.c_status_txt.Name = "c_status_txt"
        Me.c_status_txt.Size = New System.Drawing.Size(0, 17)
        '
        'c_status_cmdtitolo
        '
        Me.c_status_cmdtitolo.Name = "c_status_cmdtitolo"
        Me.c_status_cmdtitolo.Size = New System.Drawing.Size(0, 17)
        '
        'c_status_cmdtesto
        '
        Me.c_status_cmdtesto.Name = "c_status_cmdtesto"
        Me.c_status_cmdtesto.Size = New System.Drawing.Size(0, 17)
        '
        'c_status_xy
        '
        Me.c_status_xy.Name = "c_status_xy"
        Me.c_status_xy.Size = New System.Drawing.Size(0, 17)
        '
        'c_cad
        '
        Me.c_cad.BackColor = System.Drawing.SystemColors.Window
        Me.c_cad.CadDisegnaLimiti = True
        Me.c_cad.CadMarginiDisegnoPixel = 8
        Me.c_cad.CadMarginiPixel = 12
        Me.c_cad.CadMarginiTestoPixel = 10
        Me.c_cad.CadModoMargini = MideVan.CtrMiniCad.ModoMargini.OffsetXY
        Me.c_cad.CadNodiAttivi = True
        Me.c_cad.CadNodiDistanza = 15
        Me.c_cad.CadSoloLimitiTZ = False
        Me.c_cad.CadTrappolaAttiva = True
        Me.c_cad.CadTrappolaDistanza = 15
        Me.c_cad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_cad.Location = New System.Drawing.Point(0, 0)
        Me.c_cad.Name = "c_cad"
        Me.c_cad.Size = New System.Drawing.Size(714, 516)
        Me.c_cad.TabIndex = 3
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stru})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(714, 24)
        Me.c_menu.TabIndex = 6
        Me.c_menu.Text = "MenuStrip1"
        '
        'm_stru
        '
        Me.m_stru.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stru_esci, Me.ToolStripSeparator1})
        Me.m_stru.Name = "m_stru"
        Me.m_stru.Size = New System.Drawing.Size(71, 20)
        Me.m_stru.Text = "Strumenti"
        '
        'm_stru_esci
        '
        Me.m_stru_esci.Image = CType(resources.GetObject("m_stru_esci.Image"), System.Drawing.Image)
        Me.m_stru_esci.Name = "m_stru_esci"
        Me.m_stru_esci.Size = New System.Drawing.Size(94, 22)
        Me.m_stru_esci.Text = "Esci"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(91, 6)
        '
        'c_tool
        '
        Me.c_tool.Dock = System.Windows.Forms.DockStyle.None
        Me.c_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_tool_esci, Me.ToolStripSeparator2, Me.c_tool_agg, Me.c_tool_spec, Me.ToolStripSeparator3, Me.c_tool_tramen, Me.c_tool_trapiu, Me.ToolStripSeparator4, Me.c_tool_esp_georocce, Me.c_tool_saldxf})
        Me.c_tool.Location = New System.Drawing.Point(3, 24)
        Me.c_tool.Name = "c_tool"
        Me.c_tool.Size = New System.Drawing.Size(191, 25)
        Me.c_tool.TabIndex = 7
        '
        'c_tool_esci
        '
        Me.c_tool_esci.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_esci.Image = CType(resources.GetObject("c_tool_esci.Image"), System.Drawing.Image)
        Me.c_tool_esci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_esci.Name = "c_tool_esci"
        Me.c_tool_esci.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_esci.Text = "Esci"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_agg
        '
        Me.c_tool_agg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_agg.Image = CType(resources.GetObject("c_tool_agg.Image"), System.Drawing.Image)
        Me.c_tool_agg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_agg.Name = "c_tool_agg"
        Me.c_tool_agg.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_agg.Text = "Aggiorna"
        '
        'c_tool_spec
        '
        Me.c_tool_spec.CheckOnClick = True
        Me.c_tool_spec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_spec.Image = CType(resources.GetObject("c_tool_spec.Image"), System.Drawing.Image)
        Me.c_tool_spec.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_spec.Name = "c_tool_spec"
        Me.c_tool_spec.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_spec.Text = "Specchia"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_tramen
        '
        Me.c_tool_tramen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_tramen.Image = CType(resources.GetObject("c_tool_tramen.Image"), System.Drawing.Image)
        Me.c_tool_tramen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_tramen.Name = "c_tool_tramen"
        Me.c_tool_tramen.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_tramen.Text = "Trasla SX"
        '
        'c_tool_trapiu
        '
        Me.c_tool_trapiu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_trapiu.Image = CType(resources.GetObject("c_tool_trapiu.Image"), System.Drawing.Image)
        Me.c_tool_trapiu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_trapiu.Name = "c_tool_trapiu"
        Me.c_tool_trapiu.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_trapiu.Text = "Trasla DX"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_esp_georocce
        '
        Me.c_tool_esp_georocce.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_esp_georocce.Image = CType(resources.GetObject("c_tool_esp_georocce.Image"), System.Drawing.Image)
        Me.c_tool_esp_georocce.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_esp_georocce.Name = "c_tool_esp_georocce"
        Me.c_tool_esp_georocce.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_esp_georocce.Text = "Esporta in IS GeoRocce"
        '
        'c_tool_saldxf
        '
        Me.c_tool_saldxf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_saldxf.Image = CType(resources.GetObject("c_tool_saldxf.Image"), System.Drawing.Image)
        Me.c_tool_saldxf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_saldxf.Name = "c_tool_saldxf"
        Me.c_tool_saldxf.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_saldxf.Text = "Salva DXF"
        '
        'FormProfilo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(714, 587)
        Me.Controls.Add(Me.c_tsc0)
        Me.KeyPreview = True
        Me.Name = "FormProfilo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Profilo Sezionato"
        Me.c_tsc0.BottomToolStripPanel.ResumeLayout(False)
        Me.c_tsc0.BottomToolStripPanel.PerformLayout()
        Me.c_tsc0.ContentPanel.ResumeLayout(False)
        Me.c_tsc0.TopToolStripPanel.ResumeLayout(False)
        Me.c_tsc0.TopToolStripPanel.PerformLayout()
        Me.c_tsc0.ResumeLayout(False)
        Me.c_tsc0.PerformLayout()
        Me.c_status.ResumeLayout(False)
        Me.c_status.PerformLayout()
        CType(Me.c_cad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_tsc0 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents c_status As System.Windows.Forms.StatusStrip
    Friend WithEvents c_status_txt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_cmdtitolo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_cmdtesto As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_xy As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_menu As System.Windows.Forms.MenuStrip
    Friend WithEvents m_stru As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_stru_esci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_tool As System.Windows.Forms.ToolStrip
    Friend WithEvents c_tool_esci As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_tool_agg As System.Windows.Forms.ToolStripButton
    Friend WithEvents c_cad As MideVan.CtrMiniCad
    Friend WithEvents c_tool_spec As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_tool_tramen As System.Windows.Forms.ToolStripButton
    Friend WithEvents c_tool_trapiu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_tool_saldxf As System.Windows.Forms.ToolStripButton
    Friend WithEvents c_salvafile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents c_tool_esp_georocce As System.Windows.Forms.ToolStripButton
End Class
