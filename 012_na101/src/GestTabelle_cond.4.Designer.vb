Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_tb0605 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0604 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0603 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0602 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0601 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb0601 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0600 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice06 As System.Windows.Forms.Label
    Friend WithEvents c_tb0600 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0509 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0508 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0507 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0506 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0505 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0504 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0503 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0502 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0501 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb0501 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0500 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice05 As System.Windows.Forms.Label
    Friend WithEvents c_tb0500 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0409 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0408 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0407 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0406 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0405 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0404 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0403 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0402 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0401 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb0401 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0400 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice04 As System.Windows.Forms.Label
    Friend WithEvents c_tb0400 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0909 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0908 As System.Windows.Forms.TextBox
End Class
