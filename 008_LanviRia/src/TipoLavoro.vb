''' <summary>
''' Job types; testo_tl dispatches on these and prints "None" for any other value.
''' </summary>
Friend Enum TipoLavoro
    CalcoloSingolo = 0
    UnaZonaPerVolta = 1

End Enum
