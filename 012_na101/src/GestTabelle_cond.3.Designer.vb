Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_tb0303 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0302 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0301 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb0301 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0300 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice03 As System.Windows.Forms.Label
    Friend WithEvents c_tb0300 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0209 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0208 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0207 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0206 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0205 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0204 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0203 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0202 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0201 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb0201 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0200 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice02 As System.Windows.Forms.Label
    Friend WithEvents c_tb0200 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0709 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0708 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0707 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0706 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0705 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0704 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0703 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0702 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0701 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb0701 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0700 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice07 As System.Windows.Forms.Label
    Friend WithEvents c_tb0700 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0609 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0608 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0607 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0606 As System.Windows.Forms.TextBox
End Class
