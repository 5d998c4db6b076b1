' Draws the foundation shear safety-factor diagram for one load case into a CAD drawing. It draws
' a framed band in which each foundation station gets a vertical bar from a reference baseline to
' its value, plus a filled area joining the bar tips, a value label per station and a rotated
' caption with a coloured pass/fail marker. Station positions come from RIS_quo_fnd, values from
' RIS_sol_fnd_S_Tag_fs, and the overall outcome and value range from RisultatiPerCaso. The stretch
' between foundation nodes FEM_pFsx0 and FEM_pFdx0, widened by D2 and D1, is drawn hatched and
' gets no numbers. The order of work is: styles, then scale and baseline, then the station loop,
' then the two area polygons, then the caption.
Imports MideVan
Imports MideVan.Cad
Imports MideVan.G2d
Imports MideVan.Geo
Imports System.Drawing

Partial Module Disegni

    ''' <summary>
    ''' Dxp shifts every x coordinate of the diagram, Yp is the top of the plotting band, lc picks
    ''' the caption language through lin_txt_, and rel switches every value-label height from
    ''' ParDouble(17) to ParDouble(18).
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_Tag_FS(ByVal dis As MideVan.ICadDisegno, ByVal ccas%, ByVal Dxp#, ByVal Yp#, ByVal lc$, Optional ByVal rel As Boolean = False)
        Dim pt0 As New G2dPunto
        Dim stileR As CadStileRetino
        Dim stileR_lim_riduz As CadStileRetino
        Dim stileT_sopra_alta As CadStileTesto
        Dim stileD As CadStileTratto
        Dim rr As RisultatoVerificaMuro

        Dim rappr#

        Dim P1 As G2dPunto
        Dim P2 As G2dPunto
        Dim P_tg As G2dPunto

        Dim pl_risp As G2dPoligono
        Dim pl_risp_rid As G2dPoligono

        Dim fact_t#

        Dim RspR As Double
        Dim RspS As Double

        Dim R1 As Double
        Dim R2 As Double

        'da mensola torre a paratia
        Dim D1 As Double
        Dim D2 As Double

        Dim c1 As System.Drawing.Color
        Dim c0 As System.Drawing.Color
        ' c0 colours both the response area and the caption background, so changing global colour
        ' 23 restyles the whole diagram.
        c0 = g_dp.ParGlo(0).ParColor(23)
        c1 = g_dp.ParGlo(0).ParColor(24)

        stileR = dis.Stili.AggiungiStileRetino(False)
        stileR.UsaRiempimento = True
        ' With tmp_dis_grad the area fades horizontally from full c0 to one tenth opacity;
        ' otherwise it is a flat c0 at half opacity.
        If Not (tmp_dis_grad) Then
            stileR.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            stileR.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(c0, 0.5)
        Else
            stileR.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradLineare
            stileR.Riempimento.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(c0, 1.0)
            stileR.Riempimento.GradLinColore1 = MideVan.Col.MoltiplicaAlpha(c0, 0.1)
            stileR.Riempimento.GradLinAngolo = 0

        End If
        Dim stileR_lim_rid As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        stileR_lim_rid.UsaRiempimento = True
        stileR_lim_rid.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Motivo
        stileR_lim_rid.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.MotivoSfondo
        stileR_lim_rid.Riempimento.MotivoStile = MideVan.CadDatiTinta.StileMotivo.ObliquoCrociato
        stileR_lim_rid.Riempimento.MotivoColore = Drawing.Color.LightGray
        stileR_lim_rid.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.5)


        If (rel) Then
            stileT_sopra_alta = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stileT_sopra_alta = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If


        stileT_sopra_alta.UsaSfondo = True
        stileT_sopra_alta.UsaBordo = True
        stileT_sopra_alta.TrattoBordo.Spessore = 0.01
        stileT_sopra_alta.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        stileT_sopra_alta.RiempimentoBordo.Colore = Color.Black
        stileT_sopra_alta.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        ' This pinkish label style marks stations whose value is below 1; the green style below
        ' marks values of 1 or more.
        stileT_sopra_alta.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)

        Dim stileT_fs As CadStileTesto = dis.Stili.AggiungiStileTesto(1.0, "Arial", True)
        stileT_fs.UsaSfondo = True
        stileT_fs.UsaBordo = True
        stileT_fs.TrattoBordo.Spessore = 0.01
        stileT_fs.RiempimentoBordo.Colore = Color.Black
        If Not tmp_dis_grad Then
            stileT_fs.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
            stileT_fs.RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(c0, 0.5)
        Else
            stileT_fs.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.GradLineare
            stileT_fs.RiempimentoSfondo.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(c0, 1.0)
            stileT_fs.RiempimentoSfondo.GradLinColore1 = Color.White
            stileT_fs.RiempimentoSfondo.GradLinAngolo = 0

        End If


        Dim stileT_fs_ok As New CadStileTesto
        If (rel) Then
            stileT_fs_ok = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stileT_fs_ok = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If

        stileT_fs_ok.UsaSfondo = True
        stileT_fs_ok.UsaBordo = True
        stileT_fs_ok.TrattoBordo.Spessore = 0.01
        stileT_fs_ok.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        stileT_fs_ok.RiempimentoBordo.Colore = Color.Black
        stileT_fs_ok.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        stileT_fs_ok.RiempimentoSfondo.Colore = Color.LightGreen


        ' Grey labels are used whenever the case has no verification outcome (Nessuno), whatever
        ' the value.
        Dim stileT_val_inc As New CadStileTesto

        If (rel) Then
            stileT_val_inc = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stileT_val_inc = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If

        stileT_val_inc.UsaSfondo = True
        stileT_val_inc.UsaBordo = True
        stileT_val_inc.TrattoBordo.Spessore = 0.01
        stileT_val_inc.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        stileT_val_inc.RiempimentoBordo.Colore = Color.Black
        stileT_val_inc.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        stileT_val_inc.RiempimentoSfondo.Colore = Color.LightGray


        stileD = dis.Stili.AggiungiStileTratto(0.01, True)
        stileD.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        stileD.Riempimento.Colore = Color.DarkGray
        stileD.UsaRiempimento = True

        rr = RisultatiPerCaso(TipoVerificaMuro.FondTaglio, ccas, -1, R2, R1) '- 1 migliora risolve il bug sulla findond che slitta il caso
        rappr = 1.0

        ' rappr maps one unit of safety factor to drawing height, so the range R2..R1 fills
        ' exactly opz_larg_grafici; with R1=3, R2=0.5 and a width of 50 it is 20. If R1 does not
        ' exceed R2 it stays 1.
        If R1 - R2 > 0 Then
            rappr = opz_larg_grafici / (R1 - R2)
        End If
        Dim Dy1# 'altezza poligono di base

        ' Dy1 is where value R2 is drawn and Dy1+opz_larg_grafici is where R1 is drawn, so the
        ' band lies just below Yp.
        Dy1 = (Yp) - opz_larg_grafici

        pl_risp = New G2dPoligono
        pl_risp_rid = New G2dPoligono
        fact_t = 1.0

        ' The baseline sits at factor 1 when the range straddles 1, otherwise at the range end
        ' nearest to 1: with R1=3 and R2=1.5 it is at 1.5 (band bottom), and with R1=0.8 and
        ' R2=0.2 it is at 0.8 (band top).
        If R1 > 1 And R2 > 1 Then
            fact_t = R2
        ElseIf R1 < 1 And R2 < 1 Then
            fact_t = R1
        End If

        stileR_lim_riduz = dis.Stili.AggiungiStileRetino(False)
        stileR_lim_riduz.UsaRiempimento = True
        stileR_lim_riduz.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Solido
        stileR_lim_riduz.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        'rettangolo limite
        P1 = New G2dPunto(RIS_quo_fnd(0) - 10 + Dxp, Dy1 - opz_dist_grafici * 0.5)
        ' The frame reaches 10 units past the first and last station and half the chart spacing
        ' above and below the band; P1 and P2 are reused later to place the caption.
        P2 = New G2dPunto(RIS_quo_fnd(RIS_num_fnd - 1) + 10 + Dxp, Dy1 + opz_larg_grafici + opz_dist_grafici * 0.5)

        Dim pl_lim As New G2dPoligono(5)
        pl_lim.Vertice(0) = P1
        pl_lim.Vertice(1) = New G2dPunto(P2.x, P1.y)
        pl_lim.Vertice(2) = P2
        pl_lim.Vertice(3) = New G2dPunto(P1.x, P2.y)
        pl_lim.Vertice(4) = pl_lim.Vertice(0)

        dis.AggiungiPoligono(pl_lim, "", Color.Red, stileD.Indice, stileR_lim_riduz.Indice)


        D1 = 0.0
        D2 = 0.0
        ' D1 and D2 widen the hatched zone to the right and left by the bracket dimensions, but
        ' only for masonry walls outside the FEM_temp_vertag_tamu mode and only for bracket types
        ' 0 and 1; otherwise the zone is exactly between the two nodes.
        If ESG1_tipo = Tipo_Muro.a_muratura And Not FEM_temp_vertag_tamu Then
            If ESG1_mensF_tipo = 0 Then

                D1 = ESG1_mensF_0_c
                D2 = ESG1_mensF_0_c

            ElseIf ESG1_mensF_tipo = 1 Then
                D1 = ESG1_mensF_1_c
                D2 = ESG1_mensF_1_e
            End If
        End If


        For i As Integer = 0 To RIS_num_fnd - 1
            ' P_tg is the foot of the bar at the baseline height computed from fact_t.
            P_tg = New MideVan.G2dPunto(RIS_quo_fnd(i) + Dxp, Dy1 + (fact_t - R2) * rappr)


            'Taglio resistente rosso
            RspR = RIS_sol_fnd_S_Tag_fs(i, ccas)
            ' Stations strictly inside the zone show min(R2,R1) instead of their own value, which
            ' flattens the curve there; stations exactly on a zone edge keep their computed value.
            If RIS_quo_fnd(i) > f2d.fem_nod(FEM_pFsx0, 0) - D2 And RIS_quo_fnd(i) < f2d.fem_nod(FEM_pFdx0, 0) + D1 Then
                RspR = Math.Min(R2, R1)
            End If


            RspS = 0.0
            ' The value is clamped to ±100 before plotting and labelling, so 250 is drawn and
            ' printed as 100.
            If (RspR > 100.0) Then RspS = 100.0 Else If (RspR < -100.0) Then RspS = -100.0 Else RspS = RspR


            ' The tip height is measured from R2: with R2=0.5, rappr=20 and RspS=2, the tip lies
            ' 30 units above Dy1.
            pt0 = New G2dPunto(RIS_quo_fnd(i) + Dxp, Dy1 + (RspS - R2) * rappr)

            ' Starting and ending pl_risp on the baseline closes the area under the tips, so the
            ' fill runs down to the baseline instead of cutting straight across.
            If i = 0 Then pl_risp.Aggiungi(P_tg)


            ' The hatched polygon opens and closes on the baseline only at a station whose x
            ' equals a zone edge exactly; between them it collects the inner tips in loop order.
            If (pt0.x = f2d.fem_nod(FEM_pFsx0, 0) - D2 + Dxp) Then
                pl_risp_rid.Aggiungi(P_tg)
                pl_risp_rid.Aggiungi(pt0)

            ElseIf (pt0.x > f2d.fem_nod(FEM_pFsx0, 0) - D2 + Dxp And pt0.x < f2d.fem_nod(FEM_pFdx0, 0) + D1 + Dxp) Then

                pl_risp_rid.Aggiungi(pt0)

            ElseIf (pt0.x = f2d.fem_nod(FEM_pFdx0, 0) + D1 + Dxp) Then
                pl_risp_rid.Aggiungi(pt0)
                pl_risp_rid.Aggiungi(P_tg)


            End If

            pl_risp.Aggiungi(pt0)

            If (i = RIS_num_fnd - 1) Then pl_risp.Aggiungi(P_tg)

            'rettangoli della risposta in tensione
            dis.AggiungiSegmento(P_tg, pt0, "", Color.FromArgb(255, 255, 180, 20), stileD.Indice)

            'numeri su gradino
            If RIS_quo_fnd(i) > f2d.fem_nod(FEM_pFsx0, 0) - D2 And RIS_quo_fnd(i) < f2d.fem_nod(FEM_pFdx0, 0) + D1 Then
                ' Inside the zone only interior stations are labelled, and the label is " - - "
                ' rather than a number; the first and last stations stay unlabelled there.
                If i > 0 And i < RIS_num_fnd - 1 Then

                    If rr = RisultatoVerificaMuro.Nessuno Then
                        dis.AggiungiTesto(pt0.Traslato(0, 5), " - - ", 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Basso), "", Color.Black, stileT_val_inc.Indice)
                    Else
                        dis.AggiungiTesto(pt0.Traslato(0, 5), " - - ", 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Basso), "", Color.Black, stileT_fs_ok.Indice)
                    End If

                End If

            Else
                If rr = RisultatoVerificaMuro.Nessuno Then
                    ' Labels show the clamped value rounded to one decimal, 5 units above the tip.
                    dis.AggiungiTesto(pt0.Traslato(0, 5), System.Math.Round(RspS, 1).ToString, 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Basso), "", Color.Black, stileT_val_inc.Indice)
                Else
                    If RspS >= 1 Then
                        dis.AggiungiTesto(pt0.Traslato(0, 5), System.Math.Round(RspS, 1).ToString, 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Basso), "", Color.Black, stileT_fs_ok.Indice)
                    Else
                        dis.AggiungiTesto(pt0.Traslato(0, 5), System.Math.Round(RspS, 1).ToString, 0.0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Basso), "", Color.Black, stileT_sopra_alta.Indice)
                    End If

                End If
            End If

        Next

        ' The full area is added before the hatched one, so the hatch is drawn over the plain fill
        ' for the zone.
        dis.AggiungiPoligono(pl_risp, "", Color.FromArgb(255, 255, 180, 20), stileD.Indice, stileR.Indice)
        dis.AggiungiPoligono(pl_risp_rid, "", Color.FromArgb(255, 255, 180, 20), stileD.Indice, stileR_lim_rid.Indice)


        P_tg = New MideVan.G2dPunto(RIS_quo_fnd(0), Dy1 + (0.5 * (R1 + R2) - R2) * rappr)

        ' The caption is rotated 90 degrees and fills the frame height against its left edge; its
        ' text and the marker colour follow rr: green when passed, red when failed, grey when
        ' there is no outcome.
        Select Case rr
            Case RisultatoVerificaMuro.Superata

                dis.AggiungiCasellaTesto(P1, P2.y - P1.y, 30, lin_txt_("- FS - [taglio]" & vbCrLf & "Verificato", "- SF - [shear]" & vbCrLf & "Satisfactory", "- CS - [ef.tranchant]" & vbCrLf & "Vérifié", lc), Math.PI / 2, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Alto), MCAdattamento.Riduci, MarginiRett.Uguali(2), "", Color.Black, stileT_fs.Indice)
                ' The marker is a black disc of radius 8 with a coloured disc of radius 7 on top,
                ' which leaves a 1-unit black ring, placed 15 units left of and 10 above the frame
                ' corner.
                dis.AggiungiCerchio(P1.Traslato(-15, 10), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(P1.Traslato(-15, 10), 7, "", Color.LightGreen, 0, 0)

            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCasellaTesto(P1, P2.y - P1.y, 30, lin_txt_("- FS - [taglio]" & vbCrLf & "NON Verificato", "- SF - [shear]" & vbCrLf & "Failure", "- CS - [ef.tranchant]" & vbCrLf & "PAS Vérifié", lc), Math.PI / 2, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Alto), MCAdattamento.Riduci, MarginiRett.Uguali(2), "", Color.Black, stileT_fs.Indice)
                dis.AggiungiCerchio(P1.Traslato(-15, 10), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(P1.Traslato(-15, 10), 7, "", Color.Red, 0, 0)
            Case Else
                dis.AggiungiCasellaTesto(P1, P2.y - P1.y, 30, lin_txt_("- FS - [taglio]" & vbCrLf & "- - -", "- SF - [shear]" & vbCrLf & "- - -", "- CS - [ef.tranchant]" & vbCrLf & "- - -", lc), Math.PI / 2, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Alto), MCAdattamento.Riduci, MarginiRett.Uguali(2), "", Color.Black, stileT_fs.Indice)
                dis.AggiungiCerchio(P1.Traslato(-15, 10), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(P1.Traslato(-15, 10), 7, "", Color.LightGray, 0, 0)

        End Select

    End Sub

End Module
