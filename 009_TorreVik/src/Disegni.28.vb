' Draws, into a CAD drawing, the crack-width diagram along the foundation for one load case: a
' scaled band of values per station, a framed background, per-station labels, and a vertical title
' box with a coloured pass/fail marker. The routine reads the shared result arrays RIS_quo_fnd,
' RIS_sol_fnd_Tens_AF_val and RIS_sol_fnd_Tens_AF_fs, the wall description in the ESG1_ globals
' and the FEM node coordinates, so these must hold data for case ccas before it is called. It
' first builds all styles, then finds the value range to scale the band into a strip of height
' opz_larg_grafici ending at Yp. Finally it walks the stations once, emitting segments, outline
' points and labels together.
Option Strict Off
Option Explicit On
Imports System.Math
Imports MideVan
Imports MideVan.G2d
Imports MideVan.Cad

Partial Module Disegni


    ''' <summary>
    ''' Dxp shifts every station abscissa horizontally and Yp is the top of the plot strip; rel
    ''' selects the text height from global parameter 18 instead of 17, and lc picks the title
    ''' language passed to lin_txt_.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_fessure(ByVal dis As MideVan.ICadDisegno, ByVal ccas As Integer, ByVal Dxp As Double, ByVal Yp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
        Dim pt0 As G2dPunto, pt1 As G2dPunto, pt2 As G2dPunto, pt3 As G2dPunto, pt4 As G2dPunto, pt_sel As G2dPunto
        pt_sel = New G2dPunto
        Dim k As Integer
        Dim tera As Double
        Dim comp As Double
        Dim smax As Double, smin As Double
        Dim cr_fun As System.Drawing.Color
        Dim cr_che As System.Drawing.Color

        cr_fun = g_dp.ParGlo(0).ParColor(25)
        cr_che = g_dp.ParGlo(0).ParColor(26)

        Dim cveri As RisultatoVerificaMuro, fipa2 As Double, fipa As Double


        ' s1 fills the whole diagram outline, either solid at half alpha or, when tmp_dis_grad is
        ' set, as a gradient at angle 0 from full to faint colour; s1b hatches the part lying
        ' under the wall footprint.
        Dim s1 As MideVan.CadStileRetino, s1b As MideVan.CadStileRetino
        s1 = dis.Stili.AggiungiStileRetino
        s1.UsaRiempimento = True
        If tmp_dis_grad = False Then
            s1.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
            s1.Riempimento.Colore = Col.MoltiplicaAlpha(cr_fun, 0.5)
        Else
            s1.Riempimento.Tipo = CadDatiTinta.TipoRetino.Sfumato
            s1.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(cr_fun, 1.0)
            s1.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(cr_fun, 0.1)
            s1.Riempimento.GradLinAngolo = 0.0
        End If
        s1b = dis.Stili.AggiungiStileRetino
        s1b.UsaRiempimento = True
        s1b.Riempimento.Tipo = CadDatiTinta.TipoRetino.Tratteggio
        s1b.Riempimento.Tipo = CadDatiTinta.TipoRetino.Tratteggio45
        s1b.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Orizzontale20
        s1b.Riempimento.MotivoColore = Color.LightGray
        s1b.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.5)

        Dim s4b As MideVan.CadStileTratto


        ' The three label styles s7, trSfondi and s7b share size and font and differ by colour: s7
        ' green, trSfondi red with a red border, s7b gray. The loop picks one per station from the
        ' check outcome and the clamped ratio.
        Dim s7 As CadStileTesto, s8 As CadStileTesto
        If rel = True Then
            s7 = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            s7 = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        s7.UsaSfondo = True
        s7.UsaBordo = True
        s7.TrattoBordo.Spessore = 0.01
        s7.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        s7.RiempimentoBordo.Colore = Color.Black
        s7.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        s7.RiempimentoSfondo.Colore = Color.LightGreen
        Dim trSfondi As CadStileTesto
        If rel = True Then
            trSfondi = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            trSfondi = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        trSfondi.UsaSfondo = True
        trSfondi.UsaBordo = True
        trSfondi.TrattoBordo.Spessore = 0.01
        trSfondi.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        trSfondi.RiempimentoBordo.Colore = Color.Red
        trSfondi.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        trSfondi.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)
        Dim s7b As CadStileTesto = New CadStileTesto
        If rel = True Then
            s7b = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            s7b = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        s7b.UsaSfondo = True
        s7b.UsaBordo = True
        s7b.TrattoBordo.Spessore = 0.01
        s7b.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        s7b.RiempimentoBordo.Colore = Color.Black
        s7b.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        s7b.RiempimentoSfondo.Colore = Color.LightGray

        ' s8 is used for the rotated title box; its fill follows the same solid/gradient switch as
        ' s1, but the gradient runs at 90 degrees and fades to white.
        s8 = dis.Stili.AggiungiStileTesto(1.0!, "Arial", True)
        s8.UsaSfondo = True
        s8.UsaBordo = True
        s8.TrattoBordo.Spessore = 0.01
        s8.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        s8.RiempimentoBordo.Colore = Color.Black
        s8.RiempimentoBordo.Colore = cr_che
        If tmp_dis_grad = False Then
            s8.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
            s8.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(cr_fun, 0.5)
        Else
            s8.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Sfumato
            s8.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(cr_fun, 1.0)
            s8.RiempimentoSfondo.GradLinColore1 = System.Drawing.Color.White
            s8.RiempimentoSfondo.GradLinAngolo = 90.0
        End If
        s4b = dis.Stili.AggiungiStileTratto(0.01, True)
        s4b.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        s4b.Riempimento.Colore = Color.IndianRed
        s4b.UsaRiempimento = True
        Dim val_max As Double, val_min As Double

        ' fipa2 and fipa are given no value anywhere else in this routine, yet their minimum is
        ' used below as the ratio for stations under the wall.
        cveri = RisultatiPerCaso(TipoVerificaMuro.FondFessure, ccas, -1, fipa2, fipa)

        ' Values are multiplied by 10 here and again when drawn and labelled, so range, scale and
        ' text all use the same tenfold unit. RIS_num_fnd must be at least 1, since index 0 is
        ' read unconditionally.
        smax = RIS_sol_fnd_Tens_AF_val(0, ccas) * 10.0
        For k = 1 To RIS_num_fnd - 1
            smax = Math.Max(smax, RIS_sol_fnd_Tens_AF_val(k, ccas) * 10.0)
        Next
        smin = RIS_sol_fnd_Tens_AF_val(0, ccas) * 10.0
        For k = 1 To RIS_num_fnd - 1
            smin = Math.Min(smin, RIS_sol_fnd_Tens_AF_val(k, ccas) * 10.0)
        Next

        ' val_max maps one unit of value to drawing height so the range fills opz_larg_grafici:
        ' values 0.2 to 0.5 with a strip of 30 give 30 / 0.3 = 100. When all values are equal the
        ' range is zero and the scale stays 1, avoiding a division by zero.
        val_max = 1.0
        If ((smax - smin) > 0.0) Then
            val_max = opz_larg_grafici / (smax - smin)
        End If

        Dim Yb As Double
        ' The strip runs from Yb, where smin lands, up to Yp, where smax lands.
        Yb = Yp - opz_larg_grafici

        Dim poli1 As G2dPoligono, poli2 As G2dPoligono


        Dim cmin As Double

        poli1 = New G2dPoligono()
        poli2 = New G2dPoligono()
        ' cmin is the baseline value each bar rises from: the smallest value when all are
        ' positive, the largest when all are negative, otherwise zero. For smin -0.1 and smax 0.5,
        ' cmin is 0 and the baseline sits 0.1*val_max above Yb; for smin 0.2 and smax 0.5, cmin is
        ' 0.2 and the baseline is Yb itself.
        cmin = 0
        If (smax > 0.0) Then
            If (smin > 0.0) Then
                cmin = smin
            End If
        ElseIf (smax < 0.0) Then
            If (smin < 0.0) Then
                cmin = smax
            End If
        End If

        Dim s2 As MideVan.CadStileRetino

        s2 = dis.Stili.AggiungiStileRetino
        s2.UsaRiempimento = True
        s2.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        s2.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)


        ' The background frame extends 10 units past the first and last station and half of
        ' opz_dist_grafici above and below the strip; pt1 and pt2 are reused later to place the
        ' title box and marker.
        pt1 = New G2dPunto(RIS_quo_fnd(0) - 10.0 + Dxp, Yb - opz_dist_grafici * 0.5)
        pt2 = New G2dPunto(RIS_quo_fnd(RIS_num_fnd - 1) + 10.0 + Dxp, Yb + opz_larg_grafici + opz_dist_grafici * 0.5)

        Dim pol As G2dPoligono

        pol = New G2dPoligono(5)
        pol.Vertice(0) = pt1
        pol.Vertice(1) = New G2dPunto(pt2.x, pt1.y)
        pol.Vertice(2) = pt2
        pol.Vertice(3) = New G2dPunto(pt1.x, pt2.y)
        ' Repeating the first vertex closes the rectangle.
        pol.Vertice(4) = pol.Vertice(0)
        dis.AggiungiPoligono(pol, "", Color.Red, s4b.Indice, s2.Indice)

        Dim mensF_1 As Double
        Dim mensF_2 As Double

        ' mensF_1 and mensF_2 widen the wall footprint to the right and left; they are nonzero
        ' only for masonry walls, with one shared width for type 0 and separate widths for type 1.
        mensF_1 = 0
        mensF_2 = 0
        If (ESG1_tipo = Tipo_Muro.a_muratura) Then
            If ESG1_mensF_tipo = 0 Then
                mensF_1 = ESG1_mensF_0_c
                mensF_2 = ESG1_mensF_0_c
            ElseIf ESG1_mensF_tipo = 1 Then
                mensF_1 = ESG1_mensF_1_c
                mensF_2 = ESG1_mensF_1_e
            End If

        End If
        For k = 0 To RIS_num_fnd - 1
            pt3 = New G2dPunto(RIS_quo_fnd(k) + Dxp, Yb + (cmin - smin) * val_max)
            pt4 = New G2dPunto(RIS_quo_fnd(k) + Dxp, Yb + (RIS_sol_fnd_Tens_AF_val(k, ccas) * 10.0 - smin) * val_max)
            tera = RIS_sol_fnd_Tens_AF_fs(k, ccas)
            ' Stations strictly inside the widened footprint, between the left node minus mensF_2
            ' and the right node plus mensF_1, take the lesser of fipa2 and fipa as their ratio
            ' instead of the per-station value.
            If RIS_quo_fnd(k) > f2d.fem_nod(FEM_pFsx0, 0) - mensF_2 And RIS_quo_fnd(k) < f2d.fem_nod(FEM_pFdx0, 0) + mensF_1 Then
                tera = Min(fipa2, fipa)
            End If
            comp = 0
            ' The ratio is clamped to the range -100 to 100 before it is shown or compared.
            If tera > 100.0 Then
                tera = 100.0
            ElseIf tera < -100.0 Then
                tera = -100
            End If


            ' poli1 traces the closed outline of the band: the baseline under the first station,
            ' every value point in order, then the baseline under the last station.
            If k = 0 Then
                poli1.Aggiungi(pt3)
            End If
            ' poli2 collects the value points under the footprint for hatching; baseline corners
            ' are added only when a station lies exactly on a footprint bound, otherwise it holds
            ' value points only.
            If pt4.x = f2d.fem_nod(FEM_pFsx0, 0) - mensF_2 + Dxp Then
                poli2.Aggiungi(pt3)
                poli2.Aggiungi(pt4)
            ElseIf pt4.x > f2d.fem_nod(FEM_pFsx0, 0) - mensF_2 + Dxp And pt4.x < f2d.fem_nod(FEM_pFdx0, 0) + mensF_1 + Dxp Then
                poli2.Aggiungi(pt4)
            ElseIf pt4.x = f2d.fem_nod(FEM_pFdx0, 0) + mensF_1 + Dxp Then
                poli2.Aggiungi(pt4)
                poli2.Aggiungi(pt3)
            End If
            poli1.Aggiungi(pt4)
            If k = RIS_num_fnd - 1 Then
                poli1.Aggiungi(pt3)
            End If

            ' Each station also gets a vertical segment from the baseline to its value.
            dis.AggiungiSegmento(pt3, pt4, "", Color.FromArgb(255, 255, 180, 20), s4b.Indice)


            ' Under the footprint no number is written: interior stations get a " - - "
            ' placeholder, gray with no check result and green otherwise, while the first and last
            ' stations get nothing.
            If RIS_quo_fnd(k) > f2d.fem_nod(FEM_pFsx0, 0) - mensF_2 And RIS_quo_fnd(k) < f2d.fem_nod(FEM_pFdx0, 0) + mensF_1 Then
                If k > 0 And k < RIS_num_fnd - 1 Then
                    If cveri = RisultatoVerificaMuro.Nessuno Then
                        dis.AggiungiTesto(pt4.Traslato(0, 5.0), " - - ", 0.0, New Allineamento(0, 1), , , s7b.Indice)
                    Else
                        dis.AggiungiTesto(pt4.Traslato(0, 5.0), " - - ", 0.0, New Allineamento(0, 1), , , s7.Indice)
                    End If
                End If

            Else

                ' Without a check result the value is shown in gray, with " ( - )" appended for
                ' wall types a_ca and a_fusmur_fonca in place of a ratio.
                If (cveri = RisultatoVerificaMuro.Nessuno) Then
                    Dim sss1 As String
                    sss1 = Math.Round(RIS_sol_fnd_Tens_AF_val(k, ccas) * 10.0, 3).ToString
                    If (ESG1_tipo = Tipo_Muro.a_ca) Or (ESG1_tipo = Tipo_Muro.a_fusmur_fonca) Then
                        sss1 = sss1 + " ( - )"
                    End If
                    ' Positive values are labelled 5 units above the bar tip, zero or negative
                    ' ones 5 units below.
                    If RIS_sol_fnd_Tens_AF_val(k, ccas) > 0.0 Then
                        dis.AggiungiTesto(pt4.Traslato(0, 5.0), sss1, 0.0, New Allineamento(0, 1), , , s7b.Indice)
                    Else
                        dis.AggiungiTesto(pt4.Traslato(0, -5.0), sss1, 0.0, New Allineamento(0, -1), , , s7b.Indice)
                    End If

                Else
                    Dim sss1 As String
                    sss1 = Math.Round(RIS_sol_fnd_Tens_AF_val(k, ccas) * 10.0, 3).ToString
                    ' Only a_ca walls show the clamped ratio in brackets, rounded to one decimal.
                    If ESG1_tipo = Tipo_Muro.a_ca Then
                        sss1 = sss1 + " (" + Math.Round(tera, 1).ToString + ")"
                    End If
                    ' A ratio of at least 1 gives a green label and anything lower a red one, so a
                    ' ratio of 0.8 turns the label red.
                    If (tera >= 1.0) Then
                        If RIS_sol_fnd_Tens_AF_val(k, ccas) > 0.0 Then
                            dis.AggiungiTesto(pt4.Traslato(0, 5.0), sss1, 0.0, New Allineamento(0, 1), , , s7.Indice)
                        Else
                            dis.AggiungiTesto(pt4.Traslato(0, -5.0), sss1, 0.0, New Allineamento(0, -1), , , s7.Indice)
                        End If
                    Else
                        If RIS_sol_fnd_Tens_AF_val(k, ccas) > 0.0 Then
                            dis.AggiungiTesto(pt4.Traslato(0, 5.0), sss1, 0.0, New Allineamento(0, 1), , , trSfondi.Indice)
                        Else
                            dis.AggiungiTesto(pt4.Traslato(0, -5.0), sss1, 0.0, New Allineamento(0, -1), , , trSfondi.Indice)
                        End If

                    End If


                End If
            End If
        Next
        ' Both polygons share the orange outline; poli1 gets the s1 fill and poli2 the s1b
        ' hatching.
        dis.AggiungiPoligono(poli1, "", Color.FromArgb(255, 255, 180, 20), s4b.Indice, s1.Indice)
        dis.AggiungiPoligono(poli2, "", Color.FromArgb(255, 255, 180, 20), s4b.Indice, s1b.Indice)


        pt0 = New G2dPunto(RIS_quo_fnd(0), Yb + (0.5 * (smax + smin) - smin) * val_max)
        ' All three branches draw the same rotated title box at the frame's left edge, spanning
        ' the frame height, plus a ringed marker 15 units left of the frame. Only the inner disc
        ' colour differs: green when the check passed, red when it failed, light gray with no
        ' result.
        Select Case cveri
            Case RisultatoVerificaMuro.Superata
                dis.AggiungiCasellaTesto(pt1, pt2.y - pt1.y, 30.0, lin_txt_("- Fessure -" + vbCrLf + " [mm](fs)", "- Crack width -" + vbCrLf + " [mm](fs)", "- Ouverture fissure -" + vbCrLf + " [mm](cs)", lc), PI / 2, New Allineamento(0, 0), MCAdattamento.Libero, MarginiRett.Uguali(2.0), , , s8.Indice)
                dis.AggiungiCerchio(pt1.Traslato(-15, 10), 8.0)
                dis.AggiungiCerchio(pt1.Traslato(-15, 10), 7.0, , System.Drawing.Color.LightGreen)


            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCasellaTesto(pt1, pt2.y - pt1.y, 30.0, lin_txt_("- Fessure -" + vbCrLf + " [mm](fs)", "- Crack width -" + vbCrLf + " [mm](fs)", "- Ouverture fissure -" + vbCrLf + " [mm](cs)", lc), PI / 2, New Allineamento(0, 0), MCAdattamento.Libero, MarginiRett.Uguali(2.0), , , s8.Indice)
                dis.AggiungiCerchio(pt1.Traslato(-15, 10), 8.0)
                dis.AggiungiCerchio(pt1.Traslato(-15, 10), 7.0, , System.Drawing.Color.Red)


            Case Else
                dis.AggiungiCasellaTesto(pt1, pt2.y - pt1.y, 30.0, lin_txt_("- Fessure -" + vbCrLf + " [mm](fs)", "- Crack width -" + vbCrLf + " [mm](fs)", "- Ouverture fissure -" + vbCrLf + " [mm](cs)", lc), PI / 2, New Allineamento(0, 0), MCAdattamento.Libero, MarginiRett.Uguali(2.0), , , s8.Indice)
                dis.AggiungiCerchio(pt1.Traslato(-15, 10), 8.0)
                dis.AggiungiCerchio(pt1.Traslato(-15, 10), 7.0, , System.Drawing.Color.LightGray)


        End Select

    End Sub

End Module
