Imports MideVan
Imports Xunit

''' <summary>
''' Checks the 2D and 3D geometry against figures whose areas and intersections can be worked out by
''' hand.
''' </summary>
Public Class G2dTests

   ''' <summary>
   ''' Takes the coordinates as x, y pairs, so an even count is expected.
   ''' </summary>
   Private Shared Function Poligono(ParamArray xy() As Double) As G2dPoligono
      Dim p As New G2dPoligono()
      For i As Integer = 0 To xy.Length - 1 Step 2
         p.Aggiungi(New G2dPunto(xy(i), xy(i + 1)))
      Next
      Return p
   End Function

   ''' <summary>
   ''' Compares both coordinates to 9 decimal places.
   ''' </summary>
   Private Shared Sub Uguali(ByVal atteso As G2dPunto, ByVal p As G2dPunto)
      Assert.Equal(atteso.x, p.x, 9)
      Assert.Equal(atteso.y, p.y, 9)
   End Sub

   <Fact>
   Public Sub AreaVersoEBaricentroDelPoligono()
      '  L di lati 4x4 meno 2x2, vertici in senso orario
      Dim p As G2dPoligono = Poligono(0, 0, 0, 4, 2, 4, 2, 2, 4, 2, 4, 0)
      Assert.False(p.Antiorario)
      ' The area is 16 − 4 = 12.
      Assert.Equal(12.0, p.Area(), 9)
      ' The centroid is (16·2 − 4·3) / 12 = 5/3 on each axis.
      Uguali(New G2dPunto(5.0 / 3.0, 5.0 / 3.0), p.Baricentro())
      ' Turning the polygon counterclockwise leaves its area positive and unchanged.
      p.Antiorario = True
      Assert.True(p.Antiorario)
      Assert.Equal(12.0, p.Area(), 9)
   End Sub

   <Fact>
   Public Sub PuntoNelPoligonoConcavo()
      ' The notch runs from the top edge down to (2, 1). So (2, 3) lies outside, while (4, 2), on
      ' the right edge, counts as inside.
      Dim p As G2dPoligono = Poligono(0, 0, 4, 0, 4, 4, 2, 1, 0, 4)
      Assert.True(p.Contiene(New G2dPunto(1, 0.5)))
      Assert.False(p.Contiene(New G2dPunto(2, 3)))
      Assert.True(p.Contiene(New G2dPunto(4, 2)))
      Assert.False(p.Contiene(New G2dPunto(5, 2)))
   End Sub

   <Fact>
   Public Sub IntersezioniDiRetteSegmentiERaggi()
      Dim pint As G2dPunto
      ' The lines y = x and y = 4 − x meet at (2, 2).
      Assert.True(G2d.IntersecaRette(New G2dPunto(0, 0), New G2dVettore(1, 1), New G2dPunto(4, 0), New G2dVettore(-1, 1), pint))
      Uguali(New G2dPunto(2, 2), pint)
      ' Both directions are multiples of (1, 1), so the lines are parallel and no point is found.
      Assert.False(G2d.IntersecaRette(New G2dPunto(0, 0), New G2dVettore(1, 1), New G2dPunto(1, 0), New G2dVettore(2, 2), pint))

      Assert.Equal(1, G2d.IntersecaSegmentoRetta(New G2dPunto(0, 0), New G2dPunto(4, 4), New G2dPunto(1, -5), G2dVettore.VersoreJy, pint))
      Uguali(New G2dPunto(1, 1), pint)
      ' The vertical line x = 5 passes beyond the segment's end at x = 4.
      Assert.Equal(0, G2d.IntersecaSegmentoRetta(New G2dPunto(0, 0), New G2dPunto(4, 4), New G2dPunto(5, 0), G2dVettore.VersoreJy, pint))

      '  il raggio verticale da (1, 3) verso l'alto non incontra il segmento che gli passa sotto
      Dim p2 As G2dPunto
      Assert.Equal(0, G2d.IntersecaSegmentoRaggio(New G2dPunto(0, 0), New G2dPunto(4, 4), New G2dPunto(1, 3), G2dVettore.VersoreJy, pint, p2))
      ' From (1, −3) going up, the ray meets the segment at (1, 1).
      Assert.Equal(1, G2d.IntersecaSegmentoRaggio(New G2dPunto(0, 0), New G2dPunto(4, 4), New G2dPunto(1, -3), G2dVettore.VersoreJy, pint, p2))

      '  un profilo a V: la retta orizzontale lo taglia due volte, il raggio verso destra una
      Dim prf As New G2dPolilinea()
      prf.Aggiungi(New G2dPunto(-4, 4))
      prf.Aggiungi(New G2dPunto(0, 0))
      prf.Aggiungi(New G2dPunto(4, 4))
      Dim ins As New G2dInsPunti()
      ' The line y = 2 crosses the arms at x = −2 and x = 2. The ray from x = 1 reaches only x =
      ' 2.
      Assert.Equal(2, prf.Interseca(New G2dPunto(1, 2), G2dVettore.VersoreIx, ins, False))
      ' The set is emptied so that ins(0) comes from the second call.
      ins.Svuota()
      Assert.Equal(1, prf.Interseca(New G2dPunto(1, 2), G2dVettore.VersoreIx, ins, True))
      Uguali(New G2dPunto(2, 2), ins(0))
   End Sub

   <Fact>
   Public Sub ContornoDellaRegioneCheContieneIlPunto()
      Dim tc As New G2dTrovaContorno()
      tc.PrecisioneDiCalcolo = 0.000001
      '  quadrato 10x10 tagliato da una linea orizzontale a y = 4, piu' un tratto che finisce nel vuoto
      tc.Aggiungi(Poligono(0, 0, 10, 0, 10, 10, 0, 10))
      tc.Aggiungi(New G2dPunto(-2, 4), New G2dPunto(12, 4))
      tc.Aggiungi(New G2dPunto(5, 4), New G2dPunto(5, 2))
      ' Above the cut at y = 4 the region is 10 × 6 = 60.
      tc.PuntoDiCalcolo = New G2dPunto(3, 7)
      Assert.True(tc.Calcola())
      Dim p As G2dPoligono = tc.PoligonoCalcolato
      Assert.Equal(60.0, p.Area(), 9)
      Assert.True(p.Antiorario)
      ' Below the cut the region is 10 × 4 = 40. The loose stroke from (5, 4) to (5, 2) does not
      ' split it.
      tc.PuntoDiCalcolo = New G2dPunto(8, 1)
      Assert.True(tc.Calcola())
      Assert.Equal(40.0, tc.PoligonoCalcolato.Area(), 9)
      '  fuori da tutto non c'e' contorno
      tc.PuntoDiCalcolo = New G2dPunto(20, 5)
      Assert.False(tc.Calcola())
      '  il contorno richiede piu' vertici di quanti ammessi
      tc.NumeroMaxPunti = 3
      tc.PuntoDiCalcolo = New G2dPunto(3, 7)
      Assert.False(tc.Calcola())
   End Sub

   <Fact>
   Public Sub PoligonoTrasportatoETrasformazioni()
      Dim q As G2dPoligono = Poligono(0, 0, 10, 0, 10, 10, 0, 10)
      '  antiorario: a destra del verso di percorrenza c'e' l'esterno
      Dim est As G2dPoligono = q.Trasportato(1, False)
      Assert.Equal(144.0, est.Area(), 9)
      Uguali(New G2dPunto(-1, -1), est(0))
      Assert.Equal(64.0, q.Trasportato(1, True).Area(), 9)

      Dim tr As New G2dTrasf()
      ' Scaling by 2 and 0.5 about (10, 10) maps (0, 0) to (10 − 20, 10 − 5) = (−10, 5).
      tr.ImpScala(2, 0.5, 10, 10)
      Uguali(New G2dPunto(10, 10), tr.Trasforma(New G2dPunto(10, 10)))
      Uguali(New G2dPunto(-10, 5), tr.Trasforma(New G2dPunto(0, 0)))
      Dim inv As New G2dTrasf()
      ' The inverse exists, and applying it after tr returns (3, −7).
      Assert.True(tr.Inversa(inv))
      Uguali(New G2dPunto(3, -7), inv.Trasforma(tr.Trasforma(New G2dPunto(3, -7))))

      Dim r As G2dRett = q.Limiti()
      ' The 10 × 10 bounds become 20 × 5 under tr.
      r.Trasforma(tr)
      Assert.Equal(20.0, r.Base, 9)
      Assert.Equal(5.0, r.Altezza, 9)
      Assert.Equal(0.0, G2dRett.Nullo.Base)
   End Sub

   <Fact>
   Public Sub GeometriaDelloSpazio()
      Dim pint As G3dPunto
      ' The plane through the origin with normal (0, −1, 1) is z = y, so the vertical line through
      ' y = 3 meets it at z = 3.
      Assert.Equal(1, G3d.IntersecaRettaPiano(New G3dPunto(2, 3, 10), G3dVettore.VersoreKz, New G3dPunto(0, 0, 0), New G3dVettore(0, -1, 1), pint))
      Assert.Equal(3.0, pint.z, 9)
      ' The segment runs from z = 1 to z = 5 and never reaches the plane z = 0.
      Assert.Equal(0, G3d.IntersecaSegmentoPiano(New G3dPunto(0, 0, 1), New G3dPunto(0, 0, 5), G3dPunto.Zero, G3dVettore.VersoreKz, pint))
      ' The triangle lies in z = y. (1, 1, 1) lies inside it, while (3, 3, 3) needs 0.75 + 0.75 >
      ' 1 of the two edges.
      Assert.True(G3d.PuntoInTriangolo(New G3dPunto(0, 0, 0), New G3dPunto(4, 0, 0), New G3dPunto(0, 4, 4), New G3dPunto(1, 1, 1), 0.000001))
      Assert.False(G3d.PuntoInTriangolo(New G3dPunto(0, 0, 0), New G3dPunto(4, 0, 0), New G3dPunto(0, 4, 4), New G3dPunto(3, 3, 3), 0.000001))

      Dim v As G3dVettore = G3dVettore.VersoreIx
      ' Rotating i by 90° about k gives j.
      v.Ruota(Math.PI / 2, G3dVettore.VersoreKz)
      Assert.Equal(0.0, v.u, 9)
      Assert.Equal(1.0, v.v, 9)
      Dim w As G3dVettore = v
      w.Modulo = 3
      ' v keeps modulus 1 after w is changed, so the assignment w = v copied the vector.
      Assert.Equal(1.0, v.Modulo, 9)
      Assert.Equal(3.0, w.v, 9)
   End Sub
End Class
