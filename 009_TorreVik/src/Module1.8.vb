Partial Module Module1
   ''' <summary>
   ''' Aggiorna i poligoni del terreno: strati, falda e zone
   ''' </summary>
   Public Sub AggiornaTerrenoFaldaPoligoni()
      AggiornaTerrenoPoligoniStrati()
      AggiornaTerrenoPoligonoFalda()
      AggiornaTerrenoPoligoniZone()
   End Sub
End Module
