Partial Class DlgNormaN08
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
