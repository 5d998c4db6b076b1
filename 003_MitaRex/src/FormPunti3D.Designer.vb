<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPunti3D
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPunti3D))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c_bt_ann = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.c_pt = New MideVan.CtrGriStringhe()
        Me.c_nele_txt = New System.Windows.Forms.Label()
        Me.c_nele = New System.Windows.Forms.NumericUpDown()
        CType(Me.c_nele, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(230, 13)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Selezionare dei punti sul versante con il mouse:"
        '
        'c_bt_ann
        '
        Me.c_bt_ann.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ann.Image = CType(resources.GetObject("c_bt_ann.Image"), System.Drawing.Image)
        Me.c_bt_ann.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ann.Location = New System.Drawing.Point(142, 211)
        Me.c_bt_ann.Name = "c_bt_ann"
        Me.c_bt_ann.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ann.TabIndex = 95
        Me.c_bt_ann.Text = "    Annulla"
        Me.c_bt_ann.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(61, 211)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 94
        Me.c_bt_ok.Text = "    OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'c_pt
        '
        Me.c_pt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pt.AutoScroll = True
        Me.c_pt.AutoScrollMinSize = New System.Drawing.Size(21, 21)
        Me.c_pt.BackColor = System.Drawing.SystemColors.Window
        Me.c_pt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_pt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_pt.GriSegnala = MideVan.CtrGriStringhe.TabTipoSegnalazione.RigheNonAncoraggiate
        Me.c_pt.GriTitoloColLar = 20
        Me.c_pt.Location = New System.Drawing.Point(12, 27)
        Me.c_pt.Name = "c_pt"
        Me.c_pt.Size = New System.Drawing.Size(260, 152)
        Me.c_pt.TabIndex = 157
        '
        'c_nele_txt
        '
        Me.c_nele_txt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_nele_txt.AutoSize = True
        Me.c_nele_txt.Location = New System.Drawing.Point(13, 187)
        Me.c_nele_txt.Name = "c_nele_txt"
        Me.c_nele_txt.Size = New System.Drawing.Size(130, 13)
        Me.c_nele_txt.TabIndex = 158
        Me.c_nele_txt.Text = "Definisci numero elementi:"
        '
        'c_nele
        '
        Me.c_nele.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_nele.Location = New System.Drawing.Point(175, 185)
        Me.c_nele.Name = "c_nele"
        Me.c_nele.Size = New System.Drawing.Size(97, 20)
        Me.c_nele.TabIndex = 159
        '
        'FormPunti3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 246)
        Me.ControlBox = False
        Me.Controls.Add(Me.c_nele)
        Me.Controls.Add(Me.c_nele_txt)
        Me.Controls.Add(Me.c_pt)
        Me.Controls.Add(Me.c_bt_ann)
        Me.Controls.Add(Me.c_bt_ok)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPunti3D"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scegli punti 3D"
        CType(Me.c_nele, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_bt_ann As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents c_pt As MideVan.CtrGriStringhe
    Friend WithEvents c_nele_txt As System.Windows.Forms.Label
    Friend WithEvents c_nele As System.Windows.Forms.NumericUpDown
End Class
