''' <summary>
''' Errors a program reports to whoever listens.
''' </summary>
Public NotInheritable Class Err

  Private Sub New()
  End Sub

  ''' <summary>How serious an error is.</summary>
  Public Enum LivelloErrore
    ''' <summary>The work cannot go on.</summary>
    Bloccante = 0
    ''' <summary>The work goes on; the user is warned.</summary>
    Avviso = 1
  End Enum
End Class
