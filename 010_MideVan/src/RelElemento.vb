''' <summary>
''' An element of the report body: paragraph, title, table or image. Built with a report, it is
''' appended to it at once, so the order of construction is the order of the document; built
''' without one, it enters the report only through RelRelazione.EleInserisci.
''' </summary>
Public MustInherit Class RelElemento
  Protected Sub New(ByVal rel As RelRelazione)
    If rel IsNot Nothing Then rel.EleInserisci(Me)
  End Sub
End Class
