Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Runtime.Serialization.Formatters.Binary
Imports MideVan
Imports Xunit

''' <summary>
''' Each test drives the CAD layer through one public path: a DXF round trip, binary serialization
''' of a style, the property editor's reset, and the command queue working on a live control.
''' </summary>
Public Class CadTests

   '  Un disegno costruito con ICadDisegno, scritto in DXF e riletto, conserva i suoi elementi
   <Fact>
   Public Sub DisegnoScrittoInDxfERilettoConservaGliElementi()
      ' The drawing is built only through the interface, so the test covers what ICadDisegno
      ' exposes.
      Dim dis As ICadDisegno = New CadDisegno()
      dis.Livelli.Crea("Muro", True)
      dis.AggiungiSegmento(New G2dPunto(0, 0), New G2dPunto(10, 0), "", Color.Black)
      dis.AggiungiCerchio(New G2dPunto(5, 5), 2.5, "", Color.Blue)
      Dim st As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
      st.UsaRiempimento = True
      st.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
      st.Riempimento.Colore = Color.Red
      ' A 4 × 3 rectangle, so its area is 12. That value is checked again after reading back.
      dis.AggiungiPoligono(New G2dPoligono({New G2dPunto(0, 0), New G2dPunto(4, 0), New G2dPunto(4, 3), New G2dPunto(0, 3)}), "", Color.Black, -1, st.Indice)
      dis.AggiungiTesto(New G2dPunto(1, 8), "Muro 1", 0, G2d.Allineamento.SopraSinistra, "", Color.Black)

      Dim sw As New StringWriter()
      dis.ScriviDxf(sw, New Cad.OpzEsportaDxf With {.EsportaRetini = True})
      Dim testo As String = sw.ToString()
      Assert.Contains("AC1009", testo)
      ' The layer created above must appear in the text, with its name followed on the next line
      ' by group code 70.
      Assert.Contains("Muro" & vbCrLf & " 70", testo)

      Dim lt As New DXFLettoreGeometria()
      ' Leggi returns True when the whole text was read.
      Assert.True(lt.Leggi(New StringReader(testo)))
      Assert.Equal(1, lt.Cerchi2D.Count)
      Assert.Equal(2.5, lt.Cerchi2D(0).Raggio, 6)
      Assert.Equal(5.0, lt.Cerchi2D(0).Centro.x, 6)
      '  il segmento e i 4 lati del poligono
      Assert.Equal(5, lt.Segmenti2D.Count)
      ' Only the added segment can give p1 = (10, 0), because the polygon reaches no further than
      ' x = 4.
      Assert.Contains(lt.Segmenti2D, Function(s) Math.Abs(s.p1.x - 10) < 0.000001 AndAlso Math.Abs(s.p1.y) < 0.000001)
      Assert.Single(lt.Polilinee2D)
      ' The rectangle comes back as one polyline with its 4 vertices.
      Assert.Equal(4, lt.Polilinee2D(0).NumVertici)
      Assert.Equal(2, lt.Aree2D.Count)
      ' The two areas together cover 4 × 3 = 12, the same surface as the hatched rectangle.
      Assert.Equal(12.0, lt.Aree2D.Sum(Function(a) a.Area()), 6)
      Assert.Single(lt.Testi2D)
      Assert.Equal("Muro 1", lt.Testi2D(0).Testo)

      '  senza retini, niente aree
      sw = New StringWriter()
      dis.ScriviDxf(sw, New Cad.OpzEsportaDxf With {.EsportaRetini = False})
      lt = New DXFLettoreGeometria()
      lt.Leggi(New StringReader(sw.ToString()))
      ' With the same drawing and EsportaRetini = False, no areas come back.
      Assert.Empty(lt.Aree2D)
   End Sub

   '  Uno stile sopravvive alla serializzazione, con i suoi dati ancora legati a lui
   <Fact>
   Public Sub StileSopravviveAllaSerializzazione()
      Dim ins As New CadInsStili()
      Dim st As CadStileQuota = ins.AggiungiStileQuota(3.5, "Arial", True)
      st.StilePuntaFreccia = Cad.TipoPuntaFreccia.FrecciaPiena
      st.Linea.Tratteggio = New Single() {2.0F, 1.0F}
      st.DimensioniStile = Cad.DimensioniStile.Assolute
      st.RiempimentoSfondoTesto.Tipo = CadDatiTinta.TipoRetino.GradienteLineare

      ' The style is written to memory and read back, so c is a new object built from the stream.
      Dim bf As New BinaryFormatter()
      Dim ms As New MemoryStream()
      bf.Serialize(ms, st)
      ms.Position = 0
      Dim c As CadStileQuota = CType(bf.Deserialize(ms), CadStileQuota)

      Assert.True(st.Equals(c))
      ' The height 3.5 passed to AggiungiStileQuota ends up in Testo.Altezza.
      Assert.Equal(3.5F, c.Testo.Altezza)
      Assert.Equal(Cad.DimensioniStile.Assolute, c.DimensioniStile)
      ' Assert.Equal compares the arrays element by element, so the dash pattern survives the
      ' round trip.
      Assert.Equal(New Single() {2.0F, 1.0F}, c.Linea.Tratteggio)
      c.Testo.Altezza = 5
      Assert.False(st.Equals(c))
   End Sub

   '  Lo stile ripristinato dall'editor delle proprieta' segnala il cambiamento
   <Fact>
   Public Sub StileRipristinatoDallEditorSegnalaIlCambiamento()
      Dim ins As New CadInsStili()
      Dim st As CadStile = ins.Aggiungi(New CadStileScalaGraduata())
      CType(st, CadStileScalaGraduata).StileTacche = Cad.TipoTacca.Obliqua
      Dim cambi As Integer = 0
      ' The handler is added after StileTacche is set, so only the reset is counted.
      AddHandler ins.StileCambiato, Sub(s, e) cambi += 1
      ' ResetValue goes through TypeDescriptor, the same path a property grid uses. It must
      ' restore Verticale and raise StileCambiato exactly once.
      System.ComponentModel.TypeDescriptor.GetProperties(st)("StileTacche").ResetValue(st)
      Assert.Equal(Cad.TipoTacca.Verticale, CType(st, CadStileScalaGraduata).StileTacche)
      Assert.Equal(1, cambi)
   End Sub

   '  Il comando che sposta i nodi, avviato dalla coda su un CtrMiniCad, cambia il disegno
   <Fact>
   Public Sub SpostaNodiSuCtrMiniCadCambiaIlDisegno()
      ' The control is sized and hosted on a form before the view is fitted and screen points are
      ' computed.
      Using f As New Form(), cad As New CtrMiniCad(), coda As New AppCodaComandi()
         cad.Size = New Size(400, 300)
         f.Controls.Add(cad)
         ' The returned element is kept so that its vertices can be checked after each command.
         Dim seg As CadLinea = CType(cad.CadAggiungiSegmento(New G2dPunto(0, 0), New G2dPunto(100, 0), "lato", Color.Black), CadLinea)
         cad.CadVistaOttimizza()
         cad.CadNodiAttivi = True
         cad.CadNodiAttivaTutti()
         Dim eseguiti As Integer = 0
         ' Only commands that end without being cancelled are counted.
         AddHandler coda.IsCmdEseguito, Sub(s, e) If Not e.Annullato Then eseguiti += 1

         '  il clic vicino all'estremo blocca il nodo e avvia lo spostamento
         Dim pc As G2dPunto = cad.CadNodiBlocca(New G2dPunto(99.9, 0.1))
         Assert.Equal(1, cad.CadNodiBloccati)
         ' Starting the command leaves it waiting in the queue, so Numero becomes 1.
         coda.Avvia(New AppComandiStandard.CadSpostaNodi(cad, pc.x, pc.y))
         Assert.Equal(1, coda.Numero)
         ' The screen point for (100, 50) is passed along with the real point, as a mouse event
         ' would carry both.
         Dim pm As Point = cad.CadPuntoFormDaReale(100, 50)
         coda.DatiCadMouseMove(cad, New CtrMiniCad.ISCadMouseEventArgs(pm, New G2dPunto(100, 50), New G2dPunto(100, 50), MouseButtons.None))
         coda.DatiCadMouseClick(cad, New CtrMiniCad.ISCadMouseEventArgs(pm, New G2dPunto(100, 50), New G2dPunto(100, 50), MouseButtons.Left))

         ' The left click ends the command. The queue empties, one execution is counted, and only
         ' vertex 1 moves.
         Assert.Equal(0, coda.Numero)
         Assert.Equal(1, eseguiti)
         Assert.Equal(New G2dPunto(100, 50), seg.Linea.Vertice(1))
         Assert.Equal(New G2dPunto(0, 0), seg.Linea.Vertice(0))

         '  annullato a meta', il nodo torna dov'era
         cad.CadNodiBlocca(New G2dPunto(0, 0))
         coda.Avvia(New AppComandiStandard.CadSpostaNodi(cad, 0, 0))
         coda.DatiCadMouseMove(cad, New CtrMiniCad.ISCadMouseEventArgs(pm, New G2dPunto(-30, -30), New G2dPunto(-30, -30), MouseButtons.None))
         ' The mouse move alone already drags the vertex, before any click.
         Assert.Equal(New G2dPunto(-30, -30), seg.Linea.Vertice(0))
         coda.ChiudiOAnnulla(True)
         ' ChiudiOAnnulla(True) cancels the command and puts vertex 0 back at the origin.
         Assert.Equal(New G2dPunto(0, 0), seg.Linea.Vertice(0))

         '  un comando di vista sospende quello in corso solo se la coda ha posto
         coda.NumeroMax = 2
         cad.CadNodiBlocca(New G2dPunto(0, 0))
         coda.Avvia(New AppComandiStandard.CadSpostaNodi(cad, 0, 0))
         Dim z As Double = cad.CadZoom
         coda.Avvia(New AppComandiStandard.CadZoomIn(cad))
         ' Zoom-in doubles CadZoom. Numero stays at 1 afterwards, so the view command does not
         ' remain in the queue.
         Assert.Equal(2 * z, cad.CadZoom, 9)
         Assert.Equal(1, coda.Numero)
      End Using
   End Sub
End Class
