Partial Class NA1_00_sollecitazioni
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabellasollecitazioni_c As System.Windows.Forms.ListBox
    Friend WithEvents c_titoloTabella As System.Windows.Forms.Label
    Friend WithEvents c_soltot As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents BT_copiaincollamodifica_c As System.Windows.Forms.Button
    Friend WithEvents Bt_rimuovitutto_c As System.Windows.Forms.Button
    Friend WithEvents Bt_cancella_c As System.Windows.Forms.Button
    Friend WithEvents Bt_duplica_c As System.Windows.Forms.Button
    Friend WithEvents Bt_min_max_c As System.Windows.Forms.Button
    Friend WithEvents Bt_eliminadoppi_c As System.Windows.Forms.Button
    Friend WithEvents Bt_imp3D_c As System.Windows.Forms.Button
    Friend WithEvents BT_aggiungisestetto_c As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CK_sol_locale_c As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt_convenzioni_c As System.Windows.Forms.Button
    Friend WithEvents Bt_spostagiu_c As System.Windows.Forms.Button
    Friend WithEvents Bt_spostasu_c As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Bt_sol_ok_c As System.Windows.Forms.Button
    Friend WithEvents Bt_sol_annulla_c As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bt_schema_aste As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ck_sbalzo_3d_c As System.Windows.Forms.CheckBox
    Friend WithEvents c_nometraveDX_05 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveDX_04 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveDX_03 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveDX_02 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveDX_01 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveDX_00 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveSX_05 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveSX_04 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveSX_03 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveSX_02 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveSX_01 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveSX_00 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomeraccordo05 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomeraccordo04 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomeraccordo03 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomeraccordo02 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomeraccordo01 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomeraccordo00 As System.Windows.Forms.TextBox

End Class
