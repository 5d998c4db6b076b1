Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_tb0907 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0906 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0905 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0904 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0903 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0902 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0901 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb0901 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0900 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice09 As System.Windows.Forms.Label
    Friend WithEvents c_tb0900 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0809 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0808 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0807 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0806 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0805 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0804 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0803 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0802 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0801 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb0801 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0800 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice08 As System.Windows.Forms.Label
    Friend WithEvents c_tb0800 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1909 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1908 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1907 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1906 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1905 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1904 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1903 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1902 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1901 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1901 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1900 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice19 As System.Windows.Forms.Label
    Friend WithEvents c_tb1900 As System.Windows.Forms.TextBox
End Class
