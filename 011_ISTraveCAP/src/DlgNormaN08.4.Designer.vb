Partial Class DlgNormaN08
    Inherits System.Windows.Forms.Form

End Class
