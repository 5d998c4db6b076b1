''' <summary>
''' Messages a running task sends to whoever listens.
''' </summary>
Public NotInheritable Class Msg

  Private Sub New()
  End Sub

  ''' <summary>Kind of a message. Several names stand for one kind.</summary>
  Public Enum TipoMessaggio
    Normale = 0
    Info = 1
    Informazione = 1
    Comunicazione = 1
    Istruzione = 2
    Passo = 2
    Attenzione = 3
    Errore = 4
    Risultato = 5
    ''' <summary>The end of a piece of work, e.g. a file saved.</summary>
    Fine = 6
  End Enum
End Class
