''' <summary>
''' Values and unit symbols of the units of measure written into paragraphs and table cells, as
''' text in the unit a unit system (UMisSistema) or a set of conventions (UMisConvenzioni) gives
''' them.
''' </summary>
Partial Public Class RelEParagrafo
  ''' <summary>
  ''' The value as a number in the unit the system gives grandezza.
  ''' </summary>
  Public Sub Inserisci(ByVal valore As Double, ByVal grandezza As UMisGrandezza, ByVal sistema As UMisSistema, ByVal opz As UMis.OpzTestoNumero, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(sistema.TestoNumero(valore, grandezza, opz), stile)
  End Sub
  ''' <summary>
  ''' The value as a number followed by the symbol of its unit.
  ''' </summary>
  Public Sub Inserisci(ByVal valore As Double, ByVal grandezza As UMisGrandezza, ByVal sistema As UMisSistema, ByVal opz As UMis.OpzTesto, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(sistema.TestoNumero(valore, grandezza, opz.OpzioniNumero) & " " & sistema.TestoSimbolo(grandezza, opz.OpzioniSimbolo), stile)
  End Sub
  ''' <summary>
  ''' The symbol of the unit the system gives grandezza.
  ''' </summary>
  Public Sub Inserisci(ByVal grandezza As UMisGrandezza, ByVal sistema As UMisSistema, ByVal opz As UMis.OpzTestoSimbolo, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(sistema.TestoSimbolo(grandezza, opz), stile)
  End Sub
  Public Sub Inserisci(ByVal valore As Double, ByVal tipologia As UMisConvenzioni.Tipologia, ByVal con As UMisConvenzioni, ByVal opz As UMis.OpzTestoNumero, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(con.TestoNumero(valore, tipologia, opz), stile)
  End Sub
  Public Sub Inserisci(ByVal valore As Double, ByVal tipologia As UMisConvenzioni.Tipologia, ByVal con As UMisConvenzioni, ByVal opz As UMis.OpzTesto, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(con.TestoNumero(valore, tipologia, opz.OpzioniNumero) & " " & con.TestoSimbolo(tipologia, opz.OpzioniSimbolo), stile)
  End Sub
  Public Sub Inserisci(ByVal tipologia As UMisConvenzioni.Tipologia, ByVal con As UMisConvenzioni, ByVal opz As UMis.OpzTestoSimbolo, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(con.TestoSimbolo(tipologia, opz), stile)
  End Sub
End Class
Partial Public Class RelTabCella
  ''' <summary>
  ''' The value as a number in the unit the system gives grandezza.
  ''' </summary>
  Public Sub Inserisci(ByVal valore As Double, ByVal grandezza As UMisGrandezza, ByVal sistema As UMisSistema, ByVal opz As UMis.OpzTestoNumero, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(sistema.TestoNumero(valore, grandezza, opz), stile)
  End Sub
  ''' <summary>
  ''' The value as a number followed by the symbol of its unit.
  ''' </summary>
  Public Sub Inserisci(ByVal valore As Double, ByVal grandezza As UMisGrandezza, ByVal sistema As UMisSistema, ByVal opz As UMis.OpzTesto, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(sistema.TestoNumero(valore, grandezza, opz.OpzioniNumero) & " " & sistema.TestoSimbolo(grandezza, opz.OpzioniSimbolo), stile)
  End Sub
  ''' <summary>
  ''' The symbol of the unit the system gives grandezza.
  ''' </summary>
  Public Sub Inserisci(ByVal grandezza As UMisGrandezza, ByVal sistema As UMisSistema, ByVal opz As UMis.OpzTestoSimbolo, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(sistema.TestoSimbolo(grandezza, opz), stile)
  End Sub
  Public Sub Inserisci(ByVal valore As Double, ByVal tipologia As UMisConvenzioni.Tipologia, ByVal con As UMisConvenzioni, ByVal opz As UMis.OpzTestoNumero, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(con.TestoNumero(valore, tipologia, opz), stile)
  End Sub
  Public Sub Inserisci(ByVal valore As Double, ByVal tipologia As UMisConvenzioni.Tipologia, ByVal con As UMisConvenzioni, ByVal opz As UMis.OpzTesto, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(con.TestoNumero(valore, tipologia, opz.OpzioniNumero) & " " & con.TestoSimbolo(tipologia, opz.OpzioniSimbolo), stile)
  End Sub
  Public Sub Inserisci(ByVal tipologia As UMisConvenzioni.Tipologia, ByVal con As UMisConvenzioni, ByVal opz As UMis.OpzTestoSimbolo, Optional ByVal stile As RelStileTes = Nothing)
    Inserisci(con.TestoSimbolo(tipologia, opz), stile)
  End Sub
End Class
