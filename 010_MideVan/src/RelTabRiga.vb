''' <summary>
''' A row of a table, appended to the table it is built on.
''' </summary>
Public Class RelTabRiga : Inherits RelRiga
  Public Sub New(ByVal tabella As RelETabella)
    tabella.Righe.Add(Me)
  End Sub
End Class
