'
'  Punto d'intersezione di una linea di strato con la sezione del terreno, con l'oggetto incontrato
'
<Serializable()> Public Class InfoPuntoIntersezione

   Public Enum CheCosa
      Niente
      LimiteValle
      TerrenoValle
      MuroValle
      BaseFondazione
      Centro
      MuroMonte
      TerrenoMonte
      LimiteMonte
      Zona1
      Zona2
   End Enum

   Public Punto As G2dPunto
   Public Cosa As CheCosa = CheCosa.Niente

   Public Sub New()
   End Sub

   Public Sub New(ByVal p As G2dPunto, ByVal c As CheCosa)
      Punto = p
      Cosa = c
   End Sub
End Class
