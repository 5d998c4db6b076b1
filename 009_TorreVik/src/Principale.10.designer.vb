Partial Class Principale
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart16()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        Me.Label154.TabIndex = 112
        Me.Label154.Text = "ter. ="
        '
        'ComboBox16
        '
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Items.AddRange(New Object() {"trivellato", "infisso", "ad elica continua", "micropalo"})
        Me.ComboBox16.Location = New System.Drawing.Point(41, 76)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(91, 21)
        Me.ComboBox16.TabIndex = 111
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.Location = New System.Drawing.Point(95, 62)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(107, 12)
        Me.Label155.TabIndex = 110
        Me.Label155.Text = "(inclinazione dello strato)"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.Location = New System.Drawing.Point(20, 60)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(19, 14)
        Me.Label156.TabIndex = 109
        Me.Label156.Text = "i ="
        '
        'CtrNumero15
        '
        Me.CtrNumero15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero15.Location = New System.Drawing.Point(41, 57)
        Me.CtrNumero15.Margin = New System.Windows.Forms.Padding(4)
        Me.CtrNumero15.Name = "CtrNumero15"
        Me.CtrNumero15.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nd, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero15.Size = New System.Drawing.Size(37, 20)
        Me.CtrNumero15.TabIndex = 108
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(5, 11)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(154, 20)
        Me.TextBox4.TabIndex = 95
        Me.TextBox4.Text = "descrizione"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.Location = New System.Drawing.Point(95, 43)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(150, 12)
        Me.Label157.TabIndex = 21
        Me.Label157.Text = "(profondità di partenza dello strato)"
        '
        'CtrNumero16
        '
        Me.CtrNumero16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero16.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero16.Location = New System.Drawing.Point(41, 38)
        Me.CtrNumero16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero16.Name = "CtrNumero16"
        Me.CtrNumero16.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.nd, MideVan.UMis.TipoDimensione.nessuna, 1.0R)
        Me.CtrNumero16.NumValore = 40.0R
        Me.CtrNumero16.Size = New System.Drawing.Size(48, 20)
        Me.CtrNumero16.TabIndex = 19
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.Location = New System.Drawing.Point(16, 41)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(23, 14)
        Me.Label158.TabIndex = 20
        Me.Label158.Text = "h ="
        '
        'c_cmd_coda
        '
        Me.c_cmd_coda.NumeroMax = 2
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 50
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'c_stb_lin_fr
        '
        Me.c_stb_lin_fr.Image = CType(resources.GetObject("c_stb_lin_fr.Image"), System.Drawing.Image)
        Me.c_stb_lin_fr.Name = "c_stb_lin_fr"
        Me.c_stb_lin_fr.Size = New System.Drawing.Size(152, 22)
        Me.c_stb_lin_fr.Text = "FR"
        '
        'Principale
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1124, 1018)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Principale"
        Me.Text = "TorreVik"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.p_riavvioanalisi.ResumeLayout(False)
        Me.p_riavvioanalisi.PerformLayout()
        Me.p_news.ResumeLayout(False)
        Me.Panel49.ResumeLayout(False)
        Me.lb_aspetta.ResumeLayout(False)
        Me.p_opzioni.ResumeLayout(False)
        Me.p_opzioni.PerformLayout()
        Me.p_viste.ResumeLayout(False)
        Me.p_viste.PerformLayout()
        CType(Me.cad_principale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menu_mouse.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.CtrPanColonna_Muro.ResumeLayout(False)
        Me.CtrTendinaMuro_Elevazione.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.CtrTendinaMuro_Rivestimento.ResumeLayout(False)
        Me.Panel57.ResumeLayout(False)
        Me.Panel57.PerformLayout()
        Me.CtrTendinaMuro_Mensola.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.CtrPanColonna_Mens.ResumeLayout(False)
        Me.CtrTendinaMens_monte.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.CtrTendinaMens_valle.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.CtrPanColonna_dente.ResumeLayout(False)
        Me.CtrTendinaDent_disp.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.gb_dent.ResumeLayout(False)
        Me.gb_dent.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.CtrPanColonna_pali.ResumeLayout(False)
        Me.CtrTendinaPali_disp.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.gb_spt.ResumeLayout(False)
        Me.gb_spt.PerformLayout()
        Me.gb_pali.ResumeLayout(False)
        Me.gb_pali.PerformLayout()
        Me.gb_pali_micro.ResumeLayout(False)
        Me.gb_pali_micro.PerformLayout()
        Me.gb_pali_NOmicro.ResumeLayout(False)
        Me.gb_pali_NOmicro.PerformLayout()
        CType(Me.c_pali_cls_bnu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.CtrPanColonna_Tir.ResumeLayout(False)
        Me.CtrTendinaTir_disp.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.gb_bulb.ResumeLayout(False)
        Me.gb_bulb.PerformLayout()
        Me.p_tir_nspt.ResumeLayout(False)
        Me.p_tir_nspt.PerformLayout()
        Me.Panel51.ResumeLayout(False)
        Me.Panel51.PerformLayout()
        Me.gb_tir.ResumeLayout(False)
        Me.gb_tir.PerformLayout()
        Me.CtrPanTendina3.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        Me.gb_vin.ResumeLayout(False)
        Me.gb_vin.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.CtrPancolonna_terreno.ResumeLayout(False)
        Me.CtrPanTendinaTer_profili.ResumeLayout(False)
        Me.CtrPanTendinaTer_profili.PerformLayout()
        Me.CtrPanTendinaTer_strati.ResumeLayout(False)
        Me.p_str_tipo_libero.ResumeLayout(False)
        Me.p_str_tipo_libero.PerformLayout()
        Me.CtrPanTendinaTer_zone.ResumeLayout(False)
        Me.CtrPanTendinaTer_falda.ResumeLayout(False)
        Me.CtrPanTendinaTer_falda.PerformLayout()
        Me.p_falda.ResumeLayout(False)
        Me.p_falda.PerformLayout()
        Me.CtrPanTendinaTer_terreni.ResumeLayout(False)
        Me.CtrPanTendinaTer_terreni.PerformLayout()
        Me.Panel52.ResumeLayout(False)
        Me.Panel52.PerformLayout()
        CType(Me.pb_ter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.CtrPancolonna_carichi.ResumeLayout(False)
        Me.CtrPanTendinaCar_Punt.ResumeLayout(False)
        Me.gb_TcarN.ResumeLayout(False)
        Me.gb_TcarN.PerformLayout()
        Me.gb_TcarP.ResumeLayout(False)
        Me.gb_TcarP.PerformLayout()
        Me.CtrPanTendinaCar_Testa.ResumeLayout(False)
        Me.gb_tst.ResumeLayout(False)
        Me.gb_tst.PerformLayout()
        Me.CtrPanTendinaCar_StruPun.ResumeLayout(False)
        Me.gb_ScarP.ResumeLayout(False)
        Me.gb_ScarP.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.p_stab.ResumeLayout(False)
        Me.p_stab.PerformLayout()
        Me.p_ant_rel.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.p_vis_ris.ResumeLayout(False)
        Me.p_vis_ris.PerformLayout()
        Me.Panel43.ResumeLayout(False)
        Me.Panel38.ResumeLayout(False)
        Me.Panel46.ResumeLayout(False)
        Me.Panel46.PerformLayout()
        Me.Panel39.ResumeLayout(False)
        Me.Panel39.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.Panel40.ResumeLayout(False)
        Me.Panel40.PerformLayout()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        CType(Me.cad_prova_elv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menu_sez_elev.ResumeLayout(False)
        Me.menu_sez_elev.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        CType(Me.cad_prova, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menu_sez_fond.ResumeLayout(False)
        Me.menu_sez_fond.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.CtrPanColonna_opz.ResumeLayout(False)
        Me.CtrPanTendina_opz1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.CtrPanTendina_opz2.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.CtrPanTendina_opz3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.CtrPanTendina_opz4.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.CtrPanTendina_opz5.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.CtrPanTendina_opz6.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.CtrPanTendina_opz7.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.CtrPanTendina_opz8.ResumeLayout(False)
        Me.Panel44.ResumeLayout(False)
        Me.Panel44.PerformLayout()
        Me.CtrPanTendina_opz9.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.Panel47.PerformLayout()
        Me.CtrPanTendina_opz10.ResumeLayout(False)
        Me.Panel50.ResumeLayout(False)
        Me.Panel50.PerformLayout()
        Me.Panel48.ResumeLayout(False)
        Me.Panel48.PerformLayout()
        Me.CtrPanTendina_opz11.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.p_modulo.ResumeLayout(False)
        Me.p_modulo.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.p_numero.ResumeLayout(False)
        Me.p_numero.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.CtrPanTendina2.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.CtrMiniCad2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
