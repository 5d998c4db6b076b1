Partial Class Principale
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_Tst_T_3 As MideVan.CtrNumero
    Friend WithEvents Label295 As System.Windows.Forms.Label
    Friend WithEvents c_Tst_M_3 As MideVan.CtrNumero
    Friend WithEvents Label296 As System.Windows.Forms.Label
    Friend WithEvents c_Tst_N_3 As MideVan.CtrNumero
    Friend WithEvents txt_Tst_descr_3 As System.Windows.Forms.TextBox
    Friend WithEvents cb_tst_attiva_2 As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_ScarT_tipologia_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label289 As System.Windows.Forms.Label
    Friend WithEvents c_Tst_T_2 As MideVan.CtrNumero
    Friend WithEvents Label293 As System.Windows.Forms.Label
    Friend WithEvents c_Tst_M_2 As MideVan.CtrNumero
    Friend WithEvents Label294 As System.Windows.Forms.Label
    Friend WithEvents c_Tst_N_2 As MideVan.CtrNumero
    Friend WithEvents txt_Tst_descr_2 As System.Windows.Forms.TextBox
    Friend WithEvents TuttiIDiametriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bt_riassverpiu As System.Windows.Forms.Button
    Friend WithEvents DuplicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SingoloFerroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TuttiINumeriFerriaModuloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cb_ris_elv_tag_fs As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ris_fnd_tag_fs As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StaffexTaglioContraffortiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_redo As System.Windows.Forms.ToolStripButton
    Friend WithEvents SuggerimentiGeotecniciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cb_ris_aliCAP As System.Windows.Forms.CheckBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents c_muro_riv_ps As MideVan.CtrNumero
    Friend WithEvents Label258 As System.Windows.Forms.Label
    Friend WithEvents cb_riv_attiva As System.Windows.Forms.CheckBox
    Friend WithEvents txt_muro_riv_descr As System.Windows.Forms.TextBox
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents c_muro_riv_spess As MideVan.CtrNumero
    Friend WithEvents Panel57 As System.Windows.Forms.Panel
    Friend WithEvents cb_ris_tens As System.Windows.Forms.CheckBox
    Friend WithEvents InfoMuroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TutorialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpecchiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrizzontalmenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerticalmenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents StabilitàPendioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents p_stab As System.Windows.Forms.Panel
    Friend WithEvents Label298 As System.Windows.Forms.Label
    Friend WithEvents cb_stab_metodo As System.Windows.Forms.ComboBox
    Friend WithEvents CopiaProprietàToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiaPropietàToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cb_vin_trs As System.Windows.Forms.ComboBox

End Class
