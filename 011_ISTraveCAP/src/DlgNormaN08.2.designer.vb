Partial Class DlgNormaN08
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_fer_tip As System.Windows.Forms.ComboBox
    Friend WithEvents c_ambiente As System.Windows.Forms.ComboBox
    Friend WithEvents c_cav_tip As System.Windows.Forms.ComboBox
    Friend WithEvents CtrNumero1 As MideVan.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
