<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTraiettorie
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTraiettorie))
        Me.c_tsc0 = New System.Windows.Forms.ToolStripContainer()
        Me.c_status = New System.Windows.Forms.StatusStrip()
        Me.c_status_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_cmdtitolo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_cmdtesto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_xy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_tra = New MideVan.CtrMas3Traiettorie()
        Me.c_menu = New System.Windows.Forms.MenuStrip()
        Me.m_stru = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru_espshp = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_stru_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool = New System.Windows.Forms.ToolStrip()
        Me.c_tool_esci = New System.Windows.Forms.ToolStripButton()
        Me.c_salvafile = New System.Windows.Forms.SaveFileDialog()
        Me.c_tsc0.BottomToolStripPanel.SuspendLayout()
        Me.c_tsc0.ContentPanel.SuspendLayout()
        Me.c_tsc0.TopToolStripPanel.SuspendLayout()
        Me.c_tsc0.SuspendLayout()
        Me.c_status.SuspendLayout()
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
        Me.c_tsc0.ContentPanel.Controls.Add(Me.c_tra)
        Me.c_tsc0.ContentPanel.Size = New System.Drawing.Size(802, 525)
        Me.c_tsc0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tsc0.Location = New System.Drawing.Point(0, 0)
        Me.c_tsc0.Name = "c_tsc0"
        Me.c_tsc0.Size = New System.Drawing.Size(802, 596)
        Me.c_tsc0.TabIndex = 1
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
        Me.c_status.Size = New System.Drawing.Size(802, 22)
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
        'c_tra
        '
        Me.c_tra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tra.Location = New System.Drawing.Point(0, 0)
        Me.c_tra.Name = "c_tra"
        Me.c_tra.Size = New System.Drawing.Size(802, 525)
        Me.c_tra.TabIndex = 0
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stru})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(802, 24)
        Me.c_menu.TabIndex = 6
        Me.c_menu.Text = "MenuStrip1"
        '
        'm_stru
        '
        Me.m_stru.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stru_espshp, Me.m_stru_esci, Me.ToolStripSeparator1})
        Me.m_stru.Name = "m_stru"
        Me.m_stru.Size = New System.Drawing.Size(71, 20)
        Me.m_stru.Text = "Strumenti"
        '
        'm_stru_espshp
        '
        Me.m_stru_espshp.Image = CType(resources.GetObject("m_stru_espshp.Image"), System.Drawing.Image)
        Me.m_stru_espshp.Name = "m_stru_espshp"
        Me.m_stru_espshp.Size = New System.Drawing.Size(189, 22)
        Me.m_stru_espshp.Text = "Esporta ESRI Shapefile"
        '
        'm_stru_esci
        '
        Me.m_stru_esci.Image = CType(resources.GetObject("m_stru_esci.Image"), System.Drawing.Image)
        Me.m_stru_esci.Name = "m_stru_esci"
        Me.m_stru_esci.Size = New System.Drawing.Size(189, 22)
        Me.m_stru_esci.Text = "Esci"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'c_tool
        '
        Me.c_tool.Dock = System.Windows.Forms.DockStyle.None
        Me.c_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_tool_esci})
        Me.c_tool.Location = New System.Drawing.Point(3, 24)
        Me.c_tool.Name = "c_tool"
        Me.c_tool.Size = New System.Drawing.Size(35, 25)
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
        'FormTraiettorie
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(802, 596)
        Me.Controls.Add(Me.c_tsc0)
        Me.KeyPreview = True
        Me.Name = "FormTraiettorie"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Traiettorie"
        Me.c_tsc0.BottomToolStripPanel.ResumeLayout(False)
        Me.c_tsc0.BottomToolStripPanel.PerformLayout()
        Me.c_tsc0.ContentPanel.ResumeLayout(False)
        Me.c_tsc0.TopToolStripPanel.ResumeLayout(False)
        Me.c_tsc0.TopToolStripPanel.PerformLayout()
        Me.c_tsc0.ResumeLayout(False)
        Me.c_tsc0.PerformLayout()
        Me.c_status.ResumeLayout(False)
        Me.c_status.PerformLayout()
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
    Friend WithEvents c_tool As System.Windows.Forms.ToolStrip
    Friend WithEvents c_tra As MideVan.CtrMas3Traiettorie
    Friend WithEvents c_tool_esci As System.Windows.Forms.ToolStripButton
    Friend WithEvents m_stru As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_stru_esci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_stru_espshp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_salvafile As System.Windows.Forms.SaveFileDialog
End Class
