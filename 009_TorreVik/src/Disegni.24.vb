' Draws into a CAD drawing the diagram of the foundation values read from RIS_sol_fnd_S_Mom_fs for
' one load case. The diagram sits in a framed strip of height opz_larg_grafici that ends at Yp,
' and every x is shifted by Dxp. The routine first builds its fill, text and stroke styles on
' dis.Stili. It then asks RisultatiPerCaso for the verification outcome and the value range, which
' set the vertical scale. Next it walks the stations RIS_quo_fnd in order, drawing a bar and a
' label for each, while it gathers a filled outline and a patterned band over the stretch between
' nodes FEM_PFsx0 and FEM_PFdx0. Last, it adds a rotated caption in the language picked by lc and
' a coloured marker for the outcome.
Imports MideVan
Imports System.Math

Partial Module Disegni

    ''' <summary>
    ''' ccas picks the load-case column of RIS_sol_fnd_S_Mom_fs. rel switches the large text height
    ''' from ParDouble(17) to ParDouble(18).
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_Mom_FS(ByVal dis As ICadDisegno, _
                                                ByVal ccas As Integer, ByVal Dxp As Double, ByVal Yp As Double, ByVal lc As String, _
                                                Optional ByVal rel As Boolean = False)
        'COLORI DIAGRAMMA
        Dim co2pos As Color = g_dp.ParGlo(0).ParColor(9)
        Dim co2neg As Color = g_dp.ParGlo(0).ParColor(10)

        Dim rvm As RisultatoVerificaMuro
        Dim ll, Yplot As Double

        Dim msminn, emstra_f, emstra_t As Double
        Dim Mom_max, Mom_min As Double

        Dim ib1, ib2, ib3, ib4, isottile, ietic As Integer
        Dim p1, p2 As G2dPunto
        Dim tq As G2dPoligono
        Dim pom As Double
        Dim ip, iss, i As Integer
        Dim p2_plot, pms As G2dPunto
        Dim qmens As Double
        Dim pp, pt, pb As G2dPoligono

        Dim p0 As G2dPunto
        p0 = New G2dPunto()

        '---
        Dim cst_retino As CadStileRetino
        '--- doppio retino 
        cst_retino = dis.Stili.AggiungiStileRetino(False)
        '------------------------------------------------------------
        ' definizione dei retini per la scala dei momenti flettenti
        '------------------------------------------------------------
        cst_retino.UsaRiempimento = True
        ' tmp_dis_grad chooses the main fill: either solid co2pos at half alpha, or a horizontal
        ' gradient (angle 0) running from full alpha to 0.1 alpha.
        If tmp_dis_grad = False Then
            cst_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
            cst_retino.Riempimento.Colore = Col.MoltiplicaAlpha(co2pos, 0.5)
        Else
            cst_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            cst_retino.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(co2pos, 1)
            cst_retino.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(co2pos, 0.1)
            cst_retino.Riempimento.GradLinAngolo = 0
        End If
        '--- a motivo 
        Dim cst_retino2 As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        ' Second hatch: a light-gray pattern fill, used only for the band polygon pb.
        cst_retino2.UsaRiempimento = True
        cst_retino2.Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
        cst_retino2.Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
        cst_retino2.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Diagramma
        cst_retino2.Riempimento.MotivoColore = Color.LightGray
        cst_retino2.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.5)
        '--- testi 
        Dim cst_quota_max, cst_quota_med, cst_quota_con As CadStileTesto
        ' The same height choice is repeated for the two outcome label styles below, so all large
        ' texts share one size.
        If rel Then
            cst_quota_max = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            cst_quota_max = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        cst_quota_max.UsaSfondo = True
        cst_quota_max.UsaBordo = True
        cst_quota_max.TrattoBordo.Spessore = 0.01
        cst_quota_max.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        cst_quota_max.RiempimentoBordo.Colore = Color.Black
        cst_quota_max.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        cst_quota_max.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)

        ' Neutral labels use a fixed height of 1, with a background matching the main diagram
        ' fill.
        cst_quota_med = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        cst_quota_med.UsaSfondo = True
        cst_quota_med.UsaBordo = True
        cst_quota_med.TrattoBordo.Spessore = 0.01
        cst_quota_med.RiempimentoBordo.Colore = Color.Black
        If tmp_dis_grad = False Then
            cst_quota_med.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
            cst_quota_med.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(co2pos, 0.5)
        Else
            cst_quota_med.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            cst_quota_med.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(co2pos, 1)
            cst_quota_med.RiempimentoSfondo.GradLinColore1 = Color.White
            cst_quota_med.RiempimentoSfondo.GradLinAngolo = 0
        End If

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim cst_quota_con_sfav As CadStileTesto = New CadStileTesto

        ' Background for value labels below 1 when the outcome is known.
        If rel Then
            cst_quota_con_sfav = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            cst_quota_con_sfav = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If

        cst_quota_con_sfav.UsaSfondo = True
        cst_quota_con_sfav.UsaBordo = True
        cst_quota_con_sfav.TrattoBordo.Spessore = 0.01
        cst_quota_con_sfav.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        cst_quota_con_sfav.RiempimentoBordo.Colore = Color.Black
        cst_quota_con_sfav.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        cst_quota_con_sfav.RiempimentoSfondo.Colore = Color.LightGreen

        Dim cst_quota_con_favo As CadStileTesto = New CadStileTesto

        ' Background for value labels of 1 or more, and for the dash labels inside the band.
        If rel Then
            cst_quota_con_favo = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            cst_quota_con_favo = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If

        cst_quota_con_favo.UsaSfondo = True
        cst_quota_con_favo.UsaBordo = True
        cst_quota_con_favo.TrattoBordo.Spessore = 0.01
        cst_quota_con_favo.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        cst_quota_con_favo.RiempimentoBordo.Colore = Color.Black
        cst_quota_con_favo.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        cst_quota_con_favo.RiempimentoSfondo.Colore = Color.LightGray

        ' Thin dark-gray stroke shared by the frame, the bars and both filled polygons.
        Dim cst_bordo As CadStileTratto
        cst_bordo = dis.Stili.AggiungiStileTratto(0.01, True)
        cst_bordo.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
        cst_bordo.Riempimento.Colore = Color.DarkGray
        cst_bordo.UsaRiempimento = True

        ' The returned outcome chooses the label styles and the final marker. Mom_min and Mom_max,
        ' as they stand after this call, set the scale.
        rvm = RisultatiPerCaso(TipoVerificaMuro.FondPressoFlessione, ccas, -1, Mom_min, Mom_max)

        ' ll maps values to height so that the range fills opz_larg_grafici. For example, width 40
        ' with range 0.8..2.8 gives ll = 20. An empty or inverted range keeps ll = 1.
        ll = 1
        If Mom_max - Mom_min > 0 Then
            ll = (opz_larg_grafici) / (Mom_max - Mom_min)
        End If
        ' The strip runs from Yplot, where Mom_min is drawn, up to Yp, where Mom_max is drawn.
        Yplot = Yp - (opz_larg_grafici)

        tq = New G2dPoligono
        pp = New G2dPoligono()
        pt = New G2dPoligono()
        pb = New G2dPoligono()

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'riferimento interno dei grafici
        msminn = 1
        ' The baseline is the value 1 clamped into the range. For a range of 1.5..3 it is 1.5,
        ' which lands at Yplot; for 0.4..0.9 it is 0.9; for 0.8..2.8 it stays 1.
        If Mom_max > 1 And Mom_min > 1 Then
            msminn = Mom_min
        ElseIf Mom_max < 1 And Mom_min < 1 Then
            msminn = Mom_max
        End If

        ' Light background fill for the frame rectangle.
        Dim st_ramb_max As CadStileRetino
        st_ramb_max = dis.Stili.AggiungiStileRetino(False)
        st_ramb_max.UsaRiempimento = True
        st_ramb_max.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
        st_ramb_max.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        Dim st_bordo As CadStileTratto
        st_bordo = dis.Stili.AggiungiStileTratto(0.01, True)
        st_bordo.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
        st_bordo.Riempimento.Colore = Color.Gray
        st_bordo.UsaRiempimento = True

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++
        p1 = New G2dPunto(RIS_quo_fnd(0) - 10 + Dxp, Yplot - g_dp.ParGlo(0).ParDouble(4) * 0.5)
        ' The frame spans 10 units beyond the first and last stations, and half of ParDouble(4)
        ' above and below the strip.
        p2 = New G2dPunto(RIS_quo_fnd(RIS_num_fnd - 1) + 10 + Dxp, Yplot + (opz_larg_grafici) + g_dp.ParGlo(0).ParDouble(4) * 0.5)

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' definisco il contorno del riquadro del grafico
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++
        pt = New G2dPoligono(5)
        ' Five vertices, with the last repeating the first, so the rectangle is closed.
        pt.Vertice(0) = p1
        pt.Vertice(1) = New G2dPunto(p2.x, p1.y)
        pt.Vertice(2) = p2
        pt.Vertice(3) = New G2dPunto(p1.x, p2.y)
        pt.Vertice(4) = pt.Vertice(0)

        pom = 0
        p2_plot = New G2dPunto(0, 0)
        pms = New G2dPunto() : pms.x = 0 : pms.y = 0

        dis.AggiungiPoligono(pt, , , cst_bordo.Indice, st_ramb_max.Indice)

        qmens = 0
        ' For masonry walls only, qmens widens the band beyond the two nodes, using the value
        ' chosen by ESG1_mensF_tipo 0 or 1. Any other wall type or mensF type leaves the width at
        ' 0.
        If (ESG1_tipo = Tipo_Muro.a_muratura) Then
            If ESG1_mensF_tipo = 0 Then
                qmens = ESG1_mensF_0_c
            ElseIf ESG1_mensF_tipo = 1 Then
                qmens = ESG1_mensF_1_e
            End If
        End If

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++
        For ip = 0 To RIS_num_fnd - 1
            ' Base point of this station's bar, on the baseline.
            p2_plot = New G2dPunto(RIS_quo_fnd(ip) + Dxp, Yplot + (msminn - Mom_min) * ll)

            pom = RIS_sol_fnd_S_Mom_fs(ip, ccas)

            ' Strictly inside the widened band, the station value is replaced by the smaller range
            ' bound, so the bar there sits at the bottom of the scale.
            If (RIS_quo_fnd(ip) > f2d.fem_nod(FEM_PFsx0, 0) - qmens And (RIS_quo_fnd(ip)) < (f2d.fem_nod(FEM_PFdx0, 0) + qmens)) Then
                pom = Min(Mom_min, Mom_max)
            End If

            Dim pl As Double = 0
            ' Values are clipped to ±100 before plotting and labelling. The scale ll still comes
            ' from the unclipped range.
            If (pom > 100) Then
                pl = 100
            ElseIf (pom < -100) Then
                pl = -100
            Else
                pl = pom
            End If
            ' Top of this station's bar, measured from Mom_min at Yplot.
            p1 = New G2dPunto(RIS_quo_fnd(ip) + Dxp, Yplot + (pl - Mom_min) * ll)
            ' tq starts and ends on the baseline, so it closes the area between the curve and the
            ' baseline.
            If ip = 0 Then
                tq.Aggiungi(p2_plot)
            End If
            ' pb gains baseline corners only when a station x exactly equals a band edge.
            ' Otherwise it holds only the top points of stations strictly inside the band.
            If p1.x = f2d.fem_nod(FEM_PFsx0, 0) - qmens + Dxp Then
                pb.Aggiungi(p2_plot)
                pb.Aggiungi(p1)
            ElseIf p1.x > (f2d.fem_nod(FEM_PFsx0, 0) - qmens + Dxp) And p1.x < (f2d.fem_nod(FEM_PFdx0, 0) + qmens + Dxp) Then
                pb.Aggiungi(p1)
            ElseIf p1.x = (f2d.fem_nod(FEM_PFdx0, 0) + qmens + Dxp) Then
                pb.Aggiungi(p1)
                pb.Aggiungi(p2_plot)
            End If
            tq.Aggiungi(p1)

            If ip = RIS_num_fnd - 1 Then
                tq.Aggiungi(p2_plot)
            End If

            ' Each station gets an orange vertical segment from the baseline to its value.
            dis.AggiungiSegmento(p2_plot, p1, , Color.FromArgb(255, 255, 180, 20), cst_bordo.Indice)

            ' Inside the band, only interior stations get a " - - " label. Its style is neutral
            ' when there is no outcome, otherwise the style for values of 1 or more.
            If RIS_quo_fnd(ip) > f2d.fem_nod(FEM_PFsx0, 0) - qmens And (RIS_quo_fnd(ip)) < (f2d.fem_nod(FEM_PFdx0, 0) + qmens) Then
                If ip > 0 And ip < RIS_num_fnd - 1 Then
                    If (rvm = RisultatoVerificaMuro.Nessuno) Then
                        dis.AggiungiTesto(p1.Traslato(0, 5), " - - ", 0, New G2d.Allineamento(0, 1),
                                           , , cst_quota_med.Indice)
                    Else
                        dis.AggiungiTesto(p1.Traslato(0, 5), " - - ", 0, New G2d.Allineamento(0, 1),
                                           , , cst_quota_con_favo.Indice)
                    End If
                End If

            Else
                ' Outside the band, the clipped value is shown rounded to one decimal. With a
                ' known outcome, 0.87 shows as "0.9" with the light-green style, while 1.0 or more
                ' uses light gray.
                If (rvm = RisultatoVerificaMuro.Nessuno) Then
                    dis.AggiungiTesto(p1.Traslato(0, 5), Math.Round(pl, 1).ToString, 0, New G2d.Allineamento(0, 1), , , cst_quota_med.Indice)
                Else
                    If (pl >= 1) Then
                        dis.AggiungiTesto(p1.Traslato(0, 5), Math.Round(pl, 1).ToString, 0, New G2d.Allineamento(0, 1),
                                            , , cst_quota_con_favo.Indice)
                    Else
                        dis.AggiungiTesto(p1.Traslato(0, 5), Math.Round(pl, 1).ToString, 0, New G2d.Allineamento(0, 1),
                                                , , cst_quota_con_sfav.Indice)
                    End If

                End If
            End If
        Next
        ' The outline and band are filled only after the loop, once every station point is in
        ' place.
        dis.AggiungiPoligono(tq, , Color.FromArgb(255, 255, 180, 20), cst_bordo.Indice, cst_retino.Indice)
        dis.AggiungiPoligono(pb, , Color.FromArgb(255, 255, 180, 20), cst_bordo.Indice, cst_retino2.Indice)

        pms = New G2dPunto(RIS_quo_fnd(0), Yplot + (0.5 * (Mom_max + Mom_min) - Mom_min) * ll)

        ' Lower-left corner of the frame, used as the anchor for the caption and the marker.
        p1 = pt.Vertice(0)
        Select Case rvm
            Case RisultatoVerificaMuro.Superata
                ' The caption box is as tall as the frame, 30 wide, and rotated by PI/2. lin_txt_
                ' picks one of the Italian, English or French strings by lc.
                dis.AggiungiCasellaTesto(p1, _
                                    p2.y - p1.y, 30, _
                                    lin_txt_("- FS - [flessione]" + vbCrLf + "Verificato", "- SF - [bending]" + vbCrLf + "Satisfactory", "- CS - [moment]" + vbCrLf + "Vérifié", lc), _
                                    PI / 2, New G2d.Allineamento(0, 0), Cad.MCAdattamento.SoloTaglia, G2d.MarginiRett.Uguali(2), , , cst_quota_max.Indice)
                ' A radius-8 black circle under a radius-7 one gives a dark rim around a green,
                ' red or gray dot.
                dis.AggiungiCerchio(p1.Traslato(-15, 10), 8, , Color.Black)
                dis.AggiungiCerchio(p1.Traslato(-15, 10), 7, , Color.LightGreen)
            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCasellaTesto(p1, _
                                    p2.y - p1.y, 30, _
                                    lin_txt_("- FS - [flessione]" + vbCrLf + "NON Verificato", "- SF - [bending]" + vbCrLf + "Failure", "- CS - [moment]" + vbCrLf + "PAS Vérifié", lc), _
                                    PI / 2, New G2d.Allineamento(0, 0), Cad.MCAdattamento.SoloTaglia, G2d.MarginiRett.Uguali(2), , , cst_quota_max.Indice)
                dis.AggiungiCerchio(p1.Traslato(-15, 10), 8, , Color.Black)
                dis.AggiungiCerchio(p1.Traslato(-15, 10), 7, , Color.Red)
            ' Any other outcome, including none, shows dashes and a gray dot.
            Case Else
                '---------------------------------------------------
                dis.AggiungiCasellaTesto(p1, _
                                    p2.y - p1.y, 30, _
                                    lin_txt_("- FS - [flessione]" + vbCrLf + "- - -", "- SF - [bending]" + vbCrLf + "- - -", "- CS - [moment]" + vbCrLf + "- - -", lc), _
                                    PI / 2, New G2d.Allineamento(0, 0), Cad.MCAdattamento.SoloTaglia, G2d.MarginiRett.Uguali(2), , , cst_quota_max.Indice)
                dis.AggiungiCerchio(p1.Traslato(-15, 10), 8, , Color.Black)
                dis.AggiungiCerchio(p1.Traslato(-15, 10), 7, , Color.LightGray)
        End Select
    End Sub

End Module
