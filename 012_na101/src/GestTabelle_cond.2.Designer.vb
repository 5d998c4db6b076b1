Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_tb0000 As System.Windows.Forms.TextBox
    Friend WithEvents c_indice00 As System.Windows.Forms.Label
    Friend WithEvents c_uni00 As System.Windows.Forms.Label
    Friend WithEvents c_cb0000 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0001 As System.Windows.Forms.CheckBox
    Friend WithEvents c_uni01 As System.Windows.Forms.Label
    Friend WithEvents c_tb0001 As System.Windows.Forms.TextBox
    Friend WithEvents c_uni03 As System.Windows.Forms.Label
    Friend WithEvents c_tb0003 As System.Windows.Forms.TextBox
    Friend WithEvents c_uni02 As System.Windows.Forms.Label
    Friend WithEvents c_tb0002 As System.Windows.Forms.TextBox
    Friend WithEvents c_uni07 As System.Windows.Forms.Label
    Friend WithEvents c_tb0007 As System.Windows.Forms.TextBox
    Friend WithEvents c_uni06 As System.Windows.Forms.Label
    Friend WithEvents c_tb0006 As System.Windows.Forms.TextBox
    Friend WithEvents c_uni05 As System.Windows.Forms.Label
    Friend WithEvents c_tb0005 As System.Windows.Forms.TextBox
    Friend WithEvents c_uni04 As System.Windows.Forms.Label
    Friend WithEvents c_tb0004 As System.Windows.Forms.TextBox
    Friend WithEvents c_uni09 As System.Windows.Forms.Label
    Friend WithEvents c_tb0009 As System.Windows.Forms.TextBox
    Friend WithEvents c_uni08 As System.Windows.Forms.Label
    Friend WithEvents c_tb0008 As System.Windows.Forms.TextBox
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents c_tb0109 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0108 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0107 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0106 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0105 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0104 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0103 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0102 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0101 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb0101 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb0100 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice01 As System.Windows.Forms.Label
    Friend WithEvents c_tb0100 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0309 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0308 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0307 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0306 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0305 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb0304 As System.Windows.Forms.TextBox
End Class
