Namespace Model
  ''' <summary>
  ''' Directions for the report a model writes on its own; the programs pass a new one, which
  ''' leaves every choice to the model.
  ''' </summary>
  Public Class IndicazioniRelazione
  End Class
End Namespace
