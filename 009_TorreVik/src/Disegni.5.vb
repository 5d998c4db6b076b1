' Draws the plan and elevation views of a wall's repeated parts into an ICadDisegno: a tie rod
' with its bulb, and a block (concio) seen in plan or in elevation. Each routine first registers
' its own text, line and hatch styles on dis.Stili. It then finds a start point from the
' foundation outline returned by dis_contorno_fondazione_, shifted by dx and dy. It repeats the
' geometry once per module, spaced ESG1_intmod_val apart and ESG1_intmod_nv times. The block views
' join two section polygons edge by edge into four-sided faces and draw only the faces that pass
' an orientation test.
Imports MideVan
Imports MideVan.G2d
Imports MideVan.G3d

Partial Module Disegni
#Region "ESTERNALIZZAZIONE-INCREMENTALE"
   '    Titolo: Disegni.vb
   '    Descrizione: routine di disegno del muro

   Sub DisegnaTirante_Pianta(ByVal dis As ICadDisegno, ByVal itir As Integer, ByVal dx As Double, ByVal dy As Double)
      Dim as_quota As G2d.Allineamento
      Dim cnt2dfon() As G2dPunto
      Dim lbul As Double
      Dim lbul_max As Double
      Dim lincls As Double
      Dim lint_mod As Double
      Dim lin_mod As Double
      Dim lpres As Double
      Dim npres As Integer
      Dim p2_bull_0 As G2dPunto
      Dim p2_bull_t As G2dPunto, p2_bull_t_0 As G2dPunto
      Dim p2_tira As G2dPunto, p2_tira_0 As G2dPunto
      Dim pol_tiran As G2dPoligono, pol_tiran_0 As G2dPoligono
      Dim pol_bulbo_0 As G2dPoligono
      Dim pq2 As G2dPunto
      Dim testo As String = ""
      Dim tmp_p2 As G2dPunto, tmp_p2_0 As G2dPunto
      Dim tmp_p2b As G2dPunto

      tmp_p2b = Nothing

      'STILE DEL TESTO
      Dim stltx As CadStileTesto = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
      With stltx
         .UsaSfondo = True
         .RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
         .RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
      End With
      'STILE DEL'ALLINEAMENTO DELLA QUOTA
      as_quota = New G2d.Allineamento(G2d.AllinOriz.Sinistra, G2d.AllinVert.Sopra)

      'STILE DEL TRATTO
      Dim sttr As CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)
      With sttr.Tratto
         .Tratteggio = {0.1, 0.1}
      End With

      Dim stlr As CadStileRetino = dis.Stili.AggiungiStileRetino(True)
      With stlr
         .UsaRiempimento = True
         .Riempimento.Tipo = CadDatiTinta.TipoRetino.GradinoLineare
         .Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Motivo2
         .Riempimento.MotivoColore = System.Drawing.Color.Gray
      End With
      ' Diameter of a circle whose area is ESG1_tirt_Area(itir), used as the drawn rod thickness;
      ' for example an area of 3.1416 gives 2.
      Dim areaGen As Double = 2 * Math.Sqrt(ESG1_tirt_Area(itir) / (Math.PI))
      lbul = ESG1_bulb_dpesva(ESG1_tirt_indB(itir))
      p2_bull_0 = New G2dPunto
      p2_tira_0 = New G2dPunto

      p2_tira = New G2dPunto(0, 0)
      p2_tira.y = ESG1_tirt_z(itir)
      p2_tira.x = CalcolaXprfV(p2_tira.y)
      ' The full rod runs the free length plus the bonded length along x from the head; the bulb
      ' starts after the free length only.
      p2_tira_0 = p2_tira.Traslato(ESG1_tirt_Llib(itir) + ESG1_tirt_Lsig(itir), 0)
      p2_bull_0 = p2_tira.Traslato(ESG1_tirt_Llib(itir), 0)
      Dim vetun As New G2dVettore(p2_tira, p2_tira_0)
      ' The inclination is in degrees and is negated and turned into radians before rotating, so
      ' 30 becomes about -0.5236. Only the x of the rotated offset survives, because the y of all
      ' three points is overwritten further down.
      vetun.Ruota(-ESG1_tirt_incl(itir) * Math.PI / 180)
      p2_tira_0 = p2_tira.Traslato(vetun)
      Dim vetb As New G2dVettore(p2_tira, p2_bull_0)
      vetb.Ruota(-ESG1_tirt_incl(itir) * Math.PI / 180)
      p2_bull_0 = p2_tira.Traslato(vetb)

      cnt2dfon = dis_contorno_fondazione_()
      Dim pol2d_cnt_fon As New G2dPoligono(cnt2dfon)
      'Fondazione
      If pol2d_cnt_fon.Vertice(2).y < pol2d_cnt_fon.Vertice(3).y Then
         p2_bull_t_0 = New G2dPunto(pol2d_cnt_fon.Vertice(2).x, pol2d_cnt_fon.Vertice(2).y)
      Else
         p2_bull_t_0 = New G2dPunto(pol2d_cnt_fon.Vertice(2).x, pol2d_cnt_fon.Vertice(3).y)
      End If
      npres = ESG1_intmod_nv
      Dim z0 As Double, zf As Double
      co3_estremi_z_tot(zf, z0)
      lincls = Math.Abs(zf - z0)
      ' This sum reduces to ESG1_intmod_val * npres. With lincls 2, spacing 3 and 4 modules: 8 + 3
      ' + 1 = 12 = 4 * 3.
      lint_mod = lincls * npres + (ESG1_intmod_val - lincls) * (npres - 1) + (ESG1_intmod_val - lincls)

      ' The head is placed ESG1_tirt_scos below the shifted foundation reference; dx shifts x
      ' only, so it does not change this y.
      p2_tira.y = p2_bull_t_0.Traslato(dx, dy).y - ESG1_tirt_scos(itir)
      ' Head, bulb start and rod end share one y, so in plan the rod and bulb are drawn as
      ' horizontal bands.
      p2_tira_0.y = p2_tira.y
      p2_bull_0.y = p2_tira.y

      'DISEGNO TIRANTE
      dis.AggiungiCerchio(p2_tira_0, lbul, "", Color.Gray)
      dis.AggiungiCerchio(p2_bull_0, lbul, "", Color.Gray)
      dis.AggiungiCerchio(p2_tira, 6, "", Color.Black)
      ' Rod band from the head to the bulb start, closed by repeating vertex 0 as vertex 4, with a
      ' height of areaGen centred on the rod line.
      pol_tiran_0 = New G2dPoligono(5)
      pol_tiran_0.Vertice(0) = p2_tira.Traslato(0, 0.5 * areaGen)
      pol_tiran_0.Vertice(1) = p2_bull_0.Traslato(0, 0.5 * areaGen)
      pol_tiran_0.Vertice(2) = p2_bull_0.Traslato(0, -0.5 * areaGen)
      pol_tiran_0.Vertice(3) = p2_tira.Traslato(0, -0.5 * areaGen)
      pol_tiran_0.Vertice(4) = pol_tiran_0.Vertice(0)
      dis.AggiungiPoligono(pol_tiran_0, "", Color.Black)
      'DISEGNO BULBO links
      pol_bulbo_0 = New G2dPoligono(5)
      ' The bulb band spans from the bulb start to the rod end, with height lbul.
      pol_bulbo_0.Vertice(0) = p2_bull_0.Traslato(0, 0.5 * lbul)
      pol_bulbo_0.Vertice(1) = p2_tira_0.Traslato(0, 0.5 * lbul)
      pol_bulbo_0.Vertice(2) = p2_tira_0.Traslato(0, -0.5 * lbul)
      pol_bulbo_0.Vertice(3) = p2_bull_0.Traslato(0, -0.5 * lbul)
      pol_bulbo_0.Vertice(4) = pol_bulbo_0.Vertice(0)
      dis.AggiungiPoligono(pol_bulbo_0, "", Color.LightGray)

      ' The loop draws at most 51 copies, each ESG1_tirt_dst_T lower than the one before. It stops
      ' once the next copy's offset from the wall start reaches the total module length. With
      ' spacing 2, scos 1, module 3 and 4 modules, the limit is 12, so i = 0..5 are drawn and i =
      ' 6 stops at 13.
      For i = 0 To 50
         If i * ESG1_tirt_dst_T(itir) + ESG1_tirt_scos(itir) >= ESG1_intmod_val * ESG1_intmod_nv Then Exit For
         Dim vtras As New G2dVettore(0, -1 * i * ESG1_tirt_dst_T(itir))
         Dim pol_tirant As New G2dPoligono
         ' Trasla is applied to a clone so pol_tiran_0 and pol_bulbo_0 keep their base position
         ' for the next i.
         pol_tirant = pol_tiran_0.Clone
         pol_tirant.Trasla(vtras)
         Dim pol_bulbo As New G2dPoligono
         pol_bulbo = pol_bulbo_0.Clone
         pol_bulbo.Trasla(vtras)
         'DISEGNO TIRANTE
         dis.AggiungiCerchio(p2_tira_0.Traslato(vtras), lbul, "", Color.Gray)
         dis.AggiungiCerchio(p2_bull_0.Traslato(vtras), lbul, "", Color.Gray)
         dis.AggiungiCerchio(p2_tira.Traslato(vtras), 6, "", Color.Black)
         dis.AggiungiPoligono(pol_tirant, "", Color.Black)

         'DISEGNO BULBO links
         dis.AggiungiPoligono(pol_bulbo, "", Color.LightGray)
      Next
   End Sub
   Sub DisegnaConcio_Pianta(ByVal dis As ICadDisegno, ByVal icon As Integer, ByVal td As Tipo_Disegno, ByVal dx As Double, ByVal dy As Double, Optional ByVal MenuVis As Boolean = False)
      Dim as_quota As G2d.Allineamento
      Dim cnt2dfon() As G2dPunto
      Dim i_i As Integer
      Dim i_m As Integer
      Dim inz As Integer
      Dim lint_mod As Double
      Dim lin_mod As Double
      Dim npres As Integer
      Dim ocnt As G2dPoligono
      Dim p2_dis_conc As G2dPunto
      Dim p2_dis_mur_0 As G2dPunto, p2_dis_mur_f As G2dPunto
      Dim p2_dis_quo As G2dPunto = Nothing
      Dim osez_t As G2dPoligono, osez_0 As G2dPoligono, osez_f As G2dPoligono
      Dim testo As String = ""
      Dim tmp_p2 As G2dPunto
      Dim tmp_p2b As G2dPunto = Nothing
      Dim zf As Double
      Dim z0 As Double

      co3_estremi_z_tot(zf, z0)
      cnt2dfon = dis_contorno_fondazione_()
      Dim pol2d_cnt_fon As New G2dPoligono(cnt2dfon)
      lin_mod = Math.Abs(zf - z0)
      ' x is the midpoint of vertices 0 and 5 plus dx; for example x values 0 and 10 give 5.
      p2_dis_mur_0.x = pol2d_cnt_fon.Vertice(5).x - (pol2d_cnt_fon.Vertice(5).x - pol2d_cnt_fon.Vertice(0).x) * 0.5 + dx
      'Fondazione
      If pol2d_cnt_fon.Vertice(2).y < pol2d_cnt_fon.Vertice(3).y Then
         ' The first module is centred half a block length plus half the gap below the lower of
         ' vertices 2 and 3. With y 0, block 2 and spacing 3 this gives 0 - 1 - 0.5 = -1.5,
         ' exactly half the spacing.
         p2_dis_mur_0.y = pol2d_cnt_fon.Vertice(2).y + dy - 0.5 * lin_mod - (ESG1_intmod_val - lin_mod) * 0.5
      Else
         p2_dis_mur_0.y = pol2d_cnt_fon.Vertice(3).y + dy - 0.5 * lin_mod - (ESG1_intmod_val - lin_mod) * 0.5
      End If
      ' In menu preview the first module sits at y = 0, only one module is drawn, every drawn
      ' vertex is mapped from (x, y) to (y, -x), and no dimensions or axes are added.
      If MenuVis Then
         p2_dis_mur_0.y = 0
      End If

      'STILE DEL TESTO
      Dim stltx As CadStileTesto = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
      With stltx
         .UsaSfondo = True
         .RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
         .RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
      End With
      'STILE DEL TRATTO
      Dim sttr As CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)
      Dim stlra As New CadStileRetino
      stlra = dis.Stili.AggiungiStileRetino(False)
      stlra.UsaRiempimento = True
      ' Fill colours are set only for Standard and TecnicoQuotato; other drawing types keep the
      ' registered hatch styles with their default fill.
      Select Case td
         Case Tipo_Disegno.Standard, Tipo_Disegno.TecnicoQuotato
            With stlra
               .Riempimento.Tipo = CadDatiTinta.TipoRetino.GradinoLineareMultiplo
               .Riempimento.GradLinColore0 = Color.FromArgb(255, 210, 210, 210)
               .Riempimento.GradLinColore1 = Color.FromArgb(255, 180, 180, 180)
               .Riempimento.GradLinAngolo = -45
            End With
      End Select
      Dim stlr As New CadStileRetino
      stlr = dis.Stili.AggiungiStileRetino(False)
      stlr.UsaRiempimento = True
      Select Case td
         Case Tipo_Disegno.Standard, Tipo_Disegno.TecnicoQuotato
            With stlr
               .Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
               .Riempimento.Colore = Color.FromArgb(255, 210, 210, 210)
               .Riempimento.MotivoColore = Color.FromArgb(255, 180, 180, 180)
               .Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Motivo2
               .Riempimento.GradLinAngolo = -45
            End With
      End Select
      npres = ESG1_intmod_nv
      If MenuVis Then npres = 1
      'DISEGNO DELLE SEZIONI/POLIGONI
      For i_i = 0 To npres - 1
         ' Two sections of block icon are taken at the same y, differing only in the second
         ' argument (1 and 0). Each module is shifted down by one spacing.
         osez_0 = poligono2d_da_sezione_pianta_(icon, 1, 0,
                                                p2_dis_mur_0.y - ESG1_intmod_val * i_i, -1)
         osez_t = poligono2d_da_sezione_pianta_(icon, 0, 0,
                                                p2_dis_mur_0.y - ESG1_intmod_val * i_i, -1)

         dis.Stili.AttivaStileRetino(stlra.Indice)

         ' Faces are built only when both sections have the same number of vertices (at least
         ' three), because vertices are paired by index.
         If osez_0.NumVertici = osez_t.NumVertici AndAlso osez_0.NumVertici > 2 Then
            'DISEGNOF FACCIATE CONCIO
            dis.Stili.AttivaStileRetino(stlr.Indice)
            For i_f = 0 To osez_0.NumVertici - 1
               ocnt = New G2dPoligono(4)
               ocnt.Vertice(0) = osez_t.Vertice(i_f)
               ocnt.Vertice(1) = osez_t.Vertice(i_f + 1)
               ocnt.Vertice(2) = osez_0.Vertice(i_f + 1)
               ocnt.Vertice(3) = osez_0.Vertice(i_f)
               Dim v3d1, v3d2, v3d3 As G3dVettore
               v3d1 = New G3dVettore(ocnt.Vertice(0).x - ocnt.Vertice(1).x, ocnt.Vertice(0).y - ocnt.Vertice(1).y, 0.0)
               ' The second edge also drops by co3_h_(icon) in the third component. The face is
               ' kept only when w of the product of the two edges from vertex 1 is negative, so
               ' which faces appear depends on each edge's orientation.
               v3d2 = New G3dVettore(ocnt.Vertice(2).x - ocnt.Vertice(1).x, ocnt.Vertice(2).y - ocnt.Vertice(1).y, -co3_h_(icon))
               v3d3 = v3d1.ProdVett(v3d2)
               If v3d3.w < 0 Then
                  If MenuVis Then
                     For i = 0 To ocnt.NumVertici - 1
                        ' The same (x, y) to (y, -x) mapping as the section below keeps the faces
                        ' aligned with it in the preview.
                        ocnt.Vertice(i) = New G2dPunto(ocnt.Vertice(i).y, -ocnt.Vertice(i).x)
                     Next
                  End If
                  dis.AggiungiPoligono(ocnt, "", Color.Black)
               End If
            Next
         End If


         ' The section outline is added after its faces, using the gradient hatch style.
         dis.Stili.AttivaStileRetino(stlra.Indice)
         If MenuVis Then
            For i = 0 To osez_t.NumVertici - 1
               osez_t.Vertice(i) = New G2dPunto(osez_t.Vertice(i).y, -osez_t.Vertice(i).x)
            Next
         End If
         dis.AggiungiPoligono(osez_t, "", Color.Black)
         '------------------------------------------------------------------------------
         'DISEGNO LE QUOTE
         If i_i = 0 And npres > 1 Then
            Select Case td
               Case Tipo_Disegno.TecnicoQuotato
                  Dim stlq As CadStileQuota = dis.Stili.AggiungiStileQuota(opz_h_txt_quote, "Arial", True)
                  With stlq
                     .StilePuntaFreccia = Cad.TipoPuntaFreccia.Rotondino
                     .Linea.Spessore = 0.01
                     .Estensione.Spessore = 0.01
                     .DistanzaEstensione = 1
                     .LunghezzaMaxEstensione = 1
                     .DistanzaTestoLinea = -0.25
                     .DimensioniPuntaFreccia = 0.5
                     .UsaSfondoTesto = True
                     .RiempimentoSfondoTesto.Colore = System.Drawing.Color.AliceBlue
                     .AdattaTesto = False
                     .NumeroDecimali = 1
                  End With
                  as_quota = New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra)

                  Dim x_max_tot As Double, x_min_tot As Double
                  Dim x_med_tot As Double
                  ' co3_estremi_x_tot fills the overall x range; x_max_tot anchors the spacing
                  ' dimension, and x_min_tot anchors the block and gap dimensions.
                  co3_estremi_x_tot(0, x_min_tot, x_max_tot)
                  x_med_tot = 0.5 * (x_min_tot + x_max_tot)
                  Dim tmp_p2_0, tmp_p2_t, tmp_p2_f, tmp_p2_m As G2dPunto
                  tmp_p2_0 = Nothing
                  tmp_p2_t = Nothing
                  tmp_p2_f = Nothing
                  tmp_p2_0 = New G2dPunto(x_max_tot, p2_dis_mur_0.y)
                  tmp_p2_t = New G2dPunto(x_max_tot, p2_dis_mur_0.y - ESG1_intmod_val)
                  tmp_p2_f = New G2dPunto(x_max_tot + 30, p2_dis_mur_0.y)
                  tmp_p2_m = Nothing
                  tmp_p2_m = G2d.PuntoMedio(tmp_p2_0, tmp_p2_t, 0.5)
                  p2_dis_quo.x = tmp_p2_f.x - 5
                  p2_dis_quo.y = tmp_p2_m.y
                  ' The label is a pipe-separated key=value string giving the text position and
                  ' the value. The value is |y - (y - spacing)|, which is the spacing itself, so a
                  ' spacing of 3 gives "val=3".
                  testo = "|info=intmod|xp=" + p2_dis_quo.x.ToString + "|yp=" + p2_dis_quo.y.ToString + "|val=" & Math.Abs(p2_dis_mur_0.y - p2_dis_mur_0.Traslato(0, -ESG1_intmod_val).y).ToString & "|"
                  dis.AggiungiQuota(tmp_p2_0, tmp_p2_t, tmp_p2_f, Cad.TipoQuota.Allineata, as_quota, testo, Color.Blue)
                  ' When ESG1_intmod is 1, two more dimensions are drawn 20 units left of
                  ' x_min_tot: the block length centred on the module, then the gap below it. With
                  ' block 2 and spacing 3 they span y+1 to y-1 and y-1 to y-2.
                  If ESG1_intmod = 1 Then
                     testo = "|info=maxlrg|"
                     dis.AggiungiQuota(New G2dPunto(x_min_tot, p2_dis_mur_0.y + 0.5 * lin_mod),
                                       New G2dPunto(x_min_tot, p2_dis_mur_0.y - 0.5 * lin_mod),
                                       New G2dPunto(x_min_tot - 20, p2_dis_mur_0.y + 0.5 * lin_mod),
                                       Cad.TipoQuota.Allineata, as_quota, testo, Color.Blue)
                     testo = "|info=distmod|"
                     dis.AggiungiQuota(New G2dPunto(x_min_tot, p2_dis_mur_0.y - 0.5 * lin_mod),
                                       New G2dPunto(x_min_tot, p2_dis_mur_0.y - 0.5 * lin_mod - (ESG1_intmod_val - lin_mod)),
                                       New G2dPunto(x_min_tot - 20, p2_dis_mur_0.y - 0.5 * lin_mod),
                                       Cad.TipoQuota.Allineata, as_quota, testo, Color.Blue)
                  End If
               ' Other drawing types add no dimensions.
               Case Else
            End Select
         End If
      Next
      ' The axis marker sits at x = 0 at the first module's centre height, with 15-unit arms for X
      ' to the right and Y upward.
      Dim pdas = New G2dPunto
      pdas.x = 0
      pdas.y = p2_dis_mur_0.y
      'DISEGNO ASSI COORDINATI PER L'ORIGINE
      If tmp_dis_assi And Not MenuVis Then
         dis.AggiungiCerchio(pdas, 1.5, "", Color.Red)
         dis.AggiungiCerchio(pdas.Traslato(15, 0), 1.2, "", Color.Red)
         dis.AggiungiCerchio(pdas.Traslato(0, 15), 1.2, "", Color.Red)
         dis.AggiungiSegmento(pdas, pdas.Traslato(15, 0), "", Color.Red)
         dis.AggiungiSegmento(pdas, pdas.Traslato(0, 15), "", Color.Red)
         dis.AggiungiTesto(pdas.Traslato(15, 0), "X", 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", Color.Red)
         dis.AggiungiTesto(pdas.Traslato(0, 15), "Y", 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", Color.Red)
      End If
   End Sub
   Sub DisegnaConcio_Prospetto(ByVal dis As ICadDisegno, ByVal icon As Integer, ByVal td As Tipo_Disegno, ByVal dx As Double, ByVal dy As Double)
      Dim cnt2dfon() As G2dPunto, cnt2dmur() As G2dPunto
      Dim i_i As Integer
      Dim inz As Integer
      Dim lint_mod As Double
      Dim lin_mod As Double
      Dim npres As Integer
      Dim ocnt As G2dPoligono
      Dim p2_dis_conc As G2dPunto
      Dim osez_t As G2dPoligono, osez_0 As G2dPoligono, osez_r As G2dPoligono, osez_f As G2dPoligono
      Dim testo As String = ""
      Dim tmp_p2 As G2dPunto = Nothing
      Dim zf As Double, z0 As Double

      co3_estremi_z_tot(zf, z0)

      'STILE DEL TRATTO
      Dim sttr As CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)
      Dim stlra As New CadStileRetino
      stlra = dis.Stili.AggiungiStileRetino(True)
      stlra.UsaRiempimento = True
      Select Case td
         Case Tipo_Disegno.Standard, Tipo_Disegno.TecnicoQuotato
            With stlra
               .Riempimento.Tipo = CadDatiTinta.TipoRetino.GradinoLineareMultiplo
               .Riempimento.GradLinColore0 = Color.FromArgb(255, 210, 210, 210)
               .Riempimento.GradLinColore1 = Color.FromArgb(255, 180, 180, 180)
               .Riempimento.GradLinAngolo = -45
            End With
      End Select

      Dim stlr As New CadStileRetino
      stlr = dis.Stili.AggiungiStileRetino(False)
      stlr.UsaRiempimento = True
      Select Case td
         Case Tipo_Disegno.Standard, Tipo_Disegno.TecnicoQuotato
            With stlr
               .Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
               .Riempimento.Colore = Color.FromArgb(255, 210, 210, 210)
               .Riempimento.MotivoColore = Color.FromArgb(255, 180, 180, 180)
               .Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Motivo2
               .Riempimento.GradLinAngolo = -45
            End With
      End Select

      cnt2dfon = dis_contorno_concio_(icon)
      ocnt = New G2dPoligono(cnt2dfon)
      ' The foundation outline supplies the start x (vertex 1) and the base y (vertex 0) for the
      ' elevation.
      cnt2dmur = dis_contorno_fondazione_()
      Dim pol2mur = New G2dPoligono(cnt2dmur)

      osez_r = New G2dPoligono(4)

      npres = ESG1_intmod_nv
      lin_mod = Math.Abs(zf - z0)
      ' Total run of npres blocks and the npres - 1 gaps between them.
      lint_mod = lin_mod * npres + (ESG1_intmod_val - lin_mod) * (npres - 1)
      ' The start x is the larger of the foundation's vertex 1 x and dis_punto_mur_0_.x, plus dx
      ' and half a block length. The y comes from vertex 0 plus dy.
      If pol2mur.Vertice(1).x < dis_punto_mur_0_.x Then
         p2_dis_conc = New G2dPunto(dis_punto_mur_0_.x + dx + 0.5 * lin_mod,
                                    pol2mur.Vertice(0).y + dy)
      Else
         p2_dis_conc = New G2dPunto(pol2mur.Vertice(1).x + dx + 0.5 * lin_mod,
                                   pol2mur.Vertice(0).y + dy)
      End If
      ' Adding half the gap centres the first module at start + spacing/2; start 10, block 2 and
      ' spacing 3 give 10 + 1 + 0.5 = 11.5.
      p2_dis_conc.x = p2_dis_conc.x + (ESG1_intmod_val - lin_mod) * 0.5
      ' In elevation the modules advance along +x, one spacing each, instead of downward as in
      ' plan.
      For i_i = 0 To npres - 1
         ' As in plan, the two sections differ only in the second argument; here the one with 1 is
         ' drawn first and the one with 0 last.
         osez_t = poligono2d_da_sezione_prospetto_(icon, 1, 0, p2_dis_conc.x + ESG1_intmod_val * i_i)
         osez_f = poligono2d_da_sezione_prospetto_(icon, 0, 0, p2_dis_conc.x + ESG1_intmod_val * i_i)
         '«SEZIONE POSTERIORE»
         dis.Stili.AttivaStileRetino(stlra.Indice)
         dis.AggiungiPoligono(osez_t, "", Color.Black)
         ' Same vertex-count rule as in plan: faces need index-paired sections with at least three
         ' vertices.
         If osez_t.NumVertici = osez_f.NumVertici AndAlso osez_t.NumVertici > 2 Then
            'DISEGNO FACCIATE CONCIO
            dis.Stili.AttivaStileRetino(stlr.Indice)
            For i_f = 0 To osez_t.NumVertici - 1
               ocnt = New G2dPoligono(4)
               ocnt.Vertice(0) = osez_f.Vertice(i_f)
               ocnt.Vertice(1) = osez_f.Vertice(i_f + 1)
               ocnt.Vertice(2) = osez_t.Vertice(i_f + 1)
               ocnt.Vertice(3) = osez_t.Vertice(i_f)
               Dim v3d1, v3d2, v3d3 As G3dVettore
               v3d1 = New G3dVettore(ocnt.Vertice(0).x - ocnt.Vertice(1).x, ocnt.Vertice(0).y - ocnt.Vertice(1).y, 0.0)
               ' Same orientation test as in plan: only faces whose edge product has negative w
               ' are added.
               v3d2 = New G3dVettore(ocnt.Vertice(2).x - ocnt.Vertice(1).x, ocnt.Vertice(2).y - ocnt.Vertice(1).y, -co3_h_(icon))
               v3d3 = v3d1.ProdVett(v3d2)
               If v3d3.w < 0 Then
                  'DISEGNO FACCIATA PRECEDENTE
                  dis.AggiungiPoligono(ocnt, "", Color.Black)
               End If
            Next
         End If

         '«SEZIONE ANTERIORE»
         dis.Stili.AttivaStileRetino(stlra.Indice)
         ' The section taken with argument 0 is added last for each module, after the faces
         ' joining it to the first section.
         dis.AggiungiPoligono(osez_f, "", Color.Black)

      Next
      ' The elevation axes start at the first module's x and dis_punto_mur_0_.y. Y points left
      ' (-15) and Z points up, matching this view's orientation.
      Dim pdas = New G2dPunto
      pdas.y = dis_punto_mur_0_.y
      pdas.x = p2_dis_conc.x
      'DISEGNO ASSI COORDINATI PER L'ORIGINE
      If tmp_dis_assi Then
         dis.AggiungiCerchio(pdas, 1.5, "", Color.Red)
         dis.AggiungiCerchio(pdas.Traslato(-15, 0), 1.2, "", Color.Red)
         dis.AggiungiCerchio(pdas.Traslato(0, 15), 1.2, "", Color.Red)
         dis.AggiungiSegmento(pdas, pdas.Traslato(-15, 0), "", Color.Red)
         dis.AggiungiSegmento(pdas, pdas.Traslato(0, 15), "", Color.Red)
         dis.AggiungiTesto(pdas.Traslato(-15, 0), "Y", 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", Color.Red)
         dis.AggiungiTesto(pdas.Traslato(0, 15), "Z", 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", Color.Red)
      End If

   End Sub
#End Region

End Module
