Partial Class RD1_00_principale
    Inherits System.Windows.Forms.Form

End Class
