Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_indice16 As System.Windows.Forms.Label
    Friend WithEvents c_tb1600 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1509 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1508 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1507 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1506 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1505 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1504 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1503 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1502 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1501 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1501 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1500 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice15 As System.Windows.Forms.Label
    Friend WithEvents c_tb1500 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1409 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1408 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1407 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1406 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1405 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1404 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1403 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1402 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1401 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1401 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1400 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice14 As System.Windows.Forms.Label
    Friend WithEvents c_tb1400 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1309 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1308 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1307 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1306 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1305 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1304 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1303 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1302 As System.Windows.Forms.TextBox

End Class
