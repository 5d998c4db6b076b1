Imports Microsoft.VisualBasic
Imports System
Imports Ambiente
Imports MideVan

Partial Class DBGeoMassi

End Class
