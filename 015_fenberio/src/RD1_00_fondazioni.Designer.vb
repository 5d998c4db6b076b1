<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_fondazioni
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_fondazioni))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Bt_Chiudi_fond = New System.Windows.Forms.Button()
        Me.Bt_Annulla_fond = New System.Windows.Forms.Button()
        Me.Bt_SalvaChiu_fond = New System.Windows.Forms.Button()
        Me.Pb_ImmGusci_fond = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmTravi_fond = New System.Windows.Forms.PictureBox()
        Me.Pb_ImmNod_fond = New System.Windows.Forms.PictureBox()
        Me.Ck_ImmGusci_fond = New System.Windows.Forms.CheckBox()
        Me.Ck_ImmTravi_fond = New System.Windows.Forms.CheckBox()
        Me.Ck_gusci = New System.Windows.Forms.CheckBox()
        Me.Ck_travi = New System.Windows.Forms.CheckBox()
        Me.Ck_nodi = New System.Windows.Forms.CheckBox()
        Me.Lb_generazione_fond = New System.Windows.Forms.Label()
        Me.Pb_generazione_fond = New System.Windows.Forms.PictureBox()
        Me.Bt_aggiorna_fond = New System.Windows.Forms.Button()
        Me.Ck_ImmNod_fond = New System.Windows.Forms.CheckBox()
        Me.Bt_SalvaVis_fond = New System.Windows.Forms.Button()
        Me.Lb_titolo_cap = New System.Windows.Forms.Label()
        Me.Rt_fondazioni = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2.SuspendLayout()
        CType(Me.Pb_ImmGusci_fond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmTravi_fond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmNod_fond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_generazione_fond, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Bt_Chiudi_fond)
        Me.Panel2.Controls.Add(Me.Bt_Annulla_fond)
        Me.Panel2.Controls.Add(Me.Bt_SalvaChiu_fond)
        Me.Panel2.Controls.Add(Me.Pb_ImmGusci_fond)
        Me.Panel2.Controls.Add(Me.Pb_ImmTravi_fond)
        Me.Panel2.Controls.Add(Me.Pb_ImmNod_fond)
        Me.Panel2.Controls.Add(Me.Ck_ImmGusci_fond)
        Me.Panel2.Controls.Add(Me.Ck_ImmTravi_fond)
        Me.Panel2.Controls.Add(Me.Ck_gusci)
        Me.Panel2.Controls.Add(Me.Ck_travi)
        Me.Panel2.Controls.Add(Me.Ck_nodi)
        Me.Panel2.Controls.Add(Me.Lb_generazione_fond)
        Me.Panel2.Controls.Add(Me.Pb_generazione_fond)
        Me.Panel2.Controls.Add(Me.Bt_aggiorna_fond)
        Me.Panel2.Controls.Add(Me.Ck_ImmNod_fond)
        Me.Panel2.Controls.Add(Me.Bt_SalvaVis_fond)
        Me.Panel2.Controls.Add(Me.Lb_titolo_cap)
        Me.Panel2.Location = New System.Drawing.Point(0, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(380, 656)
        Me.Panel2.TabIndex = 10
        '
        'Bt_Chiudi_fond
        '
        Me.Bt_Chiudi_fond.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Chiudi_fond.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Chiudi_fond.ForeColor = System.Drawing.Color.Black
        Me.Bt_Chiudi_fond.Image = CType(resources.GetObject("Bt_Chiudi_fond.Image"), System.Drawing.Image)
        Me.Bt_Chiudi_fond.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Chiudi_fond.Location = New System.Drawing.Point(175, 548)
        Me.Bt_Chiudi_fond.Name = "Bt_Chiudi_fond"
        Me.Bt_Chiudi_fond.Size = New System.Drawing.Size(70, 25)
        Me.Bt_Chiudi_fond.TabIndex = 9
        Me.Bt_Chiudi_fond.Text = "Chiudi"
        Me.Bt_Chiudi_fond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Chiudi_fond.UseVisualStyleBackColor = True
        '
        'Bt_Annulla_fond
        '
        Me.Bt_Annulla_fond.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Annulla_fond.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Annulla_fond.ForeColor = System.Drawing.Color.Black
        Me.Bt_Annulla_fond.Image = CType(resources.GetObject("Bt_Annulla_fond.Image"), System.Drawing.Image)
        Me.Bt_Annulla_fond.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Annulla_fond.Location = New System.Drawing.Point(251, 549)
        Me.Bt_Annulla_fond.Name = "Bt_Annulla_fond"
        Me.Bt_Annulla_fond.Size = New System.Drawing.Size(80, 25)
        Me.Bt_Annulla_fond.TabIndex = 10
        Me.Bt_Annulla_fond.Text = "Annulla"
        Me.Bt_Annulla_fond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Annulla_fond.UseVisualStyleBackColor = True
        '
        'Bt_SalvaChiu_fond
        '
        Me.Bt_SalvaChiu_fond.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaChiu_fond.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaChiu_fond.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaChiu_fond.Image = CType(resources.GetObject("Bt_SalvaChiu_fond.Image"), System.Drawing.Image)
        Me.Bt_SalvaChiu_fond.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaChiu_fond.Location = New System.Drawing.Point(47, 548)
        Me.Bt_SalvaChiu_fond.Name = "Bt_SalvaChiu_fond"
        Me.Bt_SalvaChiu_fond.Size = New System.Drawing.Size(125, 25)
        Me.Bt_SalvaChiu_fond.TabIndex = 8
        Me.Bt_SalvaChiu_fond.Text = "Salva e Chiudi"
        Me.Bt_SalvaChiu_fond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaChiu_fond.UseVisualStyleBackColor = True
        '
        'Pb_ImmGusci_fond
        '
        Me.Pb_ImmGusci_fond.BackColor = System.Drawing.Color.White
        Me.Pb_ImmGusci_fond.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmGusci_fond.Image = CType(resources.GetObject("Pb_ImmGusci_fond.Image"), System.Drawing.Image)
        Me.Pb_ImmGusci_fond.Location = New System.Drawing.Point(350, 174)
        Me.Pb_ImmGusci_fond.Name = "Pb_ImmGusci_fond"
        Me.Pb_ImmGusci_fond.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmGusci_fond.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmGusci_fond.TabIndex = 137
        Me.Pb_ImmGusci_fond.TabStop = False
        '
        'Pb_ImmTravi_fond
        '
        Me.Pb_ImmTravi_fond.BackColor = System.Drawing.Color.White
        Me.Pb_ImmTravi_fond.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmTravi_fond.Image = CType(resources.GetObject("Pb_ImmTravi_fond.Image"), System.Drawing.Image)
        Me.Pb_ImmTravi_fond.Location = New System.Drawing.Point(350, 127)
        Me.Pb_ImmTravi_fond.Name = "Pb_ImmTravi_fond"
        Me.Pb_ImmTravi_fond.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmTravi_fond.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmTravi_fond.TabIndex = 136
        Me.Pb_ImmTravi_fond.TabStop = False
        '
        'Pb_ImmNod_fond
        '
        Me.Pb_ImmNod_fond.BackColor = System.Drawing.Color.White
        Me.Pb_ImmNod_fond.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmNod_fond.Image = CType(resources.GetObject("Pb_ImmNod_fond.Image"), System.Drawing.Image)
        Me.Pb_ImmNod_fond.Location = New System.Drawing.Point(350, 80)
        Me.Pb_ImmNod_fond.Name = "Pb_ImmNod_fond"
        Me.Pb_ImmNod_fond.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmNod_fond.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmNod_fond.TabIndex = 135
        Me.Pb_ImmNod_fond.TabStop = False
        '
        'Ck_ImmGusci_fond
        '
        Me.Ck_ImmGusci_fond.AutoSize = True
        Me.Ck_ImmGusci_fond.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmGusci_fond.Location = New System.Drawing.Point(42, 173)
        Me.Ck_ImmGusci_fond.Name = "Ck_ImmGusci_fond"
        Me.Ck_ImmGusci_fond.Size = New System.Drawing.Size(284, 17)
        Me.Ck_ImmGusci_fond.TabIndex = 5
        Me.Ck_ImmGusci_fond.Text = "Immagini con evidenziati i  gusci alla Winkler"
        Me.Ck_ImmGusci_fond.UseVisualStyleBackColor = True
        '
        'Ck_ImmTravi_fond
        '
        Me.Ck_ImmTravi_fond.AutoSize = True
        Me.Ck_ImmTravi_fond.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmTravi_fond.Location = New System.Drawing.Point(42, 126)
        Me.Ck_ImmTravi_fond.Name = "Ck_ImmTravi_fond"
        Me.Ck_ImmTravi_fond.Size = New System.Drawing.Size(288, 17)
        Me.Ck_ImmTravi_fond.TabIndex = 3
        Me.Ck_ImmTravi_fond.Text = "Immagini con evidenziate le travi alla Winkler"
        Me.Ck_ImmTravi_fond.UseVisualStyleBackColor = True
        '
        'Ck_gusci
        '
        Me.Ck_gusci.AutoSize = True
        Me.Ck_gusci.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_gusci.Location = New System.Drawing.Point(24, 149)
        Me.Ck_gusci.Name = "Ck_gusci"
        Me.Ck_gusci.Size = New System.Drawing.Size(157, 18)
        Me.Ck_gusci.TabIndex = 4
        Me.Ck_gusci.Text = "3 - Gusci alla Winkler"
        Me.Ck_gusci.UseVisualStyleBackColor = True
        '
        'Ck_travi
        '
        Me.Ck_travi.AutoSize = True
        Me.Ck_travi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_travi.Location = New System.Drawing.Point(24, 102)
        Me.Ck_travi.Name = "Ck_travi"
        Me.Ck_travi.Size = New System.Drawing.Size(153, 18)
        Me.Ck_travi.TabIndex = 2
        Me.Ck_travi.Text = "2 - Travi alla Winkler"
        Me.Ck_travi.UseVisualStyleBackColor = True
        '
        'Ck_nodi
        '
        Me.Ck_nodi.AutoSize = True
        Me.Ck_nodi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_nodi.Location = New System.Drawing.Point(24, 55)
        Me.Ck_nodi.Name = "Ck_nodi"
        Me.Ck_nodi.Size = New System.Drawing.Size(130, 18)
        Me.Ck_nodi.TabIndex = 0
        Me.Ck_nodi.Text = "1 - Nodi vincolati"
        Me.Ck_nodi.UseVisualStyleBackColor = True
        '
        'Lb_generazione_fond
        '
        Me.Lb_generazione_fond.AutoSize = True
        Me.Lb_generazione_fond.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_generazione_fond.ForeColor = System.Drawing.Color.ForestGreen
        Me.Lb_generazione_fond.Location = New System.Drawing.Point(103, 489)
        Me.Lb_generazione_fond.Name = "Lb_generazione_fond"
        Me.Lb_generazione_fond.Size = New System.Drawing.Size(196, 14)
        Me.Lb_generazione_fond.TabIndex = 129
        Me.Lb_generazione_fond.Text = "Sto generando la relazione..."
        Me.Lb_generazione_fond.Visible = False
        '
        'Pb_generazione_fond
        '
        Me.Pb_generazione_fond.Image = CType(resources.GetObject("Pb_generazione_fond.Image"), System.Drawing.Image)
        Me.Pb_generazione_fond.Location = New System.Drawing.Point(65, 479)
        Me.Pb_generazione_fond.Name = "Pb_generazione_fond"
        Me.Pb_generazione_fond.Size = New System.Drawing.Size(32, 32)
        Me.Pb_generazione_fond.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_generazione_fond.TabIndex = 128
        Me.Pb_generazione_fond.TabStop = False
        Me.Pb_generazione_fond.Visible = False
        '
        'Bt_aggiorna_fond
        '
        Me.Bt_aggiorna_fond.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_aggiorna_fond.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_aggiorna_fond.ForeColor = System.Drawing.Color.Black
        Me.Bt_aggiorna_fond.Image = CType(resources.GetObject("Bt_aggiorna_fond.Image"), System.Drawing.Image)
        Me.Bt_aggiorna_fond.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_aggiorna_fond.Location = New System.Drawing.Point(31, 517)
        Me.Bt_aggiorna_fond.Name = "Bt_aggiorna_fond"
        Me.Bt_aggiorna_fond.Size = New System.Drawing.Size(160, 25)
        Me.Bt_aggiorna_fond.TabIndex = 6
        Me.Bt_aggiorna_fond.Text = "Aggiorna anteprima"
        Me.Bt_aggiorna_fond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_aggiorna_fond.UseVisualStyleBackColor = True
        '
        'Ck_ImmNod_fond
        '
        Me.Ck_ImmNod_fond.AutoSize = True
        Me.Ck_ImmNod_fond.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmNod_fond.Location = New System.Drawing.Point(42, 79)
        Me.Ck_ImmNod_fond.Name = "Ck_ImmNod_fond"
        Me.Ck_ImmNod_fond.Size = New System.Drawing.Size(255, 17)
        Me.Ck_ImmNod_fond.TabIndex = 1
        Me.Ck_ImmNod_fond.Text = "Immagini con evidenziati i nodi vincolati"
        Me.Ck_ImmNod_fond.UseVisualStyleBackColor = True
        '
        'Bt_SalvaVis_fond
        '
        Me.Bt_SalvaVis_fond.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaVis_fond.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaVis_fond.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaVis_fond.Image = CType(resources.GetObject("Bt_SalvaVis_fond.Image"), System.Drawing.Image)
        Me.Bt_SalvaVis_fond.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaVis_fond.Location = New System.Drawing.Point(197, 517)
        Me.Bt_SalvaVis_fond.Name = "Bt_SalvaVis_fond"
        Me.Bt_SalvaVis_fond.Size = New System.Drawing.Size(150, 25)
        Me.Bt_SalvaVis_fond.TabIndex = 7
        Me.Bt_SalvaVis_fond.Text = "Salva e Visualizza"
        Me.Bt_SalvaVis_fond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaVis_fond.UseVisualStyleBackColor = True
        '
        'Lb_titolo_cap
        '
        Me.Lb_titolo_cap.AutoSize = True
        Me.Lb_titolo_cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_titolo_cap.Location = New System.Drawing.Point(3, 12)
        Me.Lb_titolo_cap.Name = "Lb_titolo_cap"
        Me.Lb_titolo_cap.Size = New System.Drawing.Size(219, 20)
        Me.Lb_titolo_cap.TabIndex = 13
        Me.Lb_titolo_cap.Text = "Relazione sulle fondazioni"
        '
        'Rt_fondazioni
        '
        Me.Rt_fondazioni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Rt_fondazioni.BackColor = System.Drawing.Color.GhostWhite
        Me.Rt_fondazioni.Location = New System.Drawing.Point(386, 2)
        Me.Rt_fondazioni.Name = "Rt_fondazioni"
        Me.Rt_fondazioni.ReadOnly = True
        Me.Rt_fondazioni.Size = New System.Drawing.Size(596, 656)
        Me.Rt_fondazioni.TabIndex = 11
        Me.Rt_fondazioni.Text = ""
        '
        'RD1_00_fondazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Rt_fondazioni)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RD1_00_fondazioni"
        Me.Text = "RD1_00_fondazioni"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Pb_ImmGusci_fond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmTravi_fond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmNod_fond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_generazione_fond, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Lb_generazione_fond As System.Windows.Forms.Label
    Friend WithEvents Pb_generazione_fond As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_aggiorna_fond As System.Windows.Forms.Button
    Friend WithEvents Ck_ImmNod_fond As System.Windows.Forms.CheckBox
    Friend WithEvents Bt_SalvaVis_fond As System.Windows.Forms.Button
    Friend WithEvents Lb_titolo_cap As System.Windows.Forms.Label
    Friend WithEvents Rt_fondazioni As System.Windows.Forms.RichTextBox
    Friend WithEvents Ck_ImmGusci_fond As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_ImmTravi_fond As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_gusci As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_travi As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_nodi As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmGusci_fond As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_ImmTravi_fond As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_ImmNod_fond As System.Windows.Forms.PictureBox
    Friend WithEvents Bt_Chiudi_fond As System.Windows.Forms.Button
    Friend WithEvents Bt_Annulla_fond As System.Windows.Forms.Button
    Friend WithEvents Bt_SalvaChiu_fond As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
