' Builds the closed regions of a 2D section: one or more polygons per soil stratum, and one
' polygon for the falda. Each region is found by loading boundary segments and polylines into a
' G2dTrovaContorno and asking for the contour around a seed point. The inputs are module-level
' state: the profiles poldb_prfV and poldb_prfM, the wall polylines, the cp2 coordinates and the
' strdb_ interface data, which must be filled before these routines run. Results go to poldb_str,
' poldb_str_pt, poldb_str_n and poldb_falda. AggiornaTerrenoPoligoniStrati calls
' IntersecaOggettoSuperiore to find the boundary above a point, and places each seed halfway
' between that boundary and the point.
Imports System.Math
Imports MideVan

Partial Module Module1

   ''' <summary>
   ''' Effettua l'aggiornamento di tutti i poligoni individuati dagli strati
   ''' </summary>
   Private Sub AggiornaTerrenoPoligoniStrati()
      Dim t As Integer
      Dim s As Integer
      Dim ci As Double
      Dim trcont As G2dTrovaContorno

      ' Clears 10 strata with 20 slots each. The search below fills at most 10 slots per stratum,
      ' so the slots it does not use stay empty with a zero point.
      For t = 0 To 9
         poldb_str_n(t) = 0
         For s = 0 To 19
            poldb_str(s, t).Svuota()
            poldb_str_pt(s, t) = G2dPunto.Zero
         Next
      Next

      ' Inizializzo l'oggetto G2dTrovaContorno
      trcont = New G2dTrovaContorno
      ' Tolerance and point limit for the contour search. The falda routine uses a tighter
      ' tolerance of 0.000001.
      trcont.PrecisioneDiCalcolo = 0.00001
      trcont.NumeroMaxPunti = 100
      trcont.Svuota()

      ' Every stratum region is closed at the bottom by a horizontal line at elevation ci. For
      ' example, if the last vertex of poldb_prfV has x = 12 and ci = -5, the line starts at (12,
      ' -5).
      ci = mu3_z_minima_interesse_()
      Dim k As Integer       'contatore
      Dim ptv_p0_int As G2dPunto
      Dim ptm_p0_int As G2dPunto
      Dim pd1 As G2dPunto
      Dim pd2 As G2dPunto

      Dim ptb1 As G2dPunto
      Dim ptb2 As G2dPunto
      Dim pd As G2dPunto
      Dim pnt As G2dPunto
      Dim pnt_p As G2dPunto
      Dim pnt_v As G2dPunto
      Dim pc2p1 As G2dPunto
      Dim pc2p2 As G2dPunto

      ptv_p0_int = New G2dPunto(poldb_prfV(TRF1_prf_V_num - 1).x, ci)
      ptm_p0_int = New G2dPunto(poldb_prfM(TRF1_prf_M_num - 1).x, ci)

      ' Picks a closing segment on the poldb_prfM side. If the profile starts above
      ' poldb_prfMi_muro, the segment runs from that start to the wall. Otherwise, if cp2 point 2
      ' is higher than the profile start, it runs from cp2 point 2 to the profile start.
      If poldb_prfM.Vertice(0).y > poldb_prfMi_muro(0).y Then
         ptb1 = poldb_prfM(0)
         pd1 = poldb_prfMi_muro(0)
      ElseIf cp2_cz(2, 0) > poldb_prfM.Vertice(0).y Then
         ptb1 = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
         pd1 = poldb_prfM(0)
      End If
      ' Same choice on the poldb_prfV side. Here the cp2 point 3 test is a separate If, so when
      ' both tests hold, the second assignment wins.
      If poldb_prfV.Vertice(0).y > poldb_prfVi_muro(0).y Then
         ptb2 = poldb_prfV(0)
         pd2 = poldb_prfVi_muro(0)
      End If
      If cp2_cz(3, 0) > poldb_prfV.Vertice(0).y Then
         ptb2 = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
         pd2 = poldb_prfV(0)
      End If

      ' The segment between cp2 points 2 and 3 is also one of the candidate roofs in
      ' IntersecaOggettoSuperiore.
      pc2p1 = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
      pc2p2 = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
      trcont.Aggiungi(pc2p1, pc2p2)

      ' Aggiungo gli oggetti al TrovaContorno
      ' 1. La linea di base alla quota minima di interesse
      trcont.Aggiungi(ptv_p0_int, ptm_p0_int)
      ' 2. Le polilinee di interpolazione (terreno valle e terreno monte)
      trcont.Aggiungi(ptv_p0_int, poldb_prfV(TRF1_prf_V_num - 1))
      trcont.Aggiungi(ptm_p0_int, poldb_prfM(TRF1_prf_M_num - 1))
      ' 3. Il profilo del terreno a monte
      trcont.Aggiungi(poldb_prfM)
      ' A closing segment is added only if its two ends are distinct points.
      If G2d.DistanzaPuntoPunto(ptb1, pd1) > 0 Then
         trcont.Aggiungi(ptb1, pd1)
      End If
      ' 4. Il profilo del terreno a valle
      trcont.Aggiungi(poldb_prfV)
      If G2d.DistanzaPuntoPunto(ptb2, pd2) > 0 Then
         trcont.Aggiungi(ptb2, pd2)
      End If

      'aggiungo polilinee dei muri vicini
      trcont.Aggiungi(poldb_prfMi_muro)
      trcont.Aggiungi(poldb_prfVi_muro)

      ' Tracciamento delle interpolazioni degli strati
      For k = 1 To TRF1_str_num - 1
         trcont.Aggiungi(strdb_p2ve(k).Punto, strdb_p1vi(k).Punto)
         trcont.Aggiungi(strdb_p1mi(k).Punto, strdb_p2me(k).Punto)
      Next

      ' The zone line p1–p2 is added only when both p0–p1 and p1–p2 are longer than 0.01. The
      ' stretch-masking test further down uses the same two checks.
      If TRF1_zona1_si Then
         If G2d.DistanzaPuntoPunto(TRF1_zona1_p0, TRF1_zona1_p1) > 0.01 Then
            If G2d.DistanzaPuntoPunto(TRF1_zona1_p1, TRF1_zona1_p2) > 0.01 Then
               trcont.Aggiungi(TRF1_zona1_p1, TRF1_zona1_p2)
            End If
         End If
      End If
      If TRF1_zona2_si Then
         If G2d.DistanzaPuntoPunto(TRF1_zona2_p0, TRF1_zona2_p1) > 0.01 Then
            If G2d.DistanzaPuntoPunto(TRF1_zona2_p1, TRF1_zona2_p2) > 0.01 Then
               trcont.Aggiungi(TRF1_zona2_p1, TRF1_zona2_p2)
            End If
         End If
      End If

      ' Determinazione dei poligoni associati agli strati
      '--------------------------------------------------
      For k = 0 To TRF1_str_num - 2
         'caso in cui ci sono solo 3 punti d'intersezione
         If strdb_pint(k + 1).Numero = 3 AndAlso (strdb_pint(k + 1)(0).Cosa = InfoPuntoIntersezione.CheCosa.LimiteValle AndAlso strdb_pint(k + 1)(1).Cosa = InfoPuntoIntersezione.CheCosa.Centro AndAlso strdb_pint(k + 1)(2).Cosa = InfoPuntoIntersezione.CheCosa.LimiteMonte) Then
            pd = strdb_pm(k + 1)
            pnt = IntersecaOggettoSuperiore(k, pd)
            ' IntersecaOggettoSuperiore returns its own input when nothing lies above. A gap of
            ' 0.01 or less therefore produces no polygon.
            If G2d.DistanzaPuntoPunto(pd, pnt) > 0.01 Then
               ' The seed is halfway between the two boundaries: pd = (3, 2) and pnt = (3, 6) give
               ' (3, 4). After a successful Calcola, the seed is replaced by the polygon's
               ' centroid.
               poldb_str_pt(0, k) = G2d.PuntoMedio(pd, pnt, 0.5)
               trcont.PuntoDiCalcolo = poldb_str_pt(0, k)
               If trcont.Calcola() Then
                  poldb_str(0, k) = trcont.PoligonoCalcolato
                  poldb_str_pt(0, k) = poldb_str(0, k).Baricentro
                  poldb_str_n(k) = 1
               End If
            End If
         Else
            Dim pinfo_i1 As Integer
            Dim pinfo_i2 As Integer
            pinfo_i1 = 0
            pinfo_i2 = 1
            ' i1 marks the start of the current stretch and i2 its candidate end. The walk ends at
            ' the last point or once the stratum holds 10 polygons.
            Do While pinfo_i2 < strdb_pint(k + 1).Numero AndAlso poldb_str_n(k) < 10
               Dim contorno_comune As Boolean
               contorno_comune = True
               ' A stretch whose midpoint lies inside poldb_muro is skipped, and the next stretch
               ' starts at i2.
               If poldb_muro.Contiene((G2d.PuntoMedio(strdb_pint(k + 1)(pinfo_i1).Punto, strdb_pint(k + 1)(pinfo_i2).Punto, 0.5))) Then
                  contorno_comune = False
               End If

               ' A stretch whose x range lies between zone 1's p0 and p1 is skipped when its mean
               ' height is at or above the mean height of p0 and p1. Zone 2 does the same with p1
               ' and p0 swapped on x.
               If TRF1_zona1_si Then
                  If G2d.DistanzaPuntoPunto(TRF1_zona1_p0, TRF1_zona1_p1) > 0.01 Then
                     If G2d.DistanzaPuntoPunto(TRF1_zona1_p1, TRF1_zona1_p2) > 0.01 Then
                        If strdb_pint(k + 1)(pinfo_i1).Punto.x >= TRF1_zona1_p0.x Then
                           If strdb_pint(k + 1)(pinfo_i2).Punto.x <= TRF1_zona1_p1.x Then
                              Dim Zmax As Double
                              Dim Zmin As Double
                              Zmax = 0.5 * (strdb_pint(k + 1)(pinfo_i1).Punto.y + strdb_pint(k + 1)(pinfo_i2).Punto.y)
                              Zmin = 0.5 * (TRF1_zona1_p0.y + TRF1_zona1_p1.y)
                              If Zmax >= Zmin Then
                                 contorno_comune = False
                              End If
                           End If
                        End If
                     End If
                  End If
               End If
               If TRF1_zona2_si Then
                  If G2d.DistanzaPuntoPunto(TRF1_zona2_p0, TRF1_zona2_p1) > 0.01 Then
                     If G2d.DistanzaPuntoPunto(TRF1_zona2_p1, TRF1_zona2_p2) > 0.01 Then
                        If strdb_pint(k + 1)(pinfo_i1).Punto.x >= TRF1_zona2_p1.x Then
                           If strdb_pint(k + 1)(pinfo_i2).Punto.x <= TRF1_zona2_p0.x Then
                              Dim Zmax As Double
                              Dim Zmin As Double
                              Zmax = 0.5 * (strdb_pint(k + 1)(pinfo_i1).Punto.y + strdb_pint(k + 1)(pinfo_i2).Punto.y)
                              Zmin = 0.5 * (TRF1_zona2_p1.y + TRF1_zona2_p0.y)
                              If Zmax >= Zmin Then
                                 contorno_comune = False
                              End If
                           End If
                        End If
                     End If
                  End If
               End If

               If Not contorno_comune Then
                  pinfo_i1 = pinfo_i2
                  pinfo_i2 += 1
               Else
                  ' Only these kinds can close a stretch. For any other kind, such as Centro, only
                  ' i2 advances, so the stretch from i1 extends across that point.
                  If strdb_pint(k + 1)(pinfo_i2).Cosa = InfoPuntoIntersezione.CheCosa.TerrenoValle OrElse
                     strdb_pint(k + 1)(pinfo_i2).Cosa = InfoPuntoIntersezione.CheCosa.Zona2 OrElse
                     strdb_pint(k + 1)(pinfo_i2).Cosa = InfoPuntoIntersezione.CheCosa.MuroValle OrElse
                     strdb_pint(k + 1)(pinfo_i2).Cosa = InfoPuntoIntersezione.CheCosa.BaseFondazione OrElse
                     strdb_pint(k + 1)(pinfo_i2).Cosa = InfoPuntoIntersezione.CheCosa.MuroMonte OrElse
                     strdb_pint(k + 1)(pinfo_i2).Cosa = InfoPuntoIntersezione.CheCosa.Zona1 OrElse
                     strdb_pint(k + 1)(pinfo_i2).Cosa = InfoPuntoIntersezione.CheCosa.TerrenoMonte OrElse
                     strdb_pint(k + 1)(pinfo_i2).Cosa = InfoPuntoIntersezione.CheCosa.LimiteMonte Then
                     ' A stretch of 0.01 or less is dropped, and the walk restarts from i2.
                     If G2d.DistanzaPuntoPunto(strdb_pint(k + 1)(pinfo_i1).Punto, strdb_pint(k + 1)(pinfo_i2).Punto) <= 0.01 Then
                        pinfo_i1 = pinfo_i2
                        pinfo_i2 += 1
                     Else
                        Dim pint_med As G2dPunto
                        ' The seed base is the midpoint of the last piece (i2-1, i2). If that
                        ' piece is 0.01 or shorter, the midpoint of the whole stretch (i1, i2) is
                        ' used instead. For example, points at x = 0, 4 and 6 on one level, with
                        ' i1 = 0 and i2 = 2, give a base at x = 5.
                        pint_med = G2d.PuntoMedio(strdb_pint(k + 1)(pinfo_i2 - 1).Punto, strdb_pint(k + 1)(pinfo_i2).Punto, 0.5)
                        If G2d.DistanzaPuntoPunto(strdb_pint(k + 1)(pinfo_i2 - 1).Punto, strdb_pint(k + 1)(pinfo_i2).Punto) <= 0.01 Then
                           pint_med = G2d.PuntoMedio(strdb_pint(k + 1)(pinfo_i1).Punto, strdb_pint(k + 1)(pinfo_i2).Punto, 0.5)
                        End If
                        Dim tro_i As Boolean
                        tro_i = False
                        ' A polygon is sought only if a ray along VersoreJy from the base hits
                        ' poldb_prfV, poldb_prfM, or the segment joining their first vertices.
                        If poldb_prfV.Interseca(pint_med, G2dVettore.VersoreJy, True) Then
                           tro_i = True
                        ElseIf poldb_prfM.Interseca(pint_med, G2dVettore.VersoreJy, True) Then
                           tro_i = True
                        ElseIf G2d.IntersecaSegmentoRaggio(poldb_prfV.Vertice(0), poldb_prfM.Vertice(0), pint_med, G2dVettore.VersoreJy, pnt_p, pnt_v) = 1 Then
                           tro_i = True
                        End If
                        If tro_i Then
                           pnt = IntersecaOggettoSuperiore(k, pint_med)
                           If G2d.DistanzaPuntoPunto(pint_med, pnt) > 0.01 Then
                              ' A found polygon goes in the next free slot, poldb_str_n(k), and
                              ' the count rises. After a failed Calcola, that slot is overwritten
                              ' by the next attempt.
                              poldb_str_pt(poldb_str_n(k), k) = G2d.PuntoMedio(pint_med, pnt, 0.5)
                              trcont.PuntoDiCalcolo = poldb_str_pt(poldb_str_n(k), k)
                              If trcont.Calcola() Then
                                 poldb_str(poldb_str_n(k), k) = trcont.PoligonoCalcolato
                                 poldb_str_pt(poldb_str_n(k), k) = poldb_str(poldb_str_n(k), k).Baricentro
                                 poldb_str_n(k) += 1
                              End If
                           End If
                        End If
                        ' After a stretch is closed, whether or not it produced a polygon, the
                        ' next stretch starts at its end point.
                        pinfo_i1 = pinfo_i2
                        pinfo_i2 += 1
                     End If
                  Else
                     pinfo_i2 += 1
                  End If
               End If
            Loop
         End If
      Next
      ' The deepest stratum, index TRF1_str_num - 1, has the bottom line at ci as its lower
      ' boundary. Its single seed is therefore placed above the midpoint of that line.
      If G2d.DistanzaPuntoPunto2(ptv_p0_int, ptm_p0_int) > 0.01 Then
         pd = G2d.PuntoMedio(ptv_p0_int, ptm_p0_int, 0.5)
         pnt = IntersecaOggettoSuperiore(TRF1_str_num - 1, pd)
         If G2d.DistanzaPuntoPunto(pd, pnt) > 0.01 Then
            poldb_str_pt(0, TRF1_str_num - 1) = G2d.PuntoMedio(pd, pnt, 0.5)
            trcont.PuntoDiCalcolo = poldb_str_pt(0, TRF1_str_num - 1)
            If trcont.Calcola() Then
               poldb_str(0, TRF1_str_num - 1) = trcont.PoligonoCalcolato
               poldb_str_pt(0, TRF1_str_num - 1) = poldb_str(0, TRF1_str_num - 1).Baricentro
               poldb_str_n(TRF1_str_num - 1) = 1
            End If
         End If
      End If

   End Sub

   ''' <summary>
   ''' Restituisce l'intersezione del raggio verticale con pmed con il terreno sovrastante
   ''' </summary>
   Private Function IntersecaOggettoSuperiore(ByVal istr As Int32, ByVal pmed As G2dPunto) As G2dPunto
      ' Gathers every crossing of a ray along VersoreJy from pmed with the candidate roofs, then
      ' returns the crossing nearest to pmed.
      Dim ires As Int32
      Dim pcsp1 As G2dPunto
      Dim pcsp2 As G2dPunto
      Dim insp As G2dInsPunti
      Dim pminv As G2dPunto
      Dim ptmin As G2dPunto

      pcsp1 = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
      pcsp2 = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
      insp = New G2dInsPunti
      ' For stratum 0, the roofs are the two profiles, the cp2 segment and the segment joining the
      ' profiles' first vertices. Deeper strata also use the two segments of interface istr that
      ' meet at strdb_pm(istr).
      If istr = 0 Then
         poldb_prfV.Interseca(pmed, G2dVettore.VersoreJy, insp, True)
         poldb_prfM.Interseca(pmed, G2dVettore.VersoreJy, insp, True)
         ' Only a return value of 1 adds the crossing written to pminv; other results are ignored.
         ires = G2d.IntersecaSegmentoRaggio(pcsp1, pcsp2, pmed, G2dVettore.VersoreJy, pminv, ptmin)
         If ires = 1 Then
            insp.Aggiungi(pminv)
         End If
         ires = G2d.IntersecaSegmentoRaggio(poldb_prfV.Vertice(0), poldb_prfM.Vertice(0), pmed, G2dVettore.VersoreJy, pminv, ptmin)
         If ires = 1 Then
            insp.Aggiungi(pminv)
         End If
      Else
         poldb_prfV.Interseca(pmed, G2dVettore.VersoreJy, insp, True)
         poldb_prfM.Interseca(pmed, G2dVettore.VersoreJy, insp, True)
         ires = G2d.IntersecaSegmentoRaggio(strdb_p2ve(istr).Punto, strdb_pm(istr), pmed, G2dVettore.VersoreJy, pminv, ptmin)
         If ires = 1 Then
            insp.Aggiungi(pminv)
         End If
         ires = G2d.IntersecaSegmentoRaggio(strdb_p2me(istr).Punto, strdb_pm(istr), pmed, G2dVettore.VersoreJy, pminv, ptmin)
         If ires = 1 Then
            insp.Aggiungi(pminv)
         End If

         ires = G2d.IntersecaSegmentoRaggio(pcsp1, pcsp2, pmed, G2dVettore.VersoreJy, pminv, ptmin)
         If ires = 1 Then
            insp.Aggiungi(pminv)
         End If

         ires = G2d.IntersecaSegmentoRaggio(poldb_prfV.Vertice(0), poldb_prfM.Vertice(0), pmed, G2dVettore.VersoreJy, pminv, ptmin)
         If ires = 1 Then
            insp.Aggiungi(pminv)
         End If

      End If
      ' Sorting by increasing distance makes Punto(0) the nearest crossing. For pmed at y = 4 with
      ' crossings at y = 9 and y = 6, the one at y = 6 is returned. With no crossing, pmed itself
      ' comes back, and callers treat that as no region.
      If insp.Numero > 0 Then
         insp.OrdinaDistanzaCres(pmed)
         Return insp.Punto(0)
      Else
         Return pmed
      End If
   End Function

   ''' <summary>
   ''' Effettua l'aggiornamento del poligono della falda
   ''' </summary>
   Private Sub AggiornaTerrenoPoligonoFalda()
      Dim trcont As G2dTrovaContorno

      ' When the falda is disabled, poldb_falda is emptied. Otherwise it is rebuilt from a fresh
      ' G2dTrovaContorno on every call.
      If TRF1_fld_si = False Then
         poldb_falda.Svuota()
      Else
         ' Inizializzo l'oggetto G2dTrovaContorno
         trcont = New G2dTrovaContorno
         trcont.PrecisioneDiCalcolo = 0.000001
         trcont.NumeroMaxPunti = 100
         trcont.Svuota()

         Dim zp As Double
         Dim ptmv_p0_fld As G2dPunto
         Dim ptmm_p0_fld As G2dPunto
         Dim pcsp1 As G2dPunto
         Dim pcsp2 As G2dPunto
         Dim ptgv1 As G2dPunto
         Dim ptgm1 As G2dPunto
         Dim ptf_zvA As G2dPunto
         Dim pmin As G2dPunto

         zp = mu3_z_minima_interesse_()
         ptmv_p0_fld = New G2dPunto(poldb_prfV(TRF1_prf_V_num - 1).x, zp)
         ptmm_p0_fld = New G2dPunto(poldb_prfM(TRF1_prf_M_num - 1).x, zp)
         ' The falda is closed at the bottom by the same kind of line at the minimum elevation of
         ' interest.
         trcont.Aggiungi(ptmv_p0_fld, ptmm_p0_fld)

         pcsp1 = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
         pcsp2 = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))

         ' Aggiungo gli oggetti al TrovaContorno
         'aggiungo polilinee dei muri vicini
         trcont.Aggiungi(poldb_prfMi_muro)
         trcont.Aggiungi(poldb_prfVi_muro)

         trcont.Aggiungi(pcsp1, pcsp2)
         ' Side lines run from the base points to strdb_f2ve and strdb_f2me, followed by the falda
         ' lines f1vi–f2ve and f1mi–f2me.
         trcont.Aggiungi(ptmv_p0_fld, strdb_f2ve)
         trcont.Aggiungi(ptmm_p0_fld, strdb_f2me)
         'contorno interpolazione falda
         '--------------------------------------------------------
         trcont.Aggiungi(strdb_f1vi, strdb_f2ve)
         trcont.Aggiungi(strdb_f1mi, strdb_f2me)

         '--------------------------------------------------------
         ptgv1 = New G2dPunto(cp2_cx(3, 0), TRF1_fld_h_I)
         ptgm1 = New G2dPunto(cp2_cx(2, 0), TRF1_fld_h_I)
         ptf_zvA = G2d.PuntoMedio(ptgv1, ptgm1, 0.5)

         pmin = New G2dPunto((cp2_cx(3, 0) + cp2_cx(2, 0)) * 0.5, min(cp2_cz(3, 0), cp2_cz(2, 0)))

         ' When TRF1_fld_hi_tipo is 0, the lower cp2 z is used instead. For example, z values of
         ' 1.5 and 2.0 put all three points at 1.5.
         If TRF1_fld_hi_tipo = 0 Then
            ptgv1.y = pmin.y
            ptgm1.y = pmin.y
            ptf_zvA.y = pmin.y
         End If

         Dim ptf_zv As G2dPunto
         Dim ptf_zm As G2dPunto
         ptf_zm = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
         ptf_zv = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))

         ' ptgv1 is capped at the height of cp2 point 3, so it never lies above that point.
         If ptgv1.y > ptf_zv.y Then
            ptgv1.y = ptf_zv.y
         End If

         ' If strdb_f1vi is at or below ptgv1, the line starts at strdb_f1vi. With TRF1_fld_grd it
         ' ends at ptgv1; without it, both sides meet at ptf_zvA. If strdb_f1vi is higher, the
         ' line starts at cp2 point 3, unless TRF1_fld_grd is off and strdb_f1vi is not above that
         ' point.
         If strdb_f1vi.y <= ptgv1.y Then
            If TRF1_fld_grd Then
               trcont.Aggiungi(strdb_f1vi, ptgv1)
            Else
               trcont.Aggiungi(strdb_f1vi, ptf_zvA)
            End If
         Else
            If TRF1_fld_grd Then
               trcont.Aggiungi(ptf_zv, ptgv1)
            Else
               If strdb_f1vi.y <= ptf_zv.y Then
                  trcont.Aggiungi(strdb_f1vi, ptf_zvA)
               Else
                  trcont.Aggiungi(ptf_zv, ptf_zvA)
               End If
            End If
         End If

         If ptgm1.y > ptf_zm.y Then
            ptgm1.y = ptf_zm.y
         End If

         ' Mirror of the poldb_prfV side using cp2 point 2. The first test here is strict, so when
         ' strdb_f1mi equals ptgm1 exactly, the Else branch is taken.
         If strdb_f1mi.y < ptgm1.y Then
            If TRF1_fld_grd Then
               trcont.Aggiungi(strdb_f1mi, ptgm1)
            Else
               trcont.Aggiungi(strdb_f1mi, ptf_zvA)
            End If
         Else
            If TRF1_fld_grd Then
               trcont.Aggiungi(ptf_zm, ptgm1)
            Else
               If strdb_f1mi.y <= ptf_zm.y Then
                  trcont.Aggiungi(strdb_f1mi, ptf_zvA)
               Else
                  trcont.Aggiungi(ptf_zm, ptf_zvA)
               End If
            End If
         End If

         ' With TRF1_fld_grd, the level line ptgv1–ptgm1 closes the gap between the two sides.
         If TRF1_fld_grd Then
            trcont.Aggiungi(ptgv1, ptgm1)
         End If

         ' When the falda height on a side is above the wall point from Disegni, a line from that
         ' point to the falda end closes that side.
         If TRF1_fld_h_V > Disegni.dis_punto_mur_3_.y Then
            trcont.Aggiungi(Disegni.dis_punto_mur_3_, strdb_f1vi)
         End If
         If TRF1_fld_h_M > Disegni.dis_punto_mur_0_.y Then
            trcont.Aggiungi(Disegni.dis_punto_mur_0_, strdb_f1mi)
         End If

         ' Cerco il punto di calcolo
         Dim ptcal As G2dPunto
         ptcal = New G2dPunto
         ' The seed for the falda contour is strdb_f1vi translated by (-1, -1).
         ptcal = strdb_f1vi.Traslato(-1, -1)
         trcont.PuntoDiCalcolo = ptcal

         ' Calcolo il contorno
         If Not trcont.Calcola() Then
            ' A failed closure only shows a message, and poldb_falda still receives
            ' PoligonoCalcolato afterwards.
            MsgBox("impossibile chiudere il poligono della falda")
         End If

         ' Trasferisco il contorno su poldb_falda
         poldb_falda = trcont.PoligonoCalcolato

      End If
   End Sub

End Module
