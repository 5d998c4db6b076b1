' Draws, for one pile and one load case, a vertical diagram of safety-factor results along the
' pile's levels. There are two routines, one for shear and one for ideal stress, built the same
' way; they differ only in the palette entries, the verification type passed to RisultatiPerCaso
' and the result array read. Each first registers fill, text and stroke styles on the drawing. It
' then draws a shaded background rectangle, a filled profile between a baseline and the clamped
' values with a labelled segment per level, and finally a caption box with a coloured status dot
' below the rectangle. Level heights come from RIS_quo_pal and the level count from RIS_num_pal;
' the plot band ends at Xp and is opz_larg_grafici wide.
Imports IS_MideVanBase
Imports IS_MideVanCond02
Imports IS_MideVanCond03
Imports IS_ProGeo
Imports IS_XNA
Imports IS_Esterni
Imports IS_Risorse
Imports IS_Norme
Imports IS_Geotecnica

Partial Module Disegni


    '    RISULTATI SOLLECITAZIONI DI TAGLIO
    '-----------------------------------------------------------------------
    Public Sub DisegnaSollecitazioni_pal_Tag_FS(dis As MideVan.ICadDisegno, ipal As Integer, ccas As Integer, Xp As Double, lc As String, Optional rel As Boolean = False)
        ' Shear variant: plots the factor of safety at each level of pile ipal for case ccas. rel
        ' switches the value-label height from ParDouble(17) to ParDouble(18).
        Dim clr2, clr1 As Color
        Dim dQuot As Double
        Dim min, max, Vs As Double
        Dim sold2, sold1 As MideVan.G2dPunto
        Dim scala As Double
        Dim pol1, pol2 As MideVan.G2dPoligono
        Dim p As MideVan.G2dPunto
        Dim tmp As Double
        Dim i As Integer
        Dim retino_sfondo As MideVan.CadStileRetino
        Dim alin As MideVan.G2d.Allineamento
        Dim val As Double
        Dim retino_riempimento As MideVan.CadStileRetino
        Dim tratto_rett As MideVan.CadStileTratto

        p = New MideVan.G2dPunto

        Dim stiletxt_pos As MideVan.CadStileTesto
        Dim stiletxt_neg As MideVan.CadStileTesto
        Dim stiletxt_neu As MideVan.CadStileTesto
        Dim stiletxt As MideVan.CadStileTesto

        ' With no levels there is nothing to plot, and the later index RIS_num_pal(ipal) - 1 would
        ' be negative, so the routine returns before adding any style to the drawing.
        If RIS_num_pal(ipal) <= 0 Then Return

        ' clr1 drives the profile fill and the caption background, clr2 the caption border.
        clr1 = g_dp.ParGlo(0).ParColor(23)
        clr2 = g_dp.ParGlo(0).ParColor(24)

        Dim Esito As RisultatoVerificaMuro

        retino_riempimento = dis.Stili.AggiungiStileRetino(False)
        retino_riempimento.UsaRiempimento = True
        ' tmp_dis_grad chooses between a flat half-transparent fill and a linear gradient at angle
        ' 0 fading from opaque clr1 to 10% alpha.
        If Not tmp_dis_grad Then
            retino_riempimento.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            retino_riempimento.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(clr1, 0.5F)
        Else
            retino_riempimento.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradLin
            retino_riempimento.Riempimento.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(clr1, 1.0F)
            retino_riempimento.Riempimento.GradLinColore1 = MideVan.Col.MoltiplicaAlpha(clr1, 0.1F)
            retino_riempimento.Riempimento.GradLinAngolo = 0.0F
        End If

        '------------------------------------------------------------
        stiletxt_neg = New MideVan.CadStileTesto
        ' The three label styles share size and border and differ only in background: pinkish for
        ' values at or below 1, light green above 1, light gray when there is no verdict.
        If rel Then
            stiletxt_neg = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stiletxt_neg = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        With stiletxt_neg
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoBordo.Colore = Color.Black
            .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)
        End With
        '------------------------------------------------------------
        stiletxt_pos = New MideVan.CadStileTesto
        If rel Then
            stiletxt_pos = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stiletxt_pos = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        With stiletxt_pos
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoBordo.Colore = Color.Black
            .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoSfondo.Colore = Color.LightGreen
        End With
        '------------------------------------------------------------
        stiletxt_neu = New MideVan.CadStileTesto
        If rel Then
            stiletxt_neu = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stiletxt_neu = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        With stiletxt_neu
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoBordo.Colore = Color.Black
            .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoSfondo.Colore = Color.LightGray
        End With
        '------------------------------------------------------------
        stiletxt = dis.Stili.AggiungiStileTesto(1.0F, "Arial", True)
        With stiletxt
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoBordo.Colore = Color.Black
            .RiempimentoBordo.Colore = clr2
            If Not tmp_dis_grad Then
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
                .RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(clr1, 0.5F)
            Else
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.GradLin
                .RiempimentoSfondo.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(clr1, 1.0F)
                .RiempimentoSfondo.GradLinColore1 = Color.White
                .RiempimentoSfondo.GradLinAngolo = 90.0F

            End If
        End With
        '------------------------------------------------------------
        tratto_rett = dis.Stili.AggiungiStileTratto(0.01, True)
        tratto_rett.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        tratto_rett.Riempimento.Colore = Color.DarkGray
        tratto_rett.UsaRiempimento = True

        ' Returns the verdict used for label colours and the caption. min and max are not assigned
        ' anywhere else in this routine, so the plot scale depends on this call setting them.
        Esito = RisultatiPerCaso(TipoVerificaMuro.PaloTaglio, ccas, ipal, min, max)

        scala = 1.0!
        ' Maps min..max onto opz_larg_grafici. With min 0.5, max 2.5 and a width of 100, scala is
        ' 50, so a value v lands at yraif + (v - 0.5) * 50, putting min at yraif and max at Xp. A
        ' zero or negative range keeps scala at 1 and avoids dividing by zero.
        If ((max - min) > 0) Then scala = opz_larg_grafici / (max - min)


        Dim yraif As Double
        yraif = Xp - opz_larg_grafici
        pol1 = New MideVan.G2dPoligono()

        ' Baseline value the profile grows from: 1 when the range straddles 1, otherwise the range
        ' end nearest 1, so the baseline stays inside the band. With min 1.5 and max 3 it is 1.5,
        ' drawn at yraif.
        tmp = 1.0
        If (max > 1 And min > 1) Then
            tmp = min
        ElseIf (max < 1 And min < 1) Then
            tmp = max
        End If

        retino_sfondo = dis.Stili.AggiungiStileRetino(False)
        retino_sfondo.UsaRiempimento = True
        retino_sfondo.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        retino_sfondo.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8F)

        ' Top-left corner of the background: half a gap left of the band and 10 units above the
        ' first level.
        sold1 = New MideVan.G2dPunto(yraif - (opz_dist_grafici * 0.5), RIS_quo_pal(ipal, 0) + 10.0)
        ' Width opz_larg_grafici + opz_dist_grafici. It reaches 10 units below the last
        ' level.
        sold2 = New MideVan.G2dPunto(sold1.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1) - 10.0)

        ' Five vertices with the last repeating the first, so the outline closes.
        pol2 = New MideVan.G2dPoligono(5)
        pol2.Vertice(0) = sold1
        pol2.Vertice(1) = New MideVan.G2dPunto(sold2.x, sold1.y)
        pol2.Vertice(2) = sold2
        pol2.Vertice(3) = New MideVan.G2dPunto(sold1.x, sold2.y)
        pol2.Vertice(4) = pol2.Vertice(0)
        dis.AggiungiPoligono(pol2, "", Color.Red, tratto_rett.Indice, retino_sfondo.Indice)

        ' Each level gives a baseline point sold and a value point sol_S at the same height.
        For i = 0 To RIS_num_pal(ipal) - 1
            Dim sold, sol_S As MideVan.G2dPunto

            sold = New MideVan.G2dPunto(yraif + (tmp - min) * scala, RIS_quo_pal(ipal, i))
            Dim sol As Double
            val = 0.0
            val = RIS_sol_pal_S_Tag_fs(ipal, i, ccas)
            ' Values are clamped to -100..100 for drawing and labelling, so 250 is plotted and
            ' printed as 100; the colour test below rereads the unclamped value.
            If (val > 100.0) Then
                sol = 100.0
            ElseIf (val < -100.0) Then
                sol = -100.0
            Else
                sol = val
            End If
            sol_S = New MideVan.G2dPunto(yraif + (sol - min) * scala, RIS_quo_pal(ipal, i))

            ' Profile order: baseline at the first level, each value point in level order, then
            ' baseline at the last level, enclosing the area between baseline and curve. With a
            ' single level it holds baseline, value, baseline.
            If (i = 0) Then
                pol1.Aggiungi(sold)
            End If

            pol1.Aggiungi(sol_S)

            If (i = RIS_num_pal(ipal) - 1) Then
                pol1.Aggiungi(sold)
            End If


            ' Horizontal segment from baseline to value at each level, in the profile colour.
            dis.AggiungiSegmento(sold, sol_S, "", Color.FromArgb(255, 255, 180, 20), tratto_rett.Indice)

            val = RIS_sol_pal_S_Tag_fs(ipal, i, ccas)
            ' Without a verdict every label uses the neutral style on the right. Otherwise values
            ' above 1 get the green style to the right of the point, and values of 1 or less get
            ' the pink style to the left, right-aligned; exactly 1.0 falls in the pink case.
            If (Esito = RisultatoVerificaMuro.Nessuno) Then
                dis.AggiungiTesto(sol_S.Traslato(5.0, 0.0), Math.Round(sol, 1).ToString, 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Alto), "", Color.Black, stiletxt_neu.Indice)
            Else
                If val > 1 Then
                    dis.AggiungiTesto(sol_S.Traslato(5.0, 0.0), Math.Round(sol, 1).ToString, 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Alto), "", Color.Black, stiletxt_pos.Indice)
                Else
                    dis.AggiungiTesto(sol_S.Traslato(-5.0, 0.0), Math.Round(sol, 1).ToString, 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Alto), "", Color.Black, stiletxt_neg.Indice)
                End If
            End If
        Next
        ' Added only after the loop, once every level point is in pol1, and filled with
        ' retino_riempimento.
        dis.AggiungiPoligono(pol1, "", Color.FromArgb(255, 255, 180, 20), tratto_rett.Indice, retino_riempimento.Indice)

        ' Extent between first and last level, positive when levels descend.
        dQuot = RIS_quo_pal(ipal, 0) - RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1)

        ' p lies 40 units below the last level, 30 below the background's bottom edge. With levels
        ' 0 and -20, sold1.y is 10, p.y is 10 - 70 = -60 and the bottom edge is -30.
        p = sold1.Traslato(0.0, -(dQuot + 50))

        ' The caption box is as wide as the background and 30 high; lin_txt_ gets the Italian,
        ' English and French captions together with lc. The status dot sits at p + (10, 15): a
        ' black radius-8 circle under a radius-7 one that is green for pass, red for fail, gray
        ' otherwise.
        Select Case Esito
            Case RisultatoVerificaMuro.Superata
                dis.AggiungiCasellaTesto(p, sold2.x - sold1.x, 30.0, lin_txt_("- FS - [taglio]" & vbCrLf & " Verificato", "- SF - [shear]" & vbCrLf & " Satisfactory", "- CS - [ef.tranchant]" & vbCrLf & " Vérifié", lc), 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Alto), MideVan.Cad.MCAdattamento.Bordi, MideVan.G2d.MarginiRett.Uguali(2.0), "", Color.Black, stiletxt.Indice)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 8.0, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 7.0, "", Color.LightGreen, 0, 0)
            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCasellaTesto(p, sold2.x - sold1.x, 30.0, lin_txt_("- FS - [taglio]" & vbCrLf & " NON Verificato", "- SF - [shear]" & vbCrLf & " Failure", "- CS - [ef.tranchant]" & vbCrLf & " PAS vérifié", lc), 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Alto), MideVan.Cad.MCAdattamento.Bordi, MideVan.G2d.MarginiRett.Uguali(2.0), "", Color.Black, stiletxt.Indice)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 8.0, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 7.0, "", Color.Red, 0, 0)
            Case Else
                dis.AggiungiCasellaTesto(p, sold2.x - sold1.x, 30.0, lin_txt_("- FS - [taglio]" & vbCrLf & "- - -", "- SF - [shear]" & vbCrLf & "- - -", "- CS - [ef.tranchant]" & vbCrLf & "- - -", lc), 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Alto), MideVan.Cad.MCAdattamento.Bordi, MideVan.G2d.MarginiRett.Uguali(2.0), "", Color.Black, stiletxt.Indice)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 8.0, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 7.0, "", Color.LightGray, 0, 0)
        End Select
    End Sub

   '    RISULTATI SOLLECITAZIONI TENSIONE IDEALE
    '-----------------------------------------------------------------------
    Public Sub DisegnaSollecitazioni_pal_SigId_FS(dis As MideVan.ICadDisegno, ipal As Integer, ccas As Integer, Xp As Double, lc As String, Optional rel As Boolean = False)
        ' Ideal-stress variant with the same steps as the shear routine: colours come from
        ' ParColor(9) and (10), the verification type is PaloTensioneIdeale and the values come
        ' from RIS_sol_pal_S_SigId_fs.
        Dim clr2, clr1 As Color
        Dim dQuot As Double
        Dim min, max As Double
        Dim sold2, sold1 As MideVan.G2dPunto
        Dim scala As Double
        Dim pol1, pol2 As MideVan.G2dPoligono
        Dim p As MideVan.G2dPunto
        Dim tmp As Double
        Dim i As Integer
        Dim retino_sfondo As MideVan.CadStileRetino
        Dim alin As MideVan.G2d.Allineamento
        Dim val As Double
        Dim retino_riempimento As MideVan.CadStileRetino
        Dim tratto_rett As MideVan.CadStileTratto

        p = New MideVan.G2dPunto

        Dim stiletxt_pos As MideVan.CadStileTesto
        Dim stiletxt_neg As MideVan.CadStileTesto
        Dim stiletxt_neu As MideVan.CadStileTesto
        Dim stiletxt As MideVan.CadStileTesto

        ' Returning here keeps the last-level index below from going negative, and adds no styles
        ' for a pile without levels.
        If RIS_num_pal(ipal) <= 0 Then Return

        clr1 = g_dp.ParGlo(0).ParColor(9)
        clr2 = g_dp.ParGlo(0).ParColor(10)

        Dim Esito As RisultatoVerificaMuro

        retino_riempimento = dis.Stili.AggiungiStileRetino(False)
        retino_riempimento.UsaRiempimento = True
        ' Flat half-alpha fill or a gradient from opaque clr1 to 10% alpha, chosen by
        ' tmp_dis_grad.
        If Not tmp_dis_grad Then
            retino_riempimento.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            retino_riempimento.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(clr1, 0.5F)
        Else
            retino_riempimento.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradLin
            retino_riempimento.Riempimento.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(clr1, 1.0F)
            retino_riempimento.Riempimento.GradLinColore1 = MideVan.Col.MoltiplicaAlpha(clr1, 0.1F)
            retino_riempimento.Riempimento.GradLinAngolo = 0.0F
        End If

        '------------------------------------------------------------
        stiletxt_neg = New MideVan.CadStileTesto
        ' Label backgrounds: pinkish for values at or below 1, light green above 1, light gray
        ' without a verdict.
        If rel Then
            stiletxt_neg = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stiletxt_neg = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        With stiletxt_neg
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoBordo.Colore = Color.Black
            .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)
        End With
        '------------------------------------------------------------
        stiletxt_pos = New MideVan.CadStileTesto
        If rel Then
            stiletxt_pos = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stiletxt_pos = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        With stiletxt_pos
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoBordo.Colore = Color.Black
            .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoSfondo.Colore = Color.LightGreen
        End With
        '------------------------------------------------------------
        stiletxt_neu = New MideVan.CadStileTesto
        If rel Then
            stiletxt_neu = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stiletxt_neu = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        With stiletxt_neu
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoBordo.Colore = Color.Black
            .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoSfondo.Colore = Color.LightGray
        End With
        '------------------------------------------------------------
        stiletxt = dis.Stili.AggiungiStileTesto(1.0F, "Arial", True)
        With stiletxt
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            .RiempimentoBordo.Colore = Color.Black
            .RiempimentoBordo.Colore = clr2
            If Not tmp_dis_grad Then
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
                .RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(clr1, 0.5F)
            Else
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.GradLin
                .RiempimentoSfondo.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(clr1, 1.0F)
                .RiempimentoSfondo.GradLinColore1 = Color.White
                .RiempimentoSfondo.GradLinAngolo = 90.0F
            End If
        End With
        '------------------------------------------------------------
        tratto_rett = dis.Stili.AggiungiStileTratto(0.01, True)
        tratto_rett.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        tratto_rett.Riempimento.Colore = Color.DarkGray
        tratto_rett.UsaRiempimento = True

        ' Verdict for labels and caption; min and max are set only through this call and fix the
        ' scale.
        Esito = RisultatiPerCaso(TipoVerificaMuro.PaloTensioneIdeale, ccas, ipal, min, max)

        scala = 1.0!
        ' Same mapping as for shear: min lands at yraif and max at Xp, with scala 1 for an empty
        ' range.
        If ((max - min) > 0) Then scala = opz_larg_grafici / (max - min)

        Dim yraif As Double
        yraif = Xp - opz_larg_grafici
        pol1 = New MideVan.G2dPoligono()

        ' Baseline at 1 unless the whole range lies on one side of 1, in which case it is the
        ' range end nearest 1.
        tmp = 1.0
        If (max > 1 And min > 1) Then
            tmp = min
        ElseIf (max < 1 And min < 1) Then
            tmp = max
        End If

        retino_sfondo = dis.Stili.AggiungiStileRetino(False)
        retino_sfondo.UsaRiempimento = True
        retino_sfondo.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        retino_sfondo.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8F)

        ' Background spans the band plus opz_dist_grafici, from 10 above the first level to 10
        ' below the last.
        sold1 = New MideVan.G2dPunto(yraif - (opz_dist_grafici * 0.5), RIS_quo_pal(ipal, 0) + 10.0)
        sold2 = New MideVan.G2dPunto(sold1.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1) - 10.0)

        pol2 = New MideVan.G2dPoligono(5)
        pol2.Vertice(0) = sold1
        pol2.Vertice(1) = New MideVan.G2dPunto(sold2.x, sold1.y)
        pol2.Vertice(2) = sold2
        pol2.Vertice(3) = New MideVan.G2dPunto(sold1.x, sold2.y)
        pol2.Vertice(4) = pol2.Vertice(0)
        dis.AggiungiPoligono(pol2, "", Color.Red, tratto_rett.Indice, retino_sfondo.Indice)

        For i = 0 To RIS_num_pal(ipal) - 1
            Dim sold, sol_S As MideVan.G2dPunto

            sold = New MideVan.G2dPunto(yraif + (tmp - min) * scala, RIS_quo_pal(ipal, i))
            Dim sol As Double
            ' Each test rereads the same array element, so the clamped label and the raw colour
            ' test use the same value.
            If RIS_sol_pal_S_SigId_fs(ipal, i, ccas) > 100.0 Then
                sol = 100.0
            ElseIf RIS_sol_pal_S_SigId_fs(ipal, i, ccas) < -100.0 Then
                sol = -100.0
            Else
                sol = RIS_sol_pal_S_SigId_fs(ipal, i, ccas)
            End If
            sol_S = New MideVan.G2dPunto(yraif + (sol - min) * scala, RIS_quo_pal(ipal, i))

            ' Baseline, the value points in order, then baseline again, enclosing the profile
            ' area.
            If (i = 0) Then
                pol1.Aggiungi(sold)
            End If

            pol1.Aggiungi(sol_S)

            If (i = RIS_num_pal(ipal) - 1) Then
                pol1.Aggiungi(sold)
            End If


            dis.AggiungiSegmento(sold, sol_S, "", Color.FromArgb(255, 255, 180, 20), tratto_rett.Indice)

            If (Esito = RisultatoVerificaMuro.Nessuno) Then
                dis.AggiungiTesto(sol_S.Traslato(5.0, 0.0), Math.Round(sol, 1).ToString, 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Alto), "", Color.Black, stiletxt_neu.Indice)
            Else
                ' The raw value decides the style, so 150 prints as 100 but still counts as above
                ' 1; exactly 1.0 gets the pink style on the left.
                If RIS_sol_pal_S_SigId_fs(ipal, i, ccas) > 1.0 Then
                    dis.AggiungiTesto(sol_S.Traslato(5.0, 0.0), Math.Round(sol, 1).ToString, 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Alto), "", Color.Black, stiletxt_pos.Indice)
                Else
                    dis.AggiungiTesto(sol_S.Traslato(-5.0, 0.0), Math.Round(sol, 1).ToString, 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Alto), "", Color.Black, stiletxt_neg.Indice)
                End If
            End If
        Next
        dis.AggiungiPoligono(pol1, "", Color.FromArgb(255, 255, 180, 20), tratto_rett.Indice, retino_riempimento.Indice)

        dQuot = RIS_quo_pal(ipal, 0) - RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1)

        ' Same placement as for shear: 30 units below the background's bottom edge.
        p = sold1.Traslato(0.0, -(dQuot + 50))

        ' Caption text and dot colour follow the verdict: green for pass, red for fail, gray for
        ' no verdict.
        Select Case Esito
            Case RisultatoVerificaMuro.Superata
                dis.AggiungiCasellaTesto(p, sold2.x - sold1.x, 30.0, lin_txt_("- FS - [tensione]" & vbCrLf & " Verificato", "- SF - [stress]" & vbCrLf & " Satisfactory", "- CS - [contrainte]" & vbCrLf & " Vérifié", lc), 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Alto), MideVan.Cad.MCAdattamento.Bordi, MideVan.G2d.MarginiRett.Uguali(2.0), "", Color.Black, stiletxt.Indice)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 8.0, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 7.0, "", Color.LightGreen, 0, 0)
            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCasellaTesto(p, sold2.x - sold1.x, 30.0, lin_txt_("- FS - [tensione]" & vbCrLf & " NON Verificato", "- SF - [stress]" & vbCrLf & " Failure", "- CS - [contrainte]" & vbCrLf & " PAS vérifié", lc), 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Alto), MideVan.Cad.MCAdattamento.Bordi, MideVan.G2d.MarginiRett.Uguali(2.0), "", Color.Black, stiletxt.Indice)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 8.0, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 7.0, "", Color.Red, 0, 0)
            Case Else
                dis.AggiungiCasellaTesto(p, sold2.x - sold1.x, 30.0, lin_txt_("- FS - [tensione]" & vbCrLf & " - - -", "- SF - [stress]" & vbCrLf & " - - -", "- CS - [contrainte]" & vbCrLf & " - - -", lc), 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Alto), MideVan.Cad.MCAdattamento.Bordi, MideVan.G2d.MarginiRett.Uguali(2.0), "", Color.Black, stiletxt.Indice)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 8.0, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(p.Traslato(10.0, 15.0), 7.0, "", Color.LightGray, 0, 0)
        End Select
    End Sub

End Module
