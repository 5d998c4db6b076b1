Partial Class NA1_00_sollecitazioni
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_nomesbalzo05 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomesbalzo04 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomesbalzo03 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomesbalzo02 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomesbalzo01 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomesbalzo00 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomearcareccio05 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomearcareccio04 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomearcareccio03 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomearcareccio02 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomearcareccio01 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomearcareccio00 As System.Windows.Forms.TextBox
    Friend WithEvents c_indicenodo04 As System.Windows.Forms.Label
    Friend WithEvents c_indicenodo03 As System.Windows.Forms.Label
    Friend WithEvents c_indicenodo02 As System.Windows.Forms.Label
    Friend WithEvents c_indicenodo01 As System.Windows.Forms.Label
    Friend WithEvents c_indicenodo05 As System.Windows.Forms.Label
    Friend WithEvents c_indicenodo00 As System.Windows.Forms.Label
    Friend WithEvents c_nodiScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents c_nomenodo05 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomenodo04 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomenodo03 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomenodo02 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomenodo01 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomenodo00 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveDX_07 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveDX_06 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveSX_07 As System.Windows.Forms.TextBox
    Friend WithEvents c_nometraveSX_06 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomeraccordo07 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomeraccordo06 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomesbalzo07 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomesbalzo06 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomearcareccio07 As System.Windows.Forms.TextBox
    Friend WithEvents c_nomearcareccio06 As System.Windows.Forms.TextBox
    Friend WithEvents c_indicenodo06 As System.Windows.Forms.Label
    Friend WithEvents c_indicenodo07 As System.Windows.Forms.Label
    Friend WithEvents c_nomenodo07 As System.Windows.Forms.TextBox
End Class
