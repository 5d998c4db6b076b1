' Draws a vertical diagram of flange crack-width values for one load case `ccas`, with one
' horizontal bar per elevation, inside a framed box topped by a language-dependent title. First it
' builds the fill, text and line styles. It then scales the values in `RIS_sol_Ali_Tens_AF_val` to
' span `opz_larg_grafici` ending at `Xp`. Next it adds the box, the bars, the value labels and an
' outline polygon. Finally it adds a coloured circle showing the overall result from
' `RisultatiPerCaso`.
Imports MideVan

Partial Module Disegni
    Public Sub DisegnaSollecitazioni_elv_ali_fessure(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
        Dim pnt As New G2dPunto
        Dim col_sol As Color = g_dp.ParGlo(0).ParColor(25)
        Dim col_txt As Color = g_dp.ParGlo(0).ParColor(26)
        Dim vMax, vMin As Double
        Dim P0, P1 As G2dPunto
        Dim vTemp As G2dPoligono
        Dim sfondo As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        Dim sfondo_rett As CadStileRetino
        Dim rettangolo As G2dPoligono

        sfondo.UsaRiempimento = True
        ' With `tmp_dis_grad` off, the area fill is solid: the `ParColor(25)` colour passed
        ' through `Col.MoltiplicaAlpha` with factor 0.5. Otherwise it is a linear gradient at
        ' angle 0, with factors 1.0 and 0.1 at its two ends.
        If Not tmp_dis_grad Then
            sfondo.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
            sfondo.Riempimento.Colore = Col.MoltiplicaAlpha(col_sol, 0.5)
        Else
            sfondo.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            sfondo.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(col_sol, 1.0)
            sfondo.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(col_sol, 0.1)
            sfondo.Riempimento.GradLinAngolo = 0.0
        End If

        Dim tt1 As CadStileTesto
        Dim tt_tensioni_verificata As CadStileTesto
        Dim tt_tensioni_non_verificata As CadStileTesto
        Dim tt1_multi_riga As CadStileTesto
        ' `rel` only chooses the text height for the label styles: `ParDouble(18)` when set,
        ' `ParDouble(17)` otherwise. The same choice is repeated for the other two label styles.
        If rel Then
            tt1_multi_riga = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            tt1_multi_riga = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        tt1_multi_riga.UsaSfondo = True
        tt1_multi_riga.UsaBordo = True
        tt1_multi_riga.TrattoBordo.Spessore = 0.01
        tt1_multi_riga.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        tt1_multi_riga.RiempimentoBordo.Colore = Color.Black
        tt1_multi_riga.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        tt1_multi_riga.RiempimentoSfondo.Colore = Color.LightGreen
        ' Labels whose safety factor is below 1 use this style, with a red border and a pink
        ' background.
        If rel Then
            tt_tensioni_verificata = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            tt_tensioni_verificata = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        tt_tensioni_verificata.UsaSfondo = True
        tt_tensioni_verificata.UsaBordo = True
        tt_tensioni_verificata.TrattoBordo.Spessore = 0.01
        tt_tensioni_verificata.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        tt_tensioni_verificata.RiempimentoBordo.Colore = Color.Red
        tt_tensioni_verificata.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        tt_tensioni_verificata.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)
        tt_tensioni_non_verificata = New CadStileTesto

        ' Labels drawn when the overall result is `Nessuno` use this style, with a grey background
        ' and no factor shown.
        If rel Then
            tt_tensioni_non_verificata = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            tt_tensioni_non_verificata = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        tt_tensioni_non_verificata.UsaSfondo = True
        tt_tensioni_non_verificata.UsaBordo = True
        tt_tensioni_non_verificata.TrattoBordo.Spessore = 0.01
        tt_tensioni_non_verificata.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        tt_tensioni_non_verificata.RiempimentoBordo.Colore = Color.Black
        tt_tensioni_non_verificata.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        tt_tensioni_non_verificata.RiempimentoSfondo.Colore = Color.LightGray

        ' Title style with height 1.0; the title box below is added with `MCAdattamento.Stirato`,
        ' which stretches the text into the box. Its background follows the same `tmp_dis_grad`
        ' switch as the area fill, but the gradient runs to white at 90 degrees.
        tt1 = dis.Stili.AggiungiStileTesto(1.0, "Arial", True)
        tt1.UsaSfondo = True
        tt1.UsaBordo = True
        tt1.TrattoBordo.Spessore = 0.01
        tt1.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        tt1.RiempimentoBordo.Colore = Color.Black
        tt1.RiempimentoBordo.Colore = col_txt
        If Not tmp_dis_grad Then
            tt1.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
            tt1.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(col_sol, 0.5)
        Else
            tt1.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            tt1.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(col_sol, 1.0)
            tt1.RiempimentoSfondo.GradLinColore1 = Color.White
            tt1.RiempimentoSfondo.GradLinAngolo = 90.0
        End If

        Dim stl As CadStileTratto = dis.Stili.AggiungiStileTratto(0.01, True)
        stl.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
        stl.Riempimento.Colore = Color.IndianRed
        stl.UsaRiempimento = True

        ' The overall result only decides the label format and the colour of the status circle;
        ' each label's colour depends on its own factor.
        Dim ris As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.AliCAPFessure, ccas, -1, 0, 0)
        ' The range covers all `RIS_num_elv` entries, including the last one, which is not drawn.
        vMax = RIS_sol_Ali_Tens_AF_val(0, ccas)
        For i As Integer = 1 To RIS_num_elv - 1
            vMax = Math.Max(vMax, RIS_sol_Ali_Tens_AF_val(i, ccas))
        Next
        vMin = RIS_sol_Ali_Tens_AF_val(0, ccas)
        For i As Integer = 1 To RIS_num_elv - 1
            vMin = Math.Min(vMin, RIS_sol_Ali_Tens_AF_val(i, ccas))
        Next
        Dim k As Double = 1
        ' `k` maps values so that `vMin` lands at `Xip` and `vMax` at `Xp`. For example, with
        ' `vMin` 0.1, `vMax` 0.3 and width 100, `k` is 500, and a value of 0.2 lands at `Xip` +
        ' 50. If all values are equal, `k` stays 1 and every point lands on `Xip`.
        If vMax - vMin > 0 Then k = opz_larg_grafici / (vMax - vMin)

        Dim Xip As Double = Xp - opz_larg_grafici

        vTemp = New G2dPoligono()

        ' `posx` is the value the bars start from. With all values positive it is `vMin`, at
        ' `Xip`; with all negative it is `vMax`, at `Xp`. When the signs are mixed it stays 0, so
        ' the bars start at the zero line. For example, with `vMin` -0.2, `vMax` 0.3 and width
        ' 100, `k` is 200 and the zero line sits at `Xip` + 40.
        Dim posx As Double = 0
        If vMax > 0 AndAlso vMin > 0 Then
            posx = vMin
        ElseIf vMax < 0 AndAlso vMin < 0 Then
            posx = vMax
        End If


        sfondo_rett = dis.Stili.AggiungiStileRetino(False)
        sfondo_rett.UsaRiempimento = True
        sfondo_rett.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
        sfondo_rett.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        ' The box starts half a gap (`opz_dist_grafici`) left of the plot area.
        P0 = New G2dPunto(Xip - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
        ' RIS_num_elv must be at least 2, because index RIS_num_elv - 2 is the last elevation
        ' drawn. The box extends 10 beyond the first and last drawn elevations and is
        ' opz_larg_grafici + opz_dist_grafici wide.
        P1 = New G2dPunto(P0.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)

        ' Five vertices, with the last repeating the first, so the outline closes.
        rettangolo = New G2dPoligono(5)
        rettangolo.Vertice(0) = P0
        rettangolo.Vertice(1) = New G2dPunto(P1.x, P0.y)
        rettangolo.Vertice(2) = P1
        rettangolo.Vertice(3) = New G2dPunto(P0.x, P1.y)
        rettangolo.Vertice(4) = rettangolo.Vertice(0)

        ' The background box is added before the bars and labels.
        dis.AggiungiPoligono(rettangolo, "", Color.Red, stl.Indice, sfondo_rett.Indice)

        Dim pto1 As G2dPunto
        Dim pto2 As G2dPunto

        For i As Integer = 0 To RIS_num_elv - 2
            pto1 = New G2dPunto(Xip + (posx - vMin) * k, RIS_quo_elv(i))
            pto2 = New G2dPunto(Xip + (RIS_sol_Ali_Tens_AF_val(i, ccas) - vMin) * k, RIS_quo_elv(i))

            ' The outline starts at the base point of the first elevation, follows every bar tip,
            ' and ends at the base point of the last drawn elevation. This closes the shape that
            ' is filled with `sfondo`.
            If i = 0 Then vTemp.Aggiungi(pto1)
            vTemp.Aggiungi(pto2)
            If i = RIS_num_elv - 2 Then vTemp.Aggiungi(pto1)

            dis.AggiungiSegmento(pto1, pto2, "", Color.FromArgb(255, 255, 180, 20), stl.Indice)

            Dim txt As String
            ' Values are rounded to 4 decimals. Safety factors are rounded to 1 decimal, so a
            ' factor such as 0.96 prints as 1 but still takes the below-1 style, because the test
            ' uses the unrounded value.
            If ris = RisultatoVerificaMuro.Nessuno Then
                txt = Math.Round(RIS_sol_Ali_Tens_AF_val(i, ccas), 4).ToString & " ( - )"
                dis.AggiungiTesto(pto2.Traslato(5, 0), txt, 0, New G2d.Allineamento(G2d.AllinOriz.Sinistra, G2d.AllinVert.Centro), "", Color.Black, tt_tensioni_non_verificata.Indice)
            Else
                txt = Math.Round(RIS_sol_Ali_Tens_AF_val(i, ccas), 4).ToString & " (" & Math.Round(RIS_sol_Ali_Tens_AF_fs(i, ccas), 1).ToString & ")"
                If RIS_sol_Ali_Tens_AF_fs(i, ccas) >= 1 Then
                    dis.AggiungiTesto(pto2.Traslato(5, 0), txt, 0, New G2d.Allineamento(G2d.AllinOriz.Sinistra, G2d.AllinVert.Centro), "", Color.Black, tt1_multi_riga.Indice)
                Else
                    dis.AggiungiTesto(pto2.Traslato(5, 0), txt, 0, New G2d.Allineamento(G2d.AllinOriz.Sinistra, G2d.AllinVert.Centro), "", Color.Black, tt_tensioni_verificata.Indice)
                End If
            End If

        Next

        ' Added after the loop, because the outline needs every bar tip first.
        dis.AggiungiPoligono(vTemp, "", Color.FromArgb(255, 255, 180, 20), stl.Indice, sfondo.Indice)

        ' The title box sits on `P0`, spans the box width and is 30 high. `lc` chooses which of
        ' the three titles (Italian, English or French) `lin_txt_` returns.
        dis.AggiungiCasellaTesto(P0, P1.x - P0.x, 30, Module1_mur.lin_txt_("- Fessure ali pref. -" & vbCrLf & "  [mm](fs)", "- Crack width flange -" & vbCrLf & "  [mm](sf)", "- Ouverture fissures semelle -" & vbCrLf & "  [mm](sf)", lc), 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro), Cad.MCAdattamento.Stirato, G2d.MarginiRett.Uguali(2), "", Color.Black, tt1.Indice)

        ' The status marker is a black circle of radius 8 under a coloured circle of radius 7,
        ' leaving a 1-unit black ring. It is green for `Superata`, red for `NonSuperata` and grey
        ' otherwise.
        Select Case ris
            Case RisultatoVerificaMuro.Superata
                dis.AggiungiCerchio(P0.Traslato(10, 15), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(P0.Traslato(10, 15), 7, "", Color.LightGreen, 0, 0)
            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCerchio(P0.Traslato(10, 15), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(P0.Traslato(10, 15), 7, "", Color.Red, 0, 0)
            Case Else
                dis.AggiungiCerchio(P0.Traslato(10, 15), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(P0.Traslato(10, 15), 7, "", Color.LightGray, 0, 0)
        End Select

    End Sub
End Module
