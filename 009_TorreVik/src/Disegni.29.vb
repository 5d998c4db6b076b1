' Draws the shear-force diagram of one load case into a CAD drawing, once along the elevation
' stations and once along the foundation stations. Both routines follow the same path. They
' register fill, stroke and text styles in dis.Stili and find the extremes of the case's shear
' column so the values fit a band opz_larg_grafici wide. They then draw a framed background, one
' segment and one label per station, a closed filled outline, and a title box in the language
' chosen by lc. Colours come from g_dp.ParGlo(0), and tmp_dis_grad switches the diagram fills
' between solid and gradient. Each style is added before the shapes that use its Indice.
Imports MideVan
Partial Module Disegni

    ''' <summary>
    ''' Plots the elevation diagram with stations at heights RIS_quo_elv and values laid out
    ''' horizontally, ending at Xp. Only stations 0 to RIS_num_elv - 2 are read, and the frame uses
    ''' index RIS_num_elv - 2, so RIS_num_elv must be at least 2. When rel is True the label height
    ''' comes from ParDouble(18) instead of ParDouble(17).
    ''' </summary>
    Public Sub DisegnaSollecitazioni_elv_Tag(ByVal dis As MideVan.ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
        Dim rt As MideVan.CadStileRetino
        Dim rt2 As MideVan.CadStileRetino
        Dim st As MideVan.CadStileTratto
        Dim sx As MideVan.CadStileTesto
        Dim btxt As MideVan.CadStileTesto
        Dim poli As G2dPoligono
        Dim Yp As G2dPunto = Nothing
        Dim tgen_max, tgen_min As Double
        Dim i As Integer
        Dim ntxt1, ntxt2 As String
        Dim allin As MideVan.G2d.Allineamento
        Dim colfont As Color
        Dim colback As Color
        Yp = New G2dPunto
        colfont = g_dp.ParGlo(0).ParColor(13)
        colback = g_dp.ParGlo(0).ParColor(14)

        Dim tgen_dimv As Double
        ' Fill for the diagram body: a half-alpha solid, or a gradient from full to faint font
        ' colour at angle 0.
        rt = dis.Stili.AggiungiStileRetino(False)
        rt.UsaRiempimento = True
        If tmp_dis_grad = False Then
            rt.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
            rt.Riempimento.Colore = Col.MoltiplicaAlpha(colfont, 0.5)
        Else
            rt.Riempimento.Tipo = CadDatiTinta.TipoRetino.Gradiente
            rt.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(colfont, 1)
            rt.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(colfont, 0.1)
            rt.Riempimento.GradLinAngolo = 0
        End If
        If rel = True Then
            sx = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else


            sx = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        ' Value labels get a near-white box with a thin black border so they stay readable over
        ' the filled diagram.
        sx.UsaSfondo = True
        sx.UsaBordo = True
        sx.TrattoBordo.Spessore = CSng(0.01)
        sx.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        sx.RiempimentoBordo.Colore = Color.Black
        sx.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        sx.RiempimentoSfondo.Colore = Color.WhiteSmoke

        ' Title-box style: filled like the diagram, but its gradient runs at 90 degrees and fades
        ' to white.
        btxt = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        btxt.UsaSfondo = True
        btxt.UsaBordo = True
        btxt.TrattoBordo.Spessore = 0.01
        btxt.RiempimentoBordo.Colore = colback
        If tmp_dis_grad = False Then
            btxt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
            btxt.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(colfont, 0.5)
        Else
            btxt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Gradiente
            btxt.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(colfont, 1)
            btxt.RiempimentoSfondo.GradLinColore1 = Color.White
            btxt.RiempimentoSfondo.GradLinAngolo = 90
        End If

        ' One thin 0.01 stroke style is shared by the frame, the station segments and both
        ' outlines.
        st = dis.Stili.AggiungiStileTratto(0.01F, True)
        st.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        st.Riempimento.Colore = Col.MoltiplicaAlpha(colback, 0.5)
        st.UsaRiempimento = True


        ' The extremes cover the same station range as the drawing loop below, which stops at
        ' RIS_num_elv - 2.
        tgen_max = RIS_sol_elv_Tag(0, ccas)
        For i = 1 To RIS_num_elv - 2
            tgen_max = Math.Max(tgen_max, RIS_sol_elv_Tag(i, ccas))
        Next
        tgen_min = RIS_sol_elv_Tag(0, ccas)

        For i = 1 To RIS_num_elv - 2
            tgen_min = Math.Min(tgen_min, RIS_sol_elv_Tag(i, ccas))
        Next
        tgen_dimv = 1
        ' Scales the value range to the band width; a flat diagram (max = min) keeps scale 1 to
        ' avoid dividing by zero. Example: values from -20 to 30 with opz_larg_grafici = 100 give
        ' tgen_dimv = 100 / 50 = 2.
        If tgen_max - tgen_min > 0 Then tgen_dimv = opz_larg_grafici / (tgen_max - tgen_min)


        Dim j As Integer


        Dim tgen_base As Double
        Dim tgen_sposta As Double
        Dim pr, pr2 As G2dPunto

        ' Left edge of the band; the minimum value maps to Xp and the maximum to Xp -
        ' opz_larg_grafici.
        tgen_sposta = Xp - opz_larg_grafici

        poli = New G2dPoligono()
        tgen_base = 0
        ' Baseline value: zero when the values change sign, otherwise the extreme nearest zero.
        ' This keeps the baseline on an edge inside the band when all values share a sign.
        If tgen_max > 0 And tgen_min > 0 Then
            tgen_base = tgen_min
        ElseIf tgen_max < 0 And tgen_min < 0 Then
            tgen_base = tgen_max
        End If
        Dim pTitolo1 As G2dPunto
        Dim pTitolo2 As G2dPunto
        Dim ptesto_x As Double
        Dim ptesto_y As Double

        ' Translucent near-white fill behind the frame.
        rt2 = dis.Stili.AggiungiStileRetino(False)
        rt2.UsaRiempimento = True
        rt2.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        rt2.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        pTitolo1 = New G2dPunto(tgen_sposta - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
        ' The frame spans the plot band plus half of opz_dist_grafici on each side and reaches
        ' 10 units beyond the first and last station levels.
        pTitolo2 = New G2dPunto(pTitolo1.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)
        Dim pTitolo As G2dPoligono
        ' The fifth vertex repeats the first so the rectangle is closed.
        pTitolo = New G2dPoligono(5)
        pTitolo.Vertice(0) = pTitolo1
        pTitolo.Vertice(1) = New G2dPunto(pTitolo2.x, pTitolo1.y)
        pTitolo.Vertice(2) = pTitolo2
        pTitolo.Vertice(3) = New G2dPunto(pTitolo1.x, pTitolo2.y)
        pTitolo.Vertice(4) = pTitolo.Vertice(0)

        dis.AggiungiPoligono(pTitolo, , Color.Red, st.Indice, rt2.Indice)

        For j = 0 To RIS_num_elv - 2
            ' pr is the baseline point and pr2 the value point at the same height. In the example
            ' above, baseline 0 maps to Xp - 40, a value of 30 to Xp - 100 and -20 to Xp.
            pr = New G2dPunto(Xp - (tgen_base - tgen_min) * tgen_dimv, RIS_quo_elv(j))

            pr2 = New G2dPunto(Xp - (RIS_sol_elv_Tag(j, ccas) - tgen_min) * tgen_dimv, RIS_quo_elv(j))

            ' The outline opens at the first baseline point, runs through every value point, and
            ' closes at the last baseline point, so poli encloses the area between curve and
            ' baseline.
            If j = 0 Then

                poli.Aggiungi(pr)

            End If
            poli.Aggiungi((pr2))
            If j = RIS_num_elv - 2 Then
                poli.Aggiungi((pr))
            End If


            dis.AggiungiSegmento(pr, (pr2), , Color.FromArgb(255, 255, 180, 20), st.Indice)

            ' Positive values are labelled with left alignment at an anchor 5 units to the left of
            ' pr2. Zero and negative values use right alignment 5 units to the right.
            If RIS_sol_elv_Tag(j, ccas) > 0 Then
                ntxt1 = g_dp.UnitaMisura.TestoNumero(RIS_sol_elv_Tag(j, ccas), UM.Tipologia.Forze, UMis.OpzTesto.Predefinito.OpzioniNumero)
                allin = New MideVan.G2d.Allineamento(G2d.AllinOriz.Sinistra, G2d.AllinVert.Medio)
                dis.AggiungiTesto((pr2.Traslato(-5, 0)), ntxt1, , allin, , , sx.Indice)

            Else
                ntxt2 = g_dp.UnitaMisura.TestoNumero(RIS_sol_elv_Tag(j, ccas), UM.Tipologia.Forze, UMis.OpzTesto.Predefinito.OpzioniNumero)

                allin = New MideVan.G2d.Allineamento(G2d.AllinOriz.Destra, G2d.AllinVert.Medio)
                dis.AggiungiTesto(pr2.Traslato(5, 0), ntxt2, , allin, , , sx.Indice)

            End If

        Next


        ' Filled only after the loop, once poli holds every point.
        dis.AggiungiPoligono(poli, , Color.FromArgb(255, 255, 180, 20), st.Indice, rt.Indice)

        ptesto_x = tgen_sposta + (0.5 * (tgen_max + tgen_min) - tgen_min) * tgen_dimv
        ptesto_y = RIS_quo_elv(0)

        Yp = New G2dPunto(ptesto_x, ptesto_y)


        Dim ntxt As String = ""
        ' lin_txt_ picks the Italian, English or French caption according to lc; the force unit
        ' symbol goes on a second line.
        ntxt = lin_txt_("- Taglio -", "- Shear F. -", "- Ef. Tranchant -", lc) & _
                   vbNewLine & g_dp.UnitaMisura.TestoSimbolo(UM.Tipologia.Forze, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
        ' Title box anchored at pTitolo1, as wide as the frame, 30 units high and unrotated.
        dis.AggiungiCasellaTesto(pTitolo1, pTitolo2.x - pTitolo1.x, 30, ntxt, 0, _
                                 New MideVan.G2d.Allineamento(G2d.AllinOriz.Medio, G2d.AllinVert.Medio), Cad.MCAdattamento.TestoInDimensioneFissaASP, G2d.MarginiRett.Uguali(2), , , btxt.Indice)

    End Sub


    ''' <summary>
    ''' Foundation counterpart: stations at RIS_quo_fnd, shifted by Dxp, run horizontally and values
    ''' are laid out vertically ending at Yp. All RIS_num_fnd stations are drawn. A cross-hatched
    ''' region also marks the stretch between two foundation nodes.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_Tag(ByVal dis As MideVan.ICadDisegno, ByVal ccas As Integer, ByVal Dxp As Double, ByVal Yp As Double, _
                                 ByVal Tlin As Boolean, ByVal lc As String, Optional ByVal rel As Boolean = False)
        Dim rt As MideVan.CadStileRetino
        Dim rt2 As MideVan.CadStileRetino
        Dim rt3 As MideVan.CadStileRetino
        Dim st As MideVan.CadStileTratto
        Dim sx As MideVan.CadStileTesto
        Dim btxt As MideVan.CadStileTesto
        Dim poli As G2dPoligono
        Dim AX As G2dPoligono
        Dim Xp As G2dPunto = Nothing

        Dim allin As MideVan.G2d.Allineamento

        Dim fini As Double
        Dim ffin As Double
        Dim colfont As Color
        Dim colback As Color

        Xp = New G2dPunto
        colfont = g_dp.ParGlo(0).ParColor(13)
        colback = g_dp.ParGlo(0).ParColor(14)

        Dim tgen_dimv As Double
        rt = dis.Stili.AggiungiStileRetino(False)
        rt.UsaRiempimento = True
        If tmp_dis_grad = False Then
            rt.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
            rt.Riempimento.Colore = Col.MoltiplicaAlpha(colfont, 0.5)
        Else
            rt.Riempimento.Tipo = CadDatiTinta.TipoRetino.Gradiente
            rt.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(colfont, 1)
            rt.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(colfont, 0.1)
            rt.Riempimento.GradLinAngolo = 0
        End If

        If rel = True Then
            sx = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else


            sx = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        sx.UsaSfondo = True
        sx.UsaBordo = True
        sx.TrattoBordo.Spessore = CSng(0.01)
        sx.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        sx.RiempimentoBordo.Colore = Color.Black
        sx.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        sx.RiempimentoSfondo.Colore = Color.WhiteSmoke


        ' Cross-hatch fill used for the AX region, which is drawn over the main diagram.
        rt3 = dis.Stili.AggiungiStileRetino(False)
        rt3.UsaRiempimento = True
        rt3.Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
        rt3.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Incrociato
        rt3.Riempimento.MotivoColore = Color.LightGray
        rt3.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.5)

        btxt = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        btxt.UsaSfondo = True
        btxt.UsaBordo = True
        btxt.TrattoBordo.Spessore = 0.01
        btxt.RiempimentoBordo.Colore = colback
        If tmp_dis_grad = False Then
            btxt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
            btxt.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(colfont, 0.5)
        Else
            btxt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Gradiente
            btxt.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(colfont, 1)
            btxt.RiempimentoSfondo.GradLinColore1 = Color.White
            btxt.RiempimentoSfondo.GradLinAngolo = 0
        End If

        st = dis.Stili.AggiungiStileTratto(0.01F, True)
        st.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        st.Riempimento.Colore = Col.MoltiplicaAlpha(colback, 0.5)
        st.UsaRiempimento = True

        Dim yscalat As Double
        Dim ycont As Integer
        Dim icont As Integer
        ' yscalat is the maximum and ybase the minimum over all RIS_num_fnd stations; the scale
        ' follows the same zero-range rule as the elevation diagram.
        yscalat = RIS_sol_fnd_Tag(0, ccas)
        For icont = 1 To RIS_num_fnd - 1
            yscalat = Math.Max(yscalat, RIS_sol_fnd_Tag(icont, ccas))
        Next
        Dim ybase As Double
        ybase = RIS_sol_fnd_Tag(0, ccas)
        For ycont = 1 To RIS_num_fnd - 1
            ybase = Math.Min(ybase, RIS_sol_fnd_Tag(ycont, ccas))
        Next
        tgen_dimv = 1
        If yscalat - ybase > 0 Then tgen_dimv = opz_larg_grafici / (yscalat - ybase)

        Dim j As Integer
        Dim ysposta As Double

        Dim pr, pr2 As G2dPunto

        ' Top of the band; ybase maps to Yp and yscalat to Yp - opz_larg_grafici.
        ysposta = Yp - opz_larg_grafici
        poli = New G2dPoligono()
        AX = New G2dPoligono()
        Dim ybase_m As Double

        ybase_m = 0
        ' Same baseline rule as the elevation diagram: zero when signs mix, else the extreme
        ' nearest zero.
        If yscalat > 0 And ybase > 0 Then
            ybase_m = ybase
        ElseIf yscalat < 0 And ybase < 0 Then
            ybase_m = yscalat
        End If


        rt2 = dis.Stili.AggiungiStileRetino(False)
        rt2.UsaRiempimento = True
        rt2.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        rt2.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        Dim pTitolo1 As G2dPunto
        Dim pTitolo2 As G2dPunto
        ' The frame reaches 10 units beyond the first and last stations and half of
        ' opz_dist_grafici above and below the band.
        pTitolo1 = New G2dPunto(RIS_quo_fnd(0) - 10 + Dxp, ysposta - opz_dist_grafici * 0.5)
        pTitolo2 = New G2dPunto(RIS_quo_fnd(RIS_num_fnd - 1) + 10 + Dxp, ysposta + opz_larg_grafici + opz_dist_grafici * 0.5)

        Dim pTitolo As G2dPoligono
        pTitolo = New G2dPoligono(5)
        pTitolo.Vertice(0) = pTitolo1
        pTitolo.Vertice(1) = New G2dPunto(pTitolo2.x, pTitolo1.y)
        pTitolo.Vertice(2) = pTitolo2
        pTitolo.Vertice(3) = New G2dPunto(pTitolo1.x, pTitolo2.y)
        pTitolo.Vertice(4) = pTitolo.Vertice(0)

        dis.AggiungiPoligono(pTitolo, , Color.Red, st.Indice, rt2.Indice)

        ' fini and ffin widen the hatched stretch beyond the two nodes. They stay zero unless the
        ' wall is masonry and FEM_temp_vertag_tamu is False. Then they take the ESG1_mensF widths,
        ' and only for mensF types 0 and 1.
        fini = 0
        ffin = 0

        If ESG1_tipo = Tipo_Muro.a_muratura AndAlso FEM_temp_vertag_tamu = False Then
            If ESG1_mensF_tipo = 0 Then
                fini = ESG1_mensF_0_c
                ffin = ESG1_mensF_0_c
            ElseIf ESG1_mensF_tipo = 1 Then
                fini = ESG1_mensF_1_c
                ffin = ESG1_mensF_1_e
            End If

        End If
        For j = 0 To RIS_num_fnd - 1

            pr = New G2dPunto(RIS_quo_fnd(j) + Dxp, Yp - (ybase_m - ybase) * tgen_dimv)
            pr2 = New G2dPunto(RIS_quo_fnd(j) + Dxp, Yp - (RIS_sol_fnd_Tag(j, ccas) - ybase) * tgen_dimv)

            If j = 0 Then

                poli.Aggiungi(pr)

            End If

            ' Builds AX from stations between node FEM_pFsx0 minus ffin and node FEM_pFdx0 plus
            ' fini. A baseline point is added only when a station lies exactly on a bound (exact
            ' Double equality), opening the region at the left bound and closing it at the right.
            ' Stations strictly between the bounds add only their value point.
            If pr2.x = f2d.fem_nod(FEM_pFsx0, 0) - ffin + Dxp Then
                AX.Aggiungi(pr)
                AX.Aggiungi(pr2)
            ElseIf pr2.x > f2d.fem_nod(FEM_pFsx0, 0) - ffin + Dxp And pr2.x < f2d.fem_nod(FEM_pFdx0, 0) + fini + Dxp Then
                AX.Aggiungi(pr2)
            ElseIf pr2.x = f2d.fem_nod(FEM_pFdx0, 0) + fini + Dxp Then
                AX.Aggiungi(pr2)
                AX.Aggiungi(pr)
            End If


            poli.Aggiungi((pr2))

            If j = RIS_num_fnd - 1 Then


                poli.Aggiungi((pr))
            End If

            dis.AggiungiSegmento(pr, (pr2), , Color.FromArgb(255, 255, 180, 20), st.Indice)


            ' Positive values are anchored 5 units lower in y with AllinVert.Sotto. Zero and
            ' negative values are anchored 5 units higher with AllinVert.Sopra.
            If RIS_sol_fnd_Tag(j, ccas) > 0 Then
                Dim ntxt1 As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_Tag(j, ccas), UM.Tipologia.Forze, UMis.OpzTesto.Predefinito.OpzioniNumero)

                allin = New MideVan.G2d.Allineamento(G2d.AllinOriz.Medio, G2d.AllinVert.Sotto)
                dis.AggiungiTesto((pr2.Traslato(0, -5)), ntxt1, , allin, , , sx.Indice)
            Else
                Dim ntxt2 As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_Tag(j, ccas), UM.Tipologia.Forze, UMis.OpzTesto.Predefinito.OpzioniNumero)
                allin = New MideVan.G2d.Allineamento(G2d.AllinOriz.Medio, G2d.AllinVert.Sopra)
                dis.AggiungiTesto(pr2.Traslato(0, +5), ntxt2, , allin, , , sx.Indice)

            End If

        Next
        ' The main outline goes first, then the hatched region on top of it.
        dis.AggiungiPoligono(poli, , Color.FromArgb(255, 255, 180, 20), st.Indice, rt.Indice)
        dis.AggiungiPoligono(AX, , Color.FromArgb(255, 255, 180, 20), st.Indice, rt3.Indice)


        Xp = New G2dPunto(RIS_quo_fnd(0), ysposta + (0.5 * (yscalat + ybase) - ybase) * tgen_dimv)


        Dim ntxt As String = ""
        ntxt = lin_txt_("- Taglio -", "- Shear F. -", "- Ef. Tranchant -", lc) & _
                   vbNewLine & g_dp.UnitaMisura.TestoSimbolo(UM.Tipologia.Forze, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
        ' Rotated by π/2 and as long as the frame is tall, so the title starts at pTitolo1 and
        ' runs along the frame's vertical side.
        dis.AggiungiCasellaTesto(pTitolo1, pTitolo2.y - pTitolo1.y, 30, ntxt, Math.PI / 2, _
                                 New MideVan.G2d.Allineamento(G2d.AllinOriz.Medio, G2d.AllinVert.Medio), Cad.MCAdattamento.TestoInDimensioneFissaASP, G2d.MarginiRett.Uguali(2), , , btxt.Indice)


    End Sub



End Module
