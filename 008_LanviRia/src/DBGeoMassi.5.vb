Imports MideVan

Partial Class DBGeoMassi

    ' DICHIARAZIONI ZONE.
    ' dati fissi delle zone.
    ' dati funzione 3D.
    '   velocita 3D.

    ' DICHIARAZIONI BARRIERE.
    ' dati fissi delle barriere.
    ' dati funzione 3D.
    ' polilinea in pianta.

End Class
