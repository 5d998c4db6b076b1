' Draws, for load case ccas, a chart of the maximum steel stress in the flanges at each elevation
' into the given drawing, with an optional safety-factor label at each level. The sub first builds
' the fill, line and text styles, then finds the stress range over all elevations to fit the
' values into a chart of width opz_larg_grafici ending at Xp. It then adds a shaded frame, a
' filled stress profile with one segment per elevation, colour-coded labels, a title box, and a
' round marker. The overall check result from RisultatiPerCaso decides both the label style and
' the marker colour.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Module Disegni

    Public Sub DisegnaSollecitazioni_elv_ali_tens_Acc(ByVal dis As MideVan.ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)

        Dim Col_ALI_fondo As Color
        Dim Col_ALI_bordo As Color

        Col_ALI_fondo = g_dp.ParGlo(0).ParColor(25)
        Col_ALI_bordo = g_dp.ParGlo(0).ParColor(26)

        Dim S As MideVan.G2dPoligono
        Dim P, Q As MideVan.G2dPunto

        Dim ris As RisultatoVerificaMuro
        Dim M, N, F As Double

        With dis

            ' Fill for the stress profile: with tmp_dis_grad off it is a uniform half-alpha fill.
            ' With it on, it is a horizontal linear gradient from full to 0.1 alpha of the same
            ' colour.
            Dim StRetino As MideVan.CadStileRetino = .Stili.AggiungiStileRetino(False)
            StRetino.UsaRiempimento = True
            If Not tmp_dis_grad Then
                StRetino.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
                StRetino.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Col_ALI_fondo, 0.5)
            Else
                StRetino.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Grad_lineare
                StRetino.Riempimento.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(Col_ALI_fondo, 1)
                StRetino.Riempimento.GradLinColore1 = MideVan.Col.MoltiplicaAlpha(Col_ALI_fondo, 0.1)
                StRetino.Riempimento.GradLinAngolo = 0
            End If
            Dim StRetinoBordi As MideVan.CadStileRetino
            Dim StScala As MideVan.CadStileTratto


            Dim stTScheda0 As MideVan.CadStileTesto
            ' rel picks the font size for the three label styles: ParDouble(18) when true,
            ' ParDouble(17) otherwise.
            If rel Then
                stTScheda0 = .Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial",, True)
            Else
                stTScheda0 = .Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial",, True)
            End If

            stTScheda0.UsaSfondo = True
            stTScheda0.UsaBordo = True
            stTScheda0.TrattoBordo.Spessore = 0.01
            stTScheda0.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
            stTScheda0.RiempimentoBordo.Colore = Color.Black
            stTScheda0.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
            stTScheda0.RiempimentoSfondo.Colore = Color.LightGreen

            ' Style for labels whose safety factor is below 1: red border on a pink background.
            Dim stTScheda1 As MideVan.CadStileTesto
            If rel Then
                stTScheda1 = .Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial",, True)
            Else
                stTScheda1 = .Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial",, True)
            End If
            stTScheda1.UsaSfondo = True
            stTScheda1.UsaBordo = True
            stTScheda1.TrattoBordo.Spessore = 0.01
            stTScheda1.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
            stTScheda1.RiempimentoBordo.Colore = Color.Red
            stTScheda1.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
            stTScheda1.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)


            ' Style for labels when the check has no result (Nessuno): black border on light gray.
            Dim stTScheda11 As MideVan.CadStileTesto
            stTScheda11 = New MideVan.CadStileTesto
            If rel Then
                stTScheda11 = .Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial",, True)
            Else
                stTScheda11 = .Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial",, True)
            End If
            stTScheda11.UsaSfondo = True
            stTScheda11.UsaBordo = True
            stTScheda11.TrattoBordo.Spessore = 0.01
            stTScheda11.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
            stTScheda11.RiempimentoBordo.Colore = Color.Black
            stTScheda11.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
            stTScheda11.RiempimentoSfondo.Colore = Color.LightGray

            ' Style for the title box. Its background follows the same tmp_dis_grad switch, but
            ' the gradient runs at 90 degrees and fades to white.
            Dim stTScheda As MideVan.CadStileTesto
            stTScheda = dis.Stili.AggiungiStileTesto(1, "Arial",, True)
            stTScheda.UsaSfondo = True
            stTScheda.UsaBordo = True
            stTScheda.TrattoBordo.Spessore = 0.01
            stTScheda.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
            stTScheda.RiempimentoBordo.Colore = Color.Black
            stTScheda.RiempimentoBordo.Colore = Col_ALI_bordo
            If Not tmp_dis_grad Then
                stTScheda.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
                stTScheda.RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(Col_ALI_fondo, 0.5)
            Else
                stTScheda.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Grad_lineare
                stTScheda.RiempimentoSfondo.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(Col_ALI_fondo, 1)
                stTScheda.RiempimentoSfondo.GradLinColore1 = Color.White
                stTScheda.RiempimentoSfondo.GradLinAngolo = 90
            End If

            StScala = dis.Stili.AggiungiStileTratto(0.01, True)
            StScala.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
            StScala.Riempimento.Colore = Color.IndianRed
            StScala.UsaRiempimento = True

            ' ris holds the overall outcome of the flange steel-stress check for this case. N is
            ' passed here and then overwritten below as the minimum stress.
            ris = RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimAcciaio, ccas, -1, N, F)

            ' M and N become the max and min stress over elevations 0 to RIS_num_elv-1. The
            ' drawing loop further down uses only 0 to RIS_num_elv-2.
            M = RIS_sol_Ali_TensAccMax(0, ccas)
            For i = 1 To RIS_num_elv - 1
                M = Math.Max(M, RIS_sol_Ali_TensAccMax(i, ccas))
            Next
            N = RIS_sol_Ali_TensAccMax(0, ccas)
            For i = 1 To RIS_num_elv - 1
                N = Math.Min(N, RIS_sol_Ali_TensAccMax(i, ccas))
            Next

            ' scl maps the stress range onto the chart width. For example, M=200, N=50 and width
            ' 100 give scl=100/150≈0.667, so 50 lands at x and 200 at x+100. If all values are
            ' equal, scl stays 1 so there is no division by zero.
            Dim scl As Double = 1
            If M - N > 0 Then
                scl = opz_larg_grafici / (M - N)
            End If
            Dim x As Double

            ' x is the left edge of the chart, so the chart spans from x to Xp.
            x = Xp - opz_larg_grafici

            S = New MideVan.G2dPoligono

            Dim xx As Double = 0

            ' xx is the baseline value of the profile. When all values are positive it is N,
            ' placing the baseline on the left edge. When all are negative it is M, placing it on
            ' the right edge. With mixed signs it stays 0, giving the zero line at x+(0-N)*scl,
            ' such as x+25 for N=-50, M=150, width 100.
            If M > 0 And N > 0 Then
                xx = N
            ElseIf M < 0 And N < 0 Then
                xx = M
            End If

            StRetinoBordi = dis.Stili.AggiungiStileRetino(False)
            StRetinoBordi.UsaRiempimento = True
            StRetinoBordi.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.uniforme
            StRetinoBordi.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

            ' The frame corners are widened by half of opz_dist_grafici on each side and extended
            ' 10 units past the first and last drawn elevation.
            P = New MideVan.G2dPunto(x - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
            Q = New MideVan.G2dPunto(P.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)

            ' Five vertices: the last repeats the first so the rectangle is closed.
            Dim S_bordi As New MideVan.G2dPoligono(5)
            S_bordi.Vertice(0) = P
            S_bordi.Vertice(1) = New MideVan.G2dPunto(Q.x, P.y)
            S_bordi.Vertice(2) = Q
            S_bordi.Vertice(3) = New MideVan.G2dPunto(P.x, Q.y)
            S_bordi.Vertice(4) = S_bordi.Vertice(0)

            .AggiungiPoligono(S_bordi, "", Color.Red, StScala.Indice, StRetinoBordi.Indice)


            ' Each elevation gives a baseline point P1 and a value point P2 at the same height.
            ' The horizontal segment between them is the stress bar.
            For i = 0 To RIS_num_elv - 2

                Dim P1, P2 As MideVan.G2dPunto
                P1 = New MideVan.G2dPunto(x + (xx - N) * scl, RIS_quo_elv(i))
                P2 = New MideVan.G2dPunto(x + (RIS_sol_Ali_TensAccMax(i, ccas) - N) * scl, RIS_quo_elv(i))

                ' S is built as the baseline point at the first elevation, then every value point,
                ' then the baseline point at the last elevation. This forms the closed area
                ' between the profile and the baseline, which is filled at the end.
                If i = 0 Then
                    S.Aggiungi(P1)
                End If
                S.Aggiungi(P2)
                If i = RIS_num_elv - 2 Then
                    S.Aggiungi(P1)
                End If

                .AggiungiSegmento(P1, P2, "", Color.FromArgb(255, 255, 180, 20), StScala.Indice)

                ' With no check result, the label shows the stress followed by "( - )" in the gray
                ' style.
                If ris = RisultatoVerificaMuro.Nessuno Then
                    Dim ss As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_Ali_TensAccMax(i, ccas), MideVan.UMisConvenzioni.Tipologia.Sforzo, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero) + " ( - )"

                    ' Positive stresses are labelled 5 units to the right of the bar end,
                    ' left-aligned. Zero or negative ones go 5 units to the left, right-aligned,
                    ' so the text sits outside the bar.
                    If RIS_sol_Ali_TensAccMax(i, ccas) > 0 Then
                        .AggiungiTesto(P2.Traslato(5, 0), ss, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Basso), "", Color.Black, stTScheda11.Indice)
                    Else
                        .AggiungiTesto(P2.Traslato(-5, 0), ss, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Basso), "", Color.Black, stTScheda11.Indice)
                    End If

                Else
                    ' With a result, the label appends the safety factor rounded to one decimal.
                    Dim s1 As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_Ali_TensAccMax(i, ccas), MideVan.UMisConvenzioni.Tipologia.Sforzo, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero) + " (" + Round(RIS_sol_Ali_TensAcc_fs(i, ccas), 1).ToString + ")"
                    ' A safety factor of 1 or more uses the green style; a lower one uses the red
                    ' style.
                    If RIS_sol_Ali_TensAcc_fs(i, ccas) >= 1 Then
                        If RIS_sol_Ali_TensAccMax(i, ccas) > 0 Then
                            .AggiungiTesto(P2.Traslato(5, 0), s1, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Basso), "", Color.Black, stTScheda0.Indice)
                        Else
                            .AggiungiTesto(P2.Traslato(-5, 0), s1, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Basso), "", Color.Black, stTScheda0.Indice)
                        End If

                    Else
                        If RIS_sol_Ali_TensAccMax(i, ccas) > 0 Then
                            .AggiungiTesto(P2.Traslato(5, 0), s1, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Basso), "", Color.Black, stTScheda1.Indice)
                        Else
                            .AggiungiTesto(P2.Traslato(-5, 0), s1, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Basso), "", Color.Black, stTScheda1.Indice)
                        End If
                    End If

                End If

            Next
            ' The profile is drawn only after the loop, once S holds all of its points.
            .AggiungiPoligono(S, "", Color.FromArgb(255, 255, 180, 20), StScala.Indice, StRetino.Indice)
            ' Title box at the top-left frame corner P, as wide as the frame and 30 high. lin_txt_
            ' picks the caption by language code lc, followed by the stress unit symbol and
            ' "(fs)".
            .AggiungiCasellaTesto(P, Q.x - P.x, 30, lin_txt_("- Tensioni ali pref. -" & vbCrLf & " Acciaio ", "- Stress flange -" & vbCrLf & " Steel ", "- Contrainte semelle -" & vbCrLf & " Acier ", lc) +
                                  g_dp.UnitaMisura.TestoSimbolo(MideVan.UMisConvenzioni.Tipologia.Sforzo, MideVan.UMis.OpzTesto.Predefinito.OpzioniSimbolo) + "(fs)", 0, New MideVan.G2d.Allineamento, MideVan.Cad.MCAdattamento.Nessuno, MideVan.G2d.MarginiRett.Uguali(2), "", Color.Black, stTScheda.Indice)

            ' Status marker near P: a black circle of radius 8 under a radius-7 fill. The fill is
            ' light green when the check passes, red when it fails, and light gray otherwise.
            Select Case ris

                Case RisultatoVerificaMuro.Superata
                    .AggiungiCerchio(P.Traslato(10, 15), 8, "", Color.Black)
                    .AggiungiCerchio(P.Traslato(10, 15), 7, "", Color.LightGreen)

                Case RisultatoVerificaMuro.NonSuperata
                    .AggiungiCerchio(P.Traslato(10, 15), 8, "", Color.Black)
                    .AggiungiCerchio(P.Traslato(10, 15), 7, "", Color.Red)

                Case Else
                    .AggiungiCerchio(P.Traslato(10, 15), 8, "", Color.Black)
                    .AggiungiCerchio(P.Traslato(10, 15), 7, "", Color.LightGray)
            End Select

        End With


    End Sub

End Module
