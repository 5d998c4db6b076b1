Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_tb1809 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1808 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1807 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1806 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1805 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1804 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1803 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1802 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1801 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1801 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1800 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice18 As System.Windows.Forms.Label
    Friend WithEvents c_tb1800 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1709 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1708 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1707 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1706 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1705 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1704 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1703 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1702 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1701 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1701 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1700 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice17 As System.Windows.Forms.Label
    Friend WithEvents c_tb1700 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1609 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1608 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1607 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1606 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1605 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1604 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1603 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1602 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1601 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1601 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1600 As System.Windows.Forms.CheckBox
End Class
