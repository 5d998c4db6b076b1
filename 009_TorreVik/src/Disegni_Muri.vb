' Draws diagrams of one result series along a line of stations (one for the "Mom" results, one for
' the "Tag" results) into an ICadDisegno for one index and one load case. Both subs follow the
' same path. They check the station count, then build fill, text and stroke styles from global
' parameters, and scale the values so the diagram spans opz_larg_grafici. Next they add a light
' background frame, one segment, one value label per station and a filled outline polygon, and
' finally a caption box under the frame. The Tag diagram is the Mom diagram mirrored about Xp.
Option Strict Off
Option Explicit On
Imports System.Math
Imports MideVan
Imports MideVan.UMis.OpzTesto

Partial Module Disegni


   ''' <summary>
   ''' Plots RIS_sol_pal_Mom(ipal, i, ccas) against the heights RIS_quo_pal(ipal, i), growing to the
   ''' right, with the largest value ending at Xp. lc is handed to lin_txt_ for the caption text,
   ''' and rel picks the label text height.
   ''' </summary>
   Public Sub DisegnaSollecitazioni_pal_Mom(ByVal dis As ICadDisegno, ByVal ipal As Integer, ByVal ccas As Integer,
                           ByVal Xp As Double,
                           ByVal lc As String, Optional ByVal rel As Boolean = False)
      Dim cl As System.Drawing.Color
      Dim cf As System.Drawing.Color

      Dim Q0 As New G2dPunto

      Dim yt As Double
      Dim pi1 As G2dPunto, pi2 As G2dPunto, pi As G2dPunto

      ' Every later step reads station 0 and station RIS_num_pal(ipal) - 1, so with no stations
      ' nothing is drawn.
      If RIS_num_pal(ipal) <= 0 Then Exit Sub

      cl = g_dp.ParGlo(0).ParColor(11)
      cf = g_dp.ParGlo(0).ParColor(12)

      Dim SR As CadStileRetino

      ' The diagram fill is either a solid colour at half alpha or a horizontal linear gradient
      ' from full alpha to 0.1 alpha, depending on tmp_dis_grad.
      SR = dis.Stili.AggiungiStileRetino
      SR.UsaRiempimento = True
      If Not tmp_dis_grad Then
         SR.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
         SR.Riempimento.Colore = Col.MoltiplicaAlpha(cl, 0.5)
      Else
         SR.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.gradLin
         SR.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(cl, 1)
         SR.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(cl, 0.1)
         SR.Riempimento.GradLinAngolo = 0.0F
      End If

      Dim ST As CadStileTesto
      ' When rel is True the label height comes from ParDouble(18), otherwise from ParDouble(17).
      If rel Then
         ST = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
      Else
         ST = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
      End If
      ST.UsaSfondo = True
      ST.UsaBordo = True
      ST.TrattoBordo.Spessore = 0.01
      ST.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
      ST.RiempimentoBordo.Colore = System.Drawing.Color.Black
      ST.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
      ST.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke

      Dim STv As CadStileTesto
      STv = dis.Stili.AggiungiStileTesto(1, "Arial", True)
      STv.UsaSfondo = True
      STv.UsaBordo = True
      STv.TrattoBordo.Spessore = 0.01
      STv.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
      STv.RiempimentoBordo.Colore = System.Drawing.Color.Black
      ' The black assigned just above is overwritten here, so the caption box border takes colour
      ' cf.
      STv.RiempimentoBordo.Colore = cf
      If Not tmp_dis_grad Then
         STv.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
         STv.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(cl, 0.5)
      Else
         STv.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.gradLin
         STv.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(cl, 1)
         STv.RiempimentoSfondo.GradLinColore1 = System.Drawing.Color.White
         STv.RiempimentoSfondo.GradLinAngolo = 90
      End If

      Dim STr As CadStileTratto
      Dim SRi As CadStileRetino

      STr = dis.Stili.AggiungiStileTratto(0.01)
      STr.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
      STr.Riempimento.Colore = System.Drawing.Color.Fuchsia
      STr.UsaRiempimento = True

      Dim i As Integer
      Dim sco As Double, scx As Double, mi As Double, ma As Double
      Dim proporzione As Double
      Dim xcentr As Double

      ' Despite the names, sco ends up holding the largest value and ma the smallest.
      sco = RIS_sol_pal_Mom(ipal, 0, ccas)
      For i = 1 To RIS_num_pal(ipal) - 1
         sco = Max(sco, RIS_sol_pal_Mom(ipal, i, ccas))
      Next
      ma = RIS_sol_pal_Mom(ipal, 0, ccas)
      For i = 1 To RIS_num_pal(ipal) - 1
         ma = Min(ma, RIS_sol_pal_Mom(ipal, i, ccas))
      Next
      proporzione = 1.0
      ' The value range is mapped onto opz_larg_grafici drawing units. For example, values from
      ' -20 to 30 with a width of 100 give a scale of 100 / 50 = 2. If all values are equal the
      ' range is 0, and the scale stays 1 to avoid dividing by zero.
      If sco - ma > 0 Then proporzione = opz_larg_grafici / (sco - ma)

      ' xcentr is the left edge of the plot. The smallest value maps here and the largest maps to
      ' xcentr + opz_larg_grafici, which equals Xp.
      xcentr = Xp - opz_larg_grafici

      Dim P2 As New G2dPoligono

      scx = 0
      ' The baseline is zero when the values straddle or touch zero. If all values are positive it
      ' is the minimum, and if all are negative it is the maximum, so it always stays inside the
      ' plotted range. For example, values 10..40 give scx = 10, so the bars start at xcentr.
      If sco > 0 AndAlso ma > 0 Then
         scx = ma
      ElseIf sco < 0 AndAlso ma < 0 Then
         scx = sco
      End If

      SRi = dis.Stili.AggiungiStileRetino
      SRi.UsaRiempimento = True
      SRi.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
      SRi.Riempimento.Colore = Col.MoltiplicaAlpha(System.Drawing.Color.WhiteSmoke, 0.8)

      ' The background frame is widened by opz_dist_grafici (half on each side) and extends 10
      ' units past the first and last station heights.
      Q0 = New G2dPunto(xcentr - opz_dist_grafici * 0.5, RIS_quo_pal(ipal, 0) + 10)
      Dim Q1 As New G2dPunto(Q0.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1) - 10)
      Dim P1 As New G2dPoligono(5)
      P1.Vertice(0) = Q0
      P1.Vertice(1) = New G2dPunto(Q1.x, Q0.y)
      P1.Vertice(2) = Q1
      P1.Vertice(3) = New G2dPunto(Q0.x, Q1.y)
      P1.Vertice(4) = P1.Vertice(0)

      dis.AggiungiPoligono(P1, , System.Drawing.Color.Red, STr.Indice, SRi.Indice)

      For i = 0 To RIS_num_pal(ipal) - 1

         ' pi1 is the baseline point and pi2 the value point at this station's height. For
         ' example, with a minimum of -20, a scale of 2 and a baseline of 0, pi1 sits 40 units
         ' right of xcentr.
         pi1 = New G2dPunto(xcentr + (scx - ma) * proporzione, RIS_quo_pal(ipal, i))
         pi2 = New G2dPunto(xcentr + (RIS_sol_pal_Mom(ipal, i, ccas) - ma) * proporzione, RIS_quo_pal(ipal, i))

         ' The outline starts and ends on the baseline at the first and last stations, so the
         ' filled area is closed against the baseline.
         If i = 0 Then P2.Aggiungi(pi1)
         P2.Aggiungi(pi2)
         If i = RIS_num_pal(ipal) - 1 Then P2.Aggiungi(pi1)

         dis.AggiungiSegmento(pi1, pi2, , System.Drawing.Color.FromArgb(255, 255, 180, 20), STr.Indice)
         ' Positive labels go 5 units to the right of the point, left-aligned. Zero and negative
         ' labels go 5 units to the left, right-aligned, so text lies on the outer side of the
         ' bar.
         If RIS_sol_pal_Mom(ipal, i, ccas) > 0 Then
            Dim txt_imp As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_pal_Mom(ipal, i, ccas), 3, UMis.OpzTesto.Predefinito.OpzioniNumero)

            dis.AggiungiTesto(pi2.Traslato(5, 0), txt_imp, 0, New G2d.Allineamento(G2d.AllinOriz.sinistra, G2d.AllinVert.centro),, System.Drawing.Color.Black, ST.Indice)
         Else
            Dim txt_imp As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_pal_Mom(ipal, i, ccas), 3, UMis.OpzTesto.Predefinito.OpzioniNumero)

            dis.AggiungiTesto(pi2.Traslato(-5, 0), txt_imp, 0, New G2d.Allineamento(G2d.AllinOriz.destra, G2d.AllinVert.centro),, System.Drawing.Color.Black, ST.Indice)
         End If
      Next

      ' The outline polygon is added only after the loop, once it holds all value points plus the
      ' two baseline ends.
      dis.AggiungiPoligono(P2, , System.Drawing.Color.FromArgb(255, 255, 180, 20), STr.Indice, SR.Indice)

      ' yt is the height span from the first to the last station. The caption anchor therefore
      ' ends at RIS_quo_pal of the last station minus 40, that is 30 units below the frame's Q1.y
      ' edge.
      yt = RIS_quo_pal(ipal, 0) - RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1)
      pi = Q0.Traslato(0, -(yt + 50))

      ' The caption box has the frame's width and a height of 30. Its two lines are the lin_txt_
      ' title chosen with lc and the unit symbol of quantity 3, the same unit used for the labels.
      dis.AggiungiCasellaTesto(pi,
                                   Q1.x - Q0.x, 30,
                                   lin_txt_("- Momento -", "- Bending M. -", "- Moment fléchissant -", lc) & vbCrLf & g_dp.UnitaMisura.TestoSimbolo(3),,
                                   New G2d.Allineamento(G2d.AllinOriz.centro, G2d.AllinVert.centro),
                                   Cad.MCAdattamento.nessuno, G2d.MarginiRett.Uguali(2.0),,
                                   System.Drawing.Color.Black, STv.Indice)


   End Sub

   ''' <summary>
   ''' Same layout as the Mom sub, but it plots RIS_sol_pal_Tag, uses colour parameters 13 and 14,
   ''' and formats with unit quantity 2. The horizontal axis is reversed, so the smallest value lies
   ''' at Xp and the largest at xcentr.
   ''' </summary>
   Public Sub DisegnaSollecitazioni_pal_Tag(ByVal dis As ICadDisegno, ByVal ipal As Integer, ByVal ccas As Integer,
                           ByVal Xp As Double,
                           ByVal lc As String, Optional ByVal rel As Boolean = False)
      Dim cl As System.Drawing.Color
      Dim cf As System.Drawing.Color

      Dim Q0 As New G2dPunto

      Dim yt As Double
      Dim pi1 As G2dPunto, pi2 As G2dPunto, pi As G2dPunto

      If RIS_num_pal(ipal) <= 0 Then Exit Sub

      cl = g_dp.ParGlo(0).ParColor(13)
      cf = g_dp.ParGlo(0).ParColor(14)

      Dim SR As CadStileRetino

      SR = dis.Stili.AggiungiStileRetino
      SR.UsaRiempimento = True
      If Not tmp_dis_grad Then
         SR.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
         SR.Riempimento.Colore = Col.MoltiplicaAlpha(cl, 0.5)
      Else
         SR.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.gradLin
         SR.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(cl, 1)
         SR.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(cl, 0.1)
         SR.Riempimento.GradLinAngolo = 0.0F
      End If

      Dim ST As CadStileTesto
      If rel Then
         ST = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
      Else
         ST = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
      End If
      ST.UsaSfondo = True
      ST.UsaBordo = True
      ST.TrattoBordo.Spessore = 0.01
      ST.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
      ST.RiempimentoBordo.Colore = System.Drawing.Color.Black
      ST.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
      ST.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke

      Dim STv As CadStileTesto
      STv = dis.Stili.AggiungiStileTesto(1, "Arial", True)
      STv.UsaSfondo = True
      STv.UsaBordo = True
      STv.TrattoBordo.Spessore = 0.01
      STv.RiempimentoBordo.Colore = cf
      If Not tmp_dis_grad Then
         STv.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
         STv.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(cl, 0.5)
      Else
         STv.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.gradLin
         STv.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(cl, 1)
         STv.RiempimentoSfondo.GradLinColore1 = System.Drawing.Color.White
         STv.RiempimentoSfondo.GradLinAngolo = 90
      End If

      Dim STr As CadStileTratto
      Dim SRi As CadStileRetino

      STr = dis.Stili.AggiungiStileTratto(0.01)
      STr.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
      ' Here the stroke fill uses the border colour cf, whereas the Mom diagram uses fuchsia.
      STr.Riempimento.Colore = Col.MoltiplicaAlpha(cf, 1)
      STr.UsaRiempimento = True

      Dim i As Integer
      Dim sco As Double, scx As Double, mi As Double, ma As Double
      Dim proporzione As Double
      Dim xcentr As Double

      sco = RIS_sol_pal_Tag(ipal, 0, ccas)
      For i = 1 To RIS_num_pal(ipal) - 1
         sco = Max(sco, RIS_sol_pal_Tag(ipal, i, ccas))
      Next
      ma = RIS_sol_pal_Tag(ipal, 0, ccas)
      For i = 1 To RIS_num_pal(ipal) - 1
         ma = Min(ma, RIS_sol_pal_Tag(ipal, i, ccas))
      Next
      proporzione = 1.0
      ' As in the Mom diagram, a zero range keeps the scale at 1.
      If sco - ma > 0 Then proporzione = opz_larg_grafici / (sco - ma)

      xcentr = Xp - opz_larg_grafici

      Dim P2 As New G2dPoligono

      scx = 0
      If sco > 0 AndAlso ma > 0 Then
         scx = ma
      ElseIf sco < 0 AndAlso ma < 0 Then
         scx = sco
      End If

      SRi = dis.Stili.AggiungiStileRetino
      SRi.UsaRiempimento = True
      SRi.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.unico
      SRi.Riempimento.Colore = Col.MoltiplicaAlpha(System.Drawing.Color.WhiteSmoke, 0.8)

      Q0 = New G2dPunto(xcentr - opz_dist_grafici * 0.5, RIS_quo_pal(ipal, 0) + 10)
      Dim Q1 As New G2dPunto(Q0.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1) - 10)
      Dim P1 As New G2dPoligono(5)
      P1.Vertice(0) = Q0
      P1.Vertice(1) = New G2dPunto(Q1.x, Q0.y)
      P1.Vertice(2) = Q1
      P1.Vertice(3) = New G2dPunto(Q0.x, Q1.y)
      P1.Vertice(4) = P1.Vertice(0)

      dis.AggiungiPoligono(P1, , System.Drawing.Color.Red, STr.Indice, SRi.Indice)

      For i = 0 To RIS_num_pal(ipal) - 1

         ' Offsets are subtracted from Xp, which mirrors the diagram. For example, with the range
         ' -20..30, a width of 100 and a baseline of 0, pi1 lies 40 units left of Xp and a value
         ' of 30 lands at Xp - 100 = xcentr.
         pi1 = New G2dPunto(Xp - (scx - ma) * proporzione, RIS_quo_pal(ipal, i))
         pi2 = New G2dPunto(Xp - (RIS_sol_pal_Tag(ipal, i, ccas) - ma) * proporzione, RIS_quo_pal(ipal, i))

         If i = 0 Then P2.Aggiungi(pi1)
         P2.Aggiungi(pi2)
         If i = RIS_num_pal(ipal) - 1 Then P2.Aggiungi(pi1)

         dis.AggiungiSegmento(pi1, pi2, , System.Drawing.Color.FromArgb(255, 255, 180, 20), STr.Indice)
         ' Because larger values lie further left here, positive labels go 5 units to the left,
         ' right-aligned, and zero or negative labels go to the right, left-aligned.
         If RIS_sol_pal_Tag(ipal, i, ccas) > 0 Then
            Dim txt_imp As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_pal_Tag(ipal, i, ccas), 2, UMis.OpzTesto.Predefinito.OpzioniNumero)

            dis.AggiungiTesto(pi2.Traslato(-5, 0), txt_imp, 0, New G2d.Allineamento(G2d.AllinOriz.destra, G2d.AllinVert.centro),, System.Drawing.Color.Black, ST.Indice)
         Else
            Dim txt_imp As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_pal_Tag(ipal, i, ccas), 2, UMis.OpzTesto.Predefinito.OpzioniNumero)

            dis.AggiungiTesto(pi2.Traslato(5, 0), txt_imp, 0, New G2d.Allineamento(G2d.AllinOriz.sinistra, G2d.AllinVert.centro),, System.Drawing.Color.Black, ST.Indice)
         End If
      Next

      dis.AggiungiPoligono(P2, , System.Drawing.Color.FromArgb(255, 255, 180, 20), STr.Indice, SR.Indice)

      ' The caption lands at the same place as in the Mom diagram, 40 units below the last
      ' station's height.
      yt = RIS_quo_pal(ipal, 0) - RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1)
      pi = Q0.Traslato(0, -(yt + 50))

      ' The caption's second line is the unit symbol of quantity 2, matching the two-unit
      ' formatting of the labels above.
      dis.AggiungiCasellaTesto(pi,
                               Q1.x - Q0.x, 30,
                               lin_txt_("- Taglio -", "- Shear F. -", "- Ef. Tranchant -", lc) & vbCrLf & g_dp.UnitaMisura.TestoSimbolo(2),,
                               New G2d.Allineamento(G2d.AllinOriz.centro, G2d.AllinVert.centro),
                               Cad.MCAdattamento.nessuno, G2d.MarginiRett.Uguali(2.0),,
                               System.Drawing.Color.Black, STv.Indice)

   End Sub

End Module
