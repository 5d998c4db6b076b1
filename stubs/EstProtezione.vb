''' <summary>
''' Stand-in for the maker's licence key check (the protection key and its activation service),
''' which is not part of this code and cannot be had. It always refuses: no key and no module is
''' ever licensed, so a program whose protection level asks for a key runs only as it runs
''' without a licence.
''' </summary>
Friend NotInheritable Class EstProtezione

  Private Sub New()
  End Sub

  ''' <summary>
  ''' Verifica della chiave di installazione per i moduli dati: rifiuta sempre.
  ''' </summary>
  Friend Shared Function ChiaveValida(ByVal chiave As String, ByVal moduli As MideVan03.Chiave.IndiceModulo()) As Boolean
    Return False
  End Function

  ''' <summary>
  ''' Verifica che la licenza abiliti il modulo: rifiuta sempre.
  ''' </summary>
  Friend Shared Function ModuloAbilitato(ByVal chiave As String, ByVal modulo As MideVan03.Chiave.IndiceModulo) As Boolean
    Return False
  End Function

End Class
