Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_tb1301 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1301 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1300 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice13 As System.Windows.Forms.Label
    Friend WithEvents c_tb1300 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1209 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1208 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1207 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1206 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1205 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1204 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1203 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1202 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1201 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1201 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1200 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice12 As System.Windows.Forms.Label
    Friend WithEvents c_tb1200 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1109 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1108 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1107 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1106 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1105 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1104 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1103 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1102 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1101 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1101 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1100 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice11 As System.Windows.Forms.Label
    Friend WithEvents c_tb1100 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1009 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1008 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1007 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1006 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1005 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1004 As System.Windows.Forms.TextBox
End Class
