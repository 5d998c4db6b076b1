''' <summary>
''' Tipi comuni della shell dei programmi.
''' </summary>
Public NotInheritable Class Est

  ''' <summary>
  ''' Livello di protezione con cui parte un programma. Nessuno e Nullo non chiedono alcuna chiave;
  ''' gli altri livelli chiedono la chiave di licenza e, senza di essa, il programma parte in modo
  ''' dimostrativo.
  ''' </summary>
  Public Enum LivelloProtezione
    Nessuno = 0
    Nullo = 1
    Default_ = 2
    RispettoPermessi = 3
    Premium = 4
  End Enum

  Private Sub New()
  End Sub

  ''' <summary>
  ''' Vero se il livello chiede una chiave di licenza.
  ''' </summary>
  Public Shared Function ChiedeChiave(ByVal lp As LivelloProtezione) As Boolean
    Return lp <> LivelloProtezione.Nessuno AndAlso lp <> LivelloProtezione.Nullo
  End Function

End Class
