Namespace Model
  ''' <summary>
  ''' Directions for the report a model writes on its own; the programs pass a new one, which
  ''' leaves every choice to the model.
  ''' </summary>
  Public Class IndicazioniRelazione
  End Class

  ''' <summary>
  ''' A calculation model that writes its data and results as a report of its own.
  ''' </summary>
  Public Interface IModello
    ''' <summary>Name of the model, for the report's title and file.</summary>
    ReadOnly Property NomeModello As String
    ''' <summary>Appends the model's data and results (after its calculation) to rel.</summary>
    Sub ScriviRelazione(ByVal rel As RelRelazione, ByVal ind As IndicazioniRelazione)
  End Interface
End Namespace
