' Draws two elevation diagrams for one load combination `ccas`: the concrete stress in the flanges
' and the crack width, each plotted level by level. Both routines follow the same path. They
' create fill, text and line styles, find the minimum and maximum value over the levels, and scale
' that range to the fixed width `opz_larg_grafici` ending at `Xp`. Then they draw a framing
' rectangle, one horizontal segment per level from a baseline to the value, a filled polygon
' closing the curve against the baseline, and per-level labels. They finish with a title box and a
' status circle. The verification outcome from `RisultatiPerCaso` decides which label style each
' level gets and the colour of the status circle.
Imports MideVan
Imports System.Math

Imports GeoVB.f2d
Imports GeoVB.gdr
Imports GeoVB.g3d
Imports GeoVB.mat
Imports GeoVB.varie

Imports MideVan.Cad
Imports MideVan.G2d
Imports MideVan.UMis

Imports IS_Risorse.RIS


Partial Module Disegni


    ''' <summary>
    ''' Disegna le tensioni verificate nel cls delle ali lungo l'elevazione
    ''' </summary>
    ''' <param name="dis">disegno su cui disegnare</param>
    ''' <param name="ccas">indice comb cas</param>
    Public Sub DisegnaSollecitazioni_elv_ali_tens_Cls(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)

        ' Default point whose coordinates are passed only as the last two arguments of
        ' `RisultatiPerCaso`.
        Dim p0 As New G2dPunto

        ' `VerS1` drives the diagram and title fills; `VerS2` becomes the title border colour.
        Dim col_VerS1 As Color = g_dp.ParGlo(0).ParColor(ParCV.VerS1)
        Dim col_VerS2 As Color = g_dp.ParGlo(0).ParColor(ParCV.VerS2)

        ' Fill for the area under the curve: a solid `VerS1` at half alpha, or, when
        ' `tmp_dis_grad` is set, a horizontal gradient from full alpha to 0.1 alpha.
        Dim sf As CadStileRetino = dis.Stili.AggiungiStileRetino
        sf.UsaRiempimento = True
        If tmp_dis_grad = False Then
            sf.Riempimento.Tipo = CadDatiTinta.TipoRetino.VettoreStile
            sf.Riempimento.Colore = Col.MoltiplicaAlpha(col_VerS1, 0.5)
        Else
            sf.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            sf.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(col_VerS1, 1)
            sf.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(col_VerS1, 0.1)
            sf.Riempimento.GradLinAngolo = 0
        End If


        'stile della sigma 1 positiva
        Dim t_ris_p As CadStileTesto

        ' `rel` picks which global text-height parameter (`txt3d_V_H` or `txt3d_V_Z`) sizes the
        ' labels; the same choice is repeated for all three label styles below.
        If rel Then
            t_ris_p = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_H)), "Arial", True)
        Else
            t_ris_p = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_Z)), "Arial", True)
        End If


        ' Green-background label style, used for levels whose factor `RIS_sol_Ali_TensCls_fs` is
        ' at least 1.
        t_ris_p.UsaSfondo = True
        t_ris_p.UsaBordo = True
        t_ris_p.TrattoBordo.Spessore = 0.01
        t_ris_p.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_p.RiempimentoBordo.Colore = Color.Black
        t_ris_p.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_p.RiempimentoSfondo.Colore = Color.LightGreen

        'stile della sigma 1 negativa
        Dim t_ris_n As CadStileTesto

        If rel Then
            t_ris_n = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_H)), "Arial", True)
        Else
            t_ris_n = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_Z)), "Arial", True)
        End If

        ' Red-bordered, pink-background style, used for levels whose factor is below 1.
        t_ris_n.UsaSfondo = True
        t_ris_n.UsaBordo = True
        t_ris_n.TrattoBordo.Spessore = 0.01
        t_ris_n.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_n.RiempimentoBordo.Colore = Color.Red
        t_ris_n.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_n.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)


        'stile del retino della sezione verificata
        Dim t_ris_s As New CadStileTesto
        'stile della sigma 1
        If rel Then
            t_ris_s = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_H)), "Arial", True)
        Else
            t_ris_s = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_Z)), "Arial", True)
        End If

        ' Grey style, used for every label when the verification outcome is `Nessuno`, so no
        ' factor is shown.
        t_ris_s.UsaSfondo = True
        t_ris_s.UsaBordo = True
        t_ris_s.TrattoBordo.Spessore = 0.01
        t_ris_s.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_s.RiempimentoBordo.Colore = Color.Black
        t_ris_s.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_s.RiempimentoSfondo.Colore = Color.LightGray


        ' Title style with text height 1; the title box later adjusts its width to the text
        ' (`ModificaLarghezza`).
        Dim t_tit As CadStileTesto = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        t_tit.UsaSfondo = True
        t_tit.UsaBordo = True
        t_tit.TrattoBordo.Spessore = 0.01
        t_tit.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_tit.RiempimentoBordo.Colore = Color.Black
        t_tit.RiempimentoBordo.Colore = col_VerS2
        If tmp_dis_grad = False Then
            t_tit.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
            t_tit.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(col_VerS1, 0.5)
        Else
            t_tit.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            t_tit.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(col_VerS1, 1)
            t_tit.RiempimentoSfondo.GradLinColore1 = Color.White
            t_tit.RiempimentoSfondo.GradLinAngolo = 90
        End If

        ' Thin 0.01 stroke shared by the frame, the per-level segments and the outline of the
        ' filled polygon.
        Dim st_l As CadStileTratto = dis.Stili.AggiungiStileTratto(0.01, True)
        st_l.Riempimento.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        st_l.Riempimento.Colore = Color.IndianRed
        st_l.UsaRiempimento = True

        ' The outcome selects between the plain `( - )` labels and the factor-coloured ones, and
        ' sets the status circle colour at the end.
        Dim esito As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimCls, ccas, -1, p0.x, p0.y)

        Dim sig_min_max, sig_min_min As Double

        ' The scan reads index 0 first, so at least one level must exist; it covers indices 0 to
        ' `RIS_num_elv - 1`.
        sig_min_max = RIS_sol_Ali_TensClsMax(0, ccas)

        For i As Integer = 1 To RIS_num_elv - 1
            sig_min_max = Max(sig_min_max, RIS_sol_Ali_TensClsMax(i, ccas))
        Next

        sig_min_min = RIS_sol_Ali_TensClsMax(0, ccas)

        For i As Integer = 1 To RIS_num_elv - 1
            sig_min_min = Min(sig_min_min, RIS_sol_Ali_TensClsMax(i, ccas))
        Next


        ' Maps the value range onto the plot width, e.g. width 100 and values from -2 to 3 give
        ' 100/5 = 20, so a value of 1 lands at `xmin + (1 - (-2)) * 20 = xmin + 60`. When every
        ' value is equal the range is zero, the factor stays 1, and all points land at `xmin`.
        Dim fatt_norm As Double = 1
        If sig_min_max - sig_min_min > 0 Then
            fatt_norm = opz_larg_grafici / (sig_min_max - sig_min_min)
        End If

        Dim xmin As Double = Xp - opz_larg_grafici

        Dim pol_s As New G2dPoligono

        ' Baseline value for the segments. If all values are positive it is the minimum (baseline
        ' at `xmin`); if all are negative it is the maximum (baseline at the right edge, `Xp`).
        ' With mixed signs, or a range touching zero, it stays 0. In the -2..3 example the
        ' baseline sits at `xmin + 40`.
        Dim sig_val As Double = 0
        If sig_min_max > 0 AndAlso sig_min_min > 0 Then
            sig_val = sig_min_min
        ElseIf sig_min_max < 0 AndAlso sig_min_min < 0 Then
            sig_val = sig_min_max
        End If

        Dim sts As CadStileRetino = dis.Stili.AggiungiStileRetino
        sts.UsaRiempimento = True
        sts.Riempimento.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        sts.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)


        'disegno del rettangolo che contiene i diagrammi
        Dim p_1 As New G2dPunto(xmin - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
        ' The frame extends half of `opz_dist_grafici` beyond the plot width on each side, and 10
        ' units past the first and last drawn levels. Its top uses level `RIS_num_elv - 2`, the
        ' last one the loop below draws.
        Dim p_2 As New G2dPunto(p_1.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)
        Dim pol_r As New G2dPoligono(5)
        pol_r(0) = p_1
        pol_r(1) = New G2dPunto(p_2.x, p_1.y)
        pol_r(2) = p_2
        pol_r(3) = New G2dPunto(p_1.x, p_2.y)
        pol_r(4) = pol_r(0)
        dis.AggiungiPoligono(pol_r, "", Color.Red, st_l.Indice, sts.Indice)

        ' Each drawn level adds one segment from the baseline to its scaled value, at that level's
        ' height `RIS_quo_elv(i)`.
        For i As Integer = 0 To RIS_num_elv - 2

            Dim p1t_s As New G2dPunto(xmin + (sig_val - sig_min_min) * fatt_norm, RIS_quo_elv(i))
            Dim p2t_s As New G2dPunto(xmin + (RIS_sol_Ali_TensClsMax(i, ccas) - sig_min_min) * fatt_norm, RIS_quo_elv(i))

            ' The polygon starts with the baseline point of the first level, follows the value
            ' points, and ends with the baseline point of the last drawn level. This closes the
            ' area between the curve and the baseline for filling.
            If i = 0 Then
                pol_s.Aggiungi(p1t_s)
            End If
            pol_s.Aggiungi(p2t_s)
            If i = RIS_num_elv - 2 Then
                pol_s.Aggiungi(p1t_s)
            End If
            dis.AggiungiSegmento(p1t_s, p2t_s, "", Color.FromArgb(255, 255, 180, 20), st_l.Indice)


            ' Without a verification outcome, labels show the formatted stress and `( - )` in
            ' grey. They are placed 5 units right of positive values (left-aligned) or 5 units
            ' left of the others (right-aligned), so the text grows away from the baseline.
            If esito = RisultatoVerificaMuro.Nessuno Then

                Dim val_tes As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_Ali_TensClsMax(i, ccas), UMisConvenzioni.Tipologia.Tensioni, OpzTesto.Predefinito.OpzioniNumero) & " ( - )"
                If RIS_sol_Ali_TensClsMax(i, ccas) > 0 Then
                    'traslato a dx
                    dis.AggiungiTesto(p2t_s.Traslato(5, 0), val_tes, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), "", Color.Black, t_ris_s.Indice)
                Else
                    dis.AggiungiTesto(p2t_s.Traslato(-5, 0), val_tes, 0, New Allineamento(AllinOriz.Destra, AllinVert.Centro), "", Color.Black, t_ris_s.Indice)
                End If

            Else

                Dim val_tes As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_Ali_TensClsMax(i, ccas), UMisConvenzioni.Tipologia.Tensioni, OpzTesto.Predefinito.OpzioniNumero) & " (" & Round(RIS_sol_Ali_TensCls_fs(i, ccas), 1).ToString & ")"
                ' With an outcome, the factor is rounded to one decimal in parentheses. A factor
                ' of 1 or more selects the green style, anything lower the red style, with the
                ' same left/right placement by sign.
                If RIS_sol_Ali_TensCls_fs(i, ccas) >= 1 Then
                    If RIS_sol_Ali_TensClsMax(i, ccas) > 0 Then
                        dis.AggiungiTesto(p2t_s.Traslato(5, 0), val_tes, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), "", Color.Black, t_ris_p.Indice)
                    Else
                        dis.AggiungiTesto(p2t_s.Traslato(-5, 0), val_tes, 0, New Allineamento(AllinOriz.Destra, AllinVert.Centro), "", Color.Black, t_ris_p.Indice)
                    End If
                Else
                    'traslato a dx
                    If RIS_sol_Ali_TensClsMax(i, ccas) > 0 Then
                        dis.AggiungiTesto(p2t_s.Traslato(5, 0), val_tes, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), "", Color.Black, t_ris_n.Indice)
                    Else
                        dis.AggiungiTesto(p2t_s.Traslato(-5, 0), val_tes, 0, New Allineamento(AllinOriz.Destra, AllinVert.Centro), "", Color.Black, t_ris_n.Indice)
                    End If
                End If

            End If

        Next


        ' Added after the loop because it needs every level's point. It reuses the orange line
        ' colour of the segments and fills with `sf`.
        dis.AggiungiPoligono(pol_s, "", Color.FromArgb(255, 255, 180, 20), st_l.Indice, sf.Indice)


        '    disegno il titolo dei grafici
        dis.AggiungiCasellaTesto(p_1, p_2.x - p_1.x, 30, lin_txt_("- Tensioni ali pref. -" & vbCrLf & " Cls ", "- Stress flange -" & vbCrLf & " Conc ", "- Contrainte semelle -" & vbCrLf & " Beton ", lc) & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Tensioni, OpzTesto.Predefinito.OpzioniSimbolo) & "(fs)", 0, New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.ModificaLarghezza, G2d.MarginiRett.Uguali(2), "", Color.Black, t_tit.Indice)

        ' Status marker near the top-left corner of the frame: an 8-radius black disc under a
        ' 7-radius disc, green when the check passed, red when it failed, grey otherwise
        ' (including `Nessuno`).
        Select Case esito

            Case RisultatoVerificaMuro.Superata

                dis.AggiungiCerchio(p_1.Traslato(10, 15), 8, "", Color.Black)
                dis.AggiungiCerchio(p_1.Traslato(10, 15), 7, "", Color.LightGreen)

            Case RisultatoVerificaMuro.NonSuperata

                dis.AggiungiCerchio(p_1.Traslato(10, 15), 8, "", Color.Black)
                dis.AggiungiCerchio(p_1.Traslato(10, 15), 7, "", Color.Red)

            Case Else

                dis.AggiungiCerchio(p_1.Traslato(10, 15), 8, "", Color.Black)
                dis.AggiungiCerchio(p_1.Traslato(10, 15), 7, "", Color.LightGray)

        End Select

    End Sub


    ''' <summary>
    ''' Disegna l'apertura delle fessure verificata lungo l'elevazione
    ''' </summary>
    ''' <param name="dis">disegno su cui disegnare</param>
    ''' <param name="ccas">indice comb cas</param>
    Public Sub DisegnaSollecitazioni_elv_fessure(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)

        ' Passed only for its coordinates to `RisultatiPerCaso`, as in the stress diagram.
        Dim p0 As New G2dPunto

        Dim col_VerS1 As Color = g_dp.ParGlo(0).ParColor(ParCV.VerS1)
        Dim col_VerS2 As Color = g_dp.ParGlo(0).ParColor(ParCV.VerS2)

        ' Area fill, built exactly as in the stress diagram, including the `tmp_dis_grad` gradient
        ' option.
        Dim sf As CadStileRetino = dis.Stili.AggiungiStileRetino
        sf.UsaRiempimento = True
        If tmp_dis_grad = False Then
            sf.Riempimento.Tipo = CadDatiTinta.TipoRetino.VettoreStile
            sf.Riempimento.Colore = Col.MoltiplicaAlpha(col_VerS1, 0.5)
        Else
            sf.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            sf.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(col_VerS1, 1)
            sf.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(col_VerS1, 0.1)
            sf.Riempimento.GradLinAngolo = 0
        End If


        'stile della sigma 1 positiva
        Dim t_ris_p As CadStileTesto


        ' Same `rel` choice of text height for the three label styles.
        If rel Then
            t_ris_p = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_H)), "Arial", True)
        Else
            t_ris_p = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_Z)), "Arial", True)
        End If


        ' Green style for crack levels whose factor `RIS_sol_elv_Tens_AF_fs` is at least 1.
        t_ris_p.UsaSfondo = True
        t_ris_p.UsaBordo = True
        t_ris_p.TrattoBordo.Spessore = 0.01
        t_ris_p.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_p.RiempimentoBordo.Colore = Color.Black
        t_ris_p.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_p.RiempimentoSfondo.Colore = Color.LightGreen

        'stile della sigma 1 negativa
        Dim t_ris_n As CadStileTesto

        If rel Then
            t_ris_n = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_H)), "Arial", True)
        Else
            t_ris_n = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_Z)), "Arial", True)
        End If

        ' Red style for crack levels whose factor is below 1.
        t_ris_n.UsaSfondo = True
        t_ris_n.UsaBordo = True
        t_ris_n.TrattoBordo.Spessore = 0.01
        t_ris_n.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_n.RiempimentoBordo.Colore = Color.Red
        t_ris_n.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_n.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)


        'stile del retino della sezione verificata
        Dim t_ris_s As New CadStileTesto
        'stile della sigma 1
        If rel Then
            t_ris_s = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_H)), "Arial", True)
        Else
            t_ris_s = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(ParD.txt3d_V_Z)), "Arial", True)
        End If

        ' Grey style for labels when the outcome is `Nessuno`.
        t_ris_s.UsaSfondo = True
        t_ris_s.UsaBordo = True
        t_ris_s.TrattoBordo.Spessore = 0.01
        t_ris_s.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_s.RiempimentoBordo.Colore = Color.Black
        t_ris_s.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_ris_s.RiempimentoSfondo.Colore = Color.LightGray


        ' Title style: the border colour ends as `VerS2`, and the background is solid or a
        ' vertical gradient to white.
        Dim t_tit As CadStileTesto = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        t_tit.UsaSfondo = True
        t_tit.UsaBordo = True
        t_tit.TrattoBordo.Spessore = 0.01
        t_tit.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        t_tit.RiempimentoBordo.Colore = Color.Black
        t_tit.RiempimentoBordo.Colore = col_VerS2
        If tmp_dis_grad = False Then
            t_tit.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.VettoreStile
            t_tit.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(col_VerS1, 0.5)
        Else
            t_tit.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            t_tit.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(col_VerS1, 1)
            t_tit.RiempimentoSfondo.GradLinColore1 = Color.White
            t_tit.RiempimentoSfondo.GradLinAngolo = 90
        End If

        Dim st_l As CadStileTratto = dis.Stili.AggiungiStileTratto(0.01, True)
        st_l.Riempimento.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        st_l.Riempimento.Colore = Color.IndianRed
        st_l.UsaRiempimento = True

        ' The outcome is taken for the `FustoFessure` check and drives labels and the status
        ' circle as in the stress diagram.
        Dim esito As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.FustoFessure, ccas, -1, p0.x, p0.y)

        Dim sig_min_max, sig_min_min As Double

        ' Crack values are multiplied by 10 everywhere they are read: the range scan, the plotted
        ' positions and the labels. This keeps the scale and the texts consistent. For example, a
        ' stored 0.02 is plotted and printed as 0.2.
        sig_min_max = RIS_sol_elv_Tens_AF_val(0, ccas) * 10

        For i As Integer = 1 To RIS_num_elv - 1
            sig_min_max = Max(sig_min_max, RIS_sol_elv_Tens_AF_val(i, ccas) * 10)
        Next

        sig_min_min = RIS_sol_elv_Tens_AF_val(0, ccas) * 10

        For i As Integer = 1 To RIS_num_elv - 1
            sig_min_min = Min(sig_min_min, RIS_sol_elv_Tens_AF_val(i, ccas) * 10)
        Next


        ' Same normalisation as the stress diagram, applied to the ×10 values; a zero range leaves
        ' the factor at 1 and every point at `xmin`.
        Dim fatt_norm As Double = 1
        If sig_min_max - sig_min_min > 0 Then
            fatt_norm = opz_larg_grafici / (sig_min_max - sig_min_min)
        End If

        Dim xmin As Double = Xp - opz_larg_grafici

        Dim pol_s As New G2dPoligono

        ' Baseline choice by sign of the range, as in the stress diagram; all-positive crack
        ' values put the baseline at `xmin`.
        Dim sig_val As Double = 0
        If sig_min_max > 0 AndAlso sig_min_min > 0 Then
            sig_val = sig_min_min
        ElseIf sig_min_max < 0 AndAlso sig_min_min < 0 Then
            sig_val = sig_min_max
        End If

        Dim sts As CadStileRetino = dis.Stili.AggiungiStileRetino
        sts.UsaRiempimento = True
        sts.Riempimento.Tipo = CadDatiTinta.TipoRetino.VettoreStile
        sts.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)


        'disegno del rettangolo che contiene i diagrammi
        Dim p_1 As New G2dPunto(xmin - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
        ' The frame spans the plot width plus the `opz_dist_grafici` margin and reaches the last
        ' drawn level.
        Dim p_2 As New G2dPunto(p_1.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)
        Dim pol_r As New G2dPoligono(5)
        pol_r(0) = p_1
        pol_r(1) = New G2dPunto(p_2.x, p_1.y)
        pol_r(2) = p_2
        pol_r(3) = New G2dPunto(p_1.x, p_2.y)
        pol_r(4) = pol_r(0)
        dis.AggiungiPoligono(pol_r, "", Color.Red, st_l.Indice, sts.Indice)

        ' One segment per drawn level, plus the closed polygon built from the baseline point at
        ' the first level, the value points, and the baseline point at the last drawn level.
        For i As Integer = 0 To RIS_num_elv - 2

            Dim p1t_s As New G2dPunto(xmin + (sig_val - sig_min_min) * fatt_norm, RIS_quo_elv(i))
            Dim p2t_s As New G2dPunto(xmin + (RIS_sol_elv_Tens_AF_val(i, ccas) * 10 - sig_min_min) * fatt_norm, RIS_quo_elv(i))

            If i = 0 Then
                pol_s.Aggiungi(p1t_s)
            End If
            pol_s.Aggiungi(p2t_s)
            If i = RIS_num_elv - 2 Then
                pol_s.Aggiungi(p1t_s)
            End If
            dis.AggiungiSegmento(p1t_s, p2t_s, "", Color.FromArgb(255, 255, 180, 20), st_l.Indice)


            ' Crack labels are always placed 5 units to the right and left-aligned, whatever the
            ' sign. The value is rounded to three decimals and shown with `( - )` when there is no
            ' outcome.
            If esito = RisultatoVerificaMuro.Nessuno Then

                Dim val_tes As String = Round(RIS_sol_elv_Tens_AF_val(i, ccas) * 10, 3).ToString & " ( - )"

                'traslato a dx
                dis.AggiungiTesto(p2t_s.Traslato(5, 0), val_tes, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), "", Color.Black, t_ris_s.Indice)


            Else

                ' With an outcome, the factor rounded to one decimal is appended. The green or red
                ' style follows the same threshold of 1 as the stress diagram.
                Dim val_tes As String = Round(RIS_sol_elv_Tens_AF_val(i, ccas) * 10, 3).ToString & " (" & Round(RIS_sol_elv_Tens_AF_fs(i, ccas), 1).ToString & ")"
                If RIS_sol_elv_Tens_AF_fs(i, ccas) >= 1 Then
                    'traslato a dx
                    dis.AggiungiTesto(p2t_s.Traslato(5, 0), val_tes, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), "", Color.Black, t_ris_p.Indice)

                Else
                    'traslato a dx
                    dis.AggiungiTesto(p2t_s.Traslato(5, 0), val_tes, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), "", Color.Black, t_ris_n.Indice)
                End If

            End If

        Next


        ' Drawn after the loop once every point is collected; the title box then uses the frame
        ' width and a height of 30.
        dis.AggiungiPoligono(pol_s, "", Color.FromArgb(255, 255, 180, 20), st_l.Indice, sf.Indice)


        '    disegno il titolo dei grafici
        dis.AggiungiCasellaTesto(p_1, p_2.x - p_1.x, 30, lin_txt_("- Fessure -" & vbCrLf & "  [mm](fs)", "- Crack width -" & vbCrLf & "  [mm](sf)", "- Ouverture des fissures -" & vbCrLf & "  [mm](sf)", lc), 0, New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.ModificaLarghezza, G2d.MarginiRett.Uguali(2), "", Color.Black, t_tit.Indice)

        ' Status marker with the same two concentric circles and colour rule as the stress
        ' diagram.
        Select Case esito

            Case RisultatoVerificaMuro.Superata

                dis.AggiungiCerchio(p_1.Traslato(10, 15), 8, "", Color.Black)
                dis.AggiungiCerchio(p_1.Traslato(10, 15), 7, "", Color.LightGreen)

            Case RisultatoVerificaMuro.NonSuperata

                dis.AggiungiCerchio(p_1.Traslato(10, 15), 8, "", Color.Black)
                dis.AggiungiCerchio(p_1.Traslato(10, 15), 7, "", Color.Red)

            Case Else

                dis.AggiungiCerchio(p_1.Traslato(10, 15), 8, "", Color.Black)
                dis.AggiungiCerchio(p_1.Traslato(10, 15), 7, "", Color.LightGray)

        End Select


    End Sub

End Module
