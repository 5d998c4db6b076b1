' Draws the steel stress diagram along the foundation for one load case into a CAD drawing. It
' draws one vertical bar per foundation node, a filled outline under the values, a hatched region
' over the nodes lying between two FEM nodes, a value label per node, and a rotated caption box
' with a coloured disc showing the verification outcome. Stresses come from module-level result
' arrays indexed by node and load case, and the outcome comes from RisultatiPerCaso, so these
' results must already be computed. The diagram fills a band of height opz_larg_grafici whose top
' edge is at Yp, shifted horizontally by Dxp.
Imports System.Drawing
Imports System.Math
Imports MideVan
Imports MideVan.Cad

Partial Module Disegni

    ''' <summary>
    ''' Draws the diagram for load case ccas, offset horizontally by Dxp with the band ending at Yp;
    ''' lc picks the caption language and rel picks which of two global text-size parameters the
    ''' labels use. RIS_num_fnd must be at least 1, because node 0 is read without a check.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_tens_Acc(ByVal dis As MideVan.ICadDisegno, _
                                                  ByVal ccas As Integer, _
                                                  ByVal Dxp As Double, _
                                                  ByVal Yp As Double, _
                                                  ByVal lc As String, _
                                                  Optional ByVal rel As Boolean = False)

        Dim ris_ver As RisultatoVerificaMuro

        Dim rTmin0 As Double
        Dim rTmax0 As Double

        ' c1 fills both the diagram and the caption box background, and c2 becomes the caption box
        ' border colour.
        Dim c1 As Color = g_dp.ParGlo(0).ParColor(25)
        Dim c2 As Color = g_dp.ParGlo(0).ParColor(26)

        Dim quo_yf As Double

        Dim ris_tens_grad As Double
        Dim ris_tens_acc As Double

        Dim s_ris As G2dPunto
        Dim e_ris As G2dPunto

        Dim s_dia As G2dPunto
        Dim e_dia As G2dPunto

        Dim ris_vmax As G2dPunto

        Dim dis_poli_retino As G2dPoligono
        Dim dis_poli_retino_interno As G2dPoligono

        Dim dis_trat_indi As Double

        Dim t_ris As String
        Dim t_ris_fs As String
        Dim scal_y As Double

        Const day0 As Double = 5.0

        Dim i1 = New G2dPunto

        'aggiunto 20081128
        Dim poli_retino As G2dPoligono
        Dim ris_tens_acc_min As Double

        '           calcolo alcune variabili 

        Dim dis_retino_dia As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        dis_retino_dia.UsaRiempimento = True
        ' tmp_dis_grad switches the diagram fill between a half-transparent solid c1 and a
        ' horizontal gradient fading c1 from opaque to 10% alpha.
        If Not tmp_dis_grad Then
            dis_retino_dia.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore
            dis_retino_dia.Riempimento.Colore = Col.MoltiplicaAlpha(c1, 0.5)
        Else
            dis_retino_dia.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            dis_retino_dia.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(c1, 1)
            dis_retino_dia.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(c1, 0.1)
            dis_retino_dia.Riempimento.GradLinAngolo = 0
        End If

        Dim dis_retino_fond As CadStileRetino
        Dim dis_retino_int As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        dis_retino_int.UsaRiempimento = True
        ' Only the last Tipo assignment takes effect, so the inner region is filled with the light
        ' gray diagonal pattern.
        dis_retino_int.Riempimento.Tipo = CadDatiTinta.TipoRetino.Immagine
        dis_retino_int.Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
        dis_retino_int.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Diagonale
        dis_retino_int.Riempimento.MotivoColore = Color.LightGray
        dis_retino_int.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.5)

        Dim dis_trat_mur As CadStileTratto

        Dim dis_font_sup As CadStileTesto
        ' The same ParDouble(18)/ParDouble(17) choice is repeated for all three label styles, so
        ' every node label shares one size.
        If rel Then
            dis_font_sup = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            dis_font_sup = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        ' Label style for a verified stress: black border on light green. The two styles below are
        ' the red-bordered pink one for stresses that do not verify and the gray one for plain
        ' values.
        dis_font_sup.UsaSfondo = True
        dis_font_sup.UsaBordo = True
        dis_font_sup.TrattoBordo.Spessore = 0.01
        dis_font_sup.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
        dis_font_sup.RiempimentoBordo.Colore = Color.Black
        dis_font_sup.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Colore
        dis_font_sup.RiempimentoSfondo.Colore = Color.LightGreen

        Dim dis_font_casella As CadStileTesto
        Dim dis_font_nonsup As CadStileTesto
        If rel Then
            dis_font_nonsup = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            dis_font_nonsup = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        dis_font_nonsup.UsaSfondo = True
        dis_font_nonsup.UsaBordo = True
        dis_font_nonsup.TrattoBordo.Spessore = 0.01
        dis_font_nonsup.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
        dis_font_nonsup.RiempimentoBordo.Colore = Color.Red
        dis_font_nonsup.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Colore
        dis_font_nonsup.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)

        Dim dis_font_mon_txt As CadStileTesto = New CadStileTesto
        If rel Then
            dis_font_mon_txt = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            dis_font_mon_txt = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        dis_font_mon_txt.UsaSfondo = True
        dis_font_mon_txt.UsaBordo = True
        dis_font_mon_txt.TrattoBordo.Spessore = 0.01
        dis_font_mon_txt.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
        dis_font_mon_txt.RiempimentoBordo.Colore = Color.Black
        dis_font_mon_txt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Colore
        dis_font_mon_txt.RiempimentoSfondo.Colore = Color.LightGray

        dis_font_casella = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        dis_font_casella.UsaSfondo = True
        dis_font_casella.UsaBordo = True
        dis_font_casella.TrattoBordo.Spessore = 0.01
        dis_font_casella.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
        dis_font_casella.RiempimentoBordo.Colore = Color.Black
        ' The c2 assignment overrides Black, so the caption border is drawn in c2.
        dis_font_casella.RiempimentoBordo.Colore = c2
        If Not tmp_dis_grad Then
            dis_font_casella.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Colore
            dis_font_casella.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(c1, 0.5)
        Else
            dis_font_casella.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            dis_font_casella.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(c1, 1)
            dis_font_casella.RiempimentoSfondo.GradLinColore1 = Color.White
            dis_font_casella.RiempimentoSfondo.GradLinAngolo = 90
        End If

        dis_trat_mur = dis.Stili.AggiungiStileTratto(0.01, True)
        dis_trat_mur.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore
        dis_trat_mur.Riempimento.Colore = Color.IndianRed
        dis_trat_mur.UsaRiempimento = True

        ' Gets the verification outcome for this case. ris_tens_acc_min and ris_tens_acc are read
        ' later only after being passed here, and their smaller value replaces the node factor
        ' inside the zone.
        ris_ver = RisultatiPerCaso(TipoVerificaMuro.FondTensioneLimAcciaio, ccas, -1, ris_tens_acc_min, ris_tens_acc)

        ' Largest stress over all nodes, capped at 10000. Without the cap, one huge value would
        ' squeeze every other bar to nothing.
        rTmax0 = RIS_sol_fnd_TensAccMax(0, ccas)
        For i As Integer = 1 To RIS_num_fnd - 1
            rTmax0 = Max(rTmax0, RIS_sol_fnd_TensAccMax(i, ccas))
        Next
        rTmax0 = Min(rTmax0, 10000)

        ' Smallest stress over all nodes, floored at -10000. The loop below applies the same
        ' limits to each value, so every bar stays inside the band.
        rTmin0 = RIS_sol_fnd_TensAccMax(0, ccas)
        For i As Integer = 1 To RIS_num_fnd - 1
            rTmin0 = Min(rTmin0, RIS_sol_fnd_TensAccMax(i, ccas))
        Next
        rTmin0 = Max(rTmin0, -10000)

        scal_y = 1.0

        ' Scales the stress range to the band height. Example: min -20, max 30 and
        ' opz_larg_grafici 50 give scal_y 1, so -20 maps to quo_yf and 30 to quo_yf+50 = Yp. When
        ' all values are equal the range is 0 and the scale stays 1 to avoid dividing by zero.
        If rTmax0 - rTmin0 > 0 Then
            scal_y = opz_larg_grafici / (rTmax0 - rTmin0)
        End If

        ' quo_yf is the bottom of the band, and a stress v is drawn at quo_yf + (v - rTmin0) *
        ' scal_y.
        quo_yf = Yp - opz_larg_grafici

        dis_poli_retino = New G2dPoligono
        dis_poli_retino_interno = New G2dPoligono

        ris_tens_grad = 0
        ' Chooses the stress the bars start from. If every value is positive they start at the
        ' minimum (the band bottom), if every value is negative they start at the maximum (the
        ' band top), and otherwise they start at zero. Example: values 10..60 put every bar's base
        ' on quo_yf.
        If rTmax0 > 0 AndAlso rTmin0 > 0 Then
            ris_tens_grad = rTmin0
        ElseIf rTmax0 < 0 AndAlso rTmin0 < 0 Then
            ris_tens_grad = rTmax0
        End If

        dis_retino_fond = dis.Stili.AggiungiStileRetino(False)
        dis_retino_fond.UsaRiempimento = True
        dis_retino_fond.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore
        dis_retino_fond.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        ' Background rectangle spanning the first to the last node with 10 units of margin each
        ' side, and half of opz_dist_grafici above and below the band; the caption box also reuses
        ' these corners.
        s_ris = New G2dPunto(RIS_quo_fnd(0) - 10 + Dxp, quo_yf - opz_dist_grafici * 0.5)
        e_ris = New G2dPunto(RIS_quo_fnd((RIS_num_fnd - 1)) + 10 + Dxp, quo_yf + opz_larg_grafici + opz_dist_grafici * 0.5)

        ' Five vertices, with the last repeating the first so the outline is closed.
        poli_retino = New G2dPoligono(5)
        poli_retino.Vertice(0) = s_ris
        poli_retino.Vertice(1) = New G2dPunto(e_ris.X, s_ris.Y)
        poli_retino.Vertice(2) = e_ris
        poli_retino.Vertice(3) = New G2dPunto(s_ris.X, e_ris.Y)
        poli_retino.Vertice(4) = poli_retino.Vertice(0)

        dis.AggiungiPoligono(poli_retino, "", Color.Red, dis_trat_mur.Indice, dis_retino_fond.Indice)

        Dim dxfs As Double
        Dim dxfd As Double

        dxfd = 0
        dxfs = 0
        ' Only for masonry walls, the zone edges are pushed outward by footing widths: the same
        ' value on both sides for type 0, and separate left and right values for type 1. Other
        ' wall types use the bare FEM node positions.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            If ESG1_mensF_tipo = 0 Then
                dxfd = ESG1_mensF_0_c
                dxfs = ESG1_mensF_0_c
            ElseIf ESG1_mensF_tipo = 1 Then
                dxfd = ESG1_mensF_1_c
                dxfs = ESG1_mensF_1_e
            End If
        End If

        Dim rTx As Double
        Dim rTfs As Double

        For i As Integer = 0 To RIS_num_fnd - 1
            rTx = RIS_sol_fnd_TensAccMax(i, ccas)
            ' Clamped with the same limits as rTmin0/rTmax0, so the scaled bar end never leaves
            ' the band. The printed label below still shows the unclamped value.
            rTx = Min(rTx, 10000)
            rTx = Max(rTx, -10000)
            s_dia = New G2dPunto(RIS_quo_fnd(i) + Dxp, quo_yf + (ris_tens_grad - rTmin0) * scal_y)
            e_dia = New G2dPunto(RIS_quo_fnd(i) + Dxp, quo_yf + (rTx - rTmin0) * scal_y)

            rTfs = RIS_sol_fnd_TensAcc_fs(i, ccas)
            ' Strictly inside the zone between the two FEM nodes, the node factor is replaced by
            ' the case-wide value from RisultatiPerCaso.
            If (RIS_quo_fnd(i) > f2d.fem_nod(FEM_pFsx0, 0) - dxfs) And (RIS_quo_fnd(i) < f2d.fem_nod(FEM_pFdx0, 0) + dxfd) Then
                rTfs = Min(ris_tens_acc_min, ris_tens_acc)
            End If

            dis_trat_indi = 0

            ' The factor is limited to ±100 before it is printed and compared with 1.
            If rTfs > 100 Then
                rTfs = 100
            ElseIf rTfs < -100 Then
                rTfs = -100
            End If

            ' The outline starts on the baseline under the first node, runs through every bar end,
            ' and closes on the baseline under the last node, enclosing the area between the curve
            ' and the baseline.
            If i = 0 Then
                dis_poli_retino.Aggiungi(s_dia)
            End If

            ' Builds the hatched inner polygon. Baseline corners are added only when a node's x
            ' equals a zone edge exactly (left edge baseline first, right edge baseline last), and
            ' nodes strictly between the edges contribute only their bar ends.
            If e_dia.X = f2d.fem_nod(FEM_pFsx0, 0) - dxfs + Dxp Then
                dis_poli_retino_interno.Aggiungi(s_dia)
                dis_poli_retino_interno.Aggiungi(e_dia)

            ElseIf e_dia.X > f2d.fem_nod(FEM_pFsx0, 0) - dxfs + Dxp And e_dia.X < f2d.fem_nod(FEM_pFdx0, 0) + dxfd + Dxp Then
                dis_poli_retino_interno.Aggiungi(e_dia)

            ElseIf e_dia.X = f2d.fem_nod(FEM_pFdx0, 0) + dxfd + Dxp Then
                dis_poli_retino_interno.Aggiungi(e_dia)
                dis_poli_retino_interno.Aggiungi(s_dia)

            End If

            dis_poli_retino.Aggiungi(e_dia)

            If i = RIS_num_fnd - 1 Then
                dis_poli_retino.Aggiungi(s_dia)
            End If

            ' Each bar runs from the baseline to the clamped value, in the same orange used for
            ' both polygon borders.
            dis.AggiungiSegmento(s_dia, e_dia, "", Color.FromArgb(255, 255, 180, 20), dis_trat_mur.Indice)

            ' Nodes inside the zone get only a " - - " placeholder, and the first and last nodes
            ' get none. The placeholder is gray when the case has no outcome and green otherwise.
            If (RIS_quo_fnd(i) > f2d.fem_nod(FEM_pFsx0, 0) - dxfs) And (RIS_quo_fnd(i) < f2d.fem_nod(FEM_pFdx0, 0) + dxfd) Then
                If ((i > 0) And (i < RIS_num_fnd - 1)) Then
                    If (ris_ver = RisultatoVerificaMuro.Nessuno) Then
                        dis.AggiungiTesto(e_dia.Traslato(0, 5), " - - ", 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", Color.Black, dis_font_mon_txt.Indice)
                    Else
                        dis.AggiungiTesto(e_dia.Traslato(0, 5), " - - ", 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", Color.Black, dis_font_sup.Indice)
                    End If
                End If

            Else

                ' With no verification outcome the plain value is shown, with " ( - )" added for
                ' reinforced concrete and mixed wall types, in the gray style.
                If ris_ver = RisultatoVerificaMuro.Nessuno Then
                    t_ris = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_TensAccMax(i, ccas), UMisConvenzioni.Tipologia.Sforzo, UMis.OpzTesto.Predefinito.OpzioniNumero)
                    If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                        t_ris = t_ris & " ( - )"
                    End If
                    ' Positive values are labelled day0 units above the bar end and the rest day0
                    ' units below, so the text sits outside the bar.
                    If RIS_sol_fnd_TensAccMax(i, ccas) > 0 Then
                        dis.AggiungiTesto(e_dia.Traslato(0, day0), t_ris, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", Color.Black, dis_font_mon_txt.Indice)
                    Else
                        dis.AggiungiTesto(e_dia.Traslato(0, -day0), t_ris, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto), "", Color.Black, dis_font_mon_txt.Indice)
                    End If
                Else
                    ' With an outcome, reinforced concrete walls also show the clamped factor
                    ' rounded to one decimal in brackets.
                    t_ris_fs = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_TensAccMax(i, ccas), UMisConvenzioni.Tipologia.Sforzo, UMis.OpzTesto.Predefinito.OpzioniNumero)
                    If ESG1_tipo = Tipo_Muro.a_ca Then
                        t_ris_fs = t_ris_fs & " (" & Round(rTfs, 1).ToString & ")"
                    End If
                    ' A factor of at least 1 gets the green style and anything smaller the red
                    ' one. Example: 1.37 prints "(1.4)" in green, while 0.84 prints "(0.8)" in
                    ' red.
                    If rTfs >= 1.0 Then
                        If RIS_sol_fnd_TensAccMax(i, ccas) > 0 Then
                            dis.AggiungiTesto(e_dia.Traslato(0, day0), t_ris_fs, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", Color.Black, dis_font_sup.Indice)
                        Else
                            dis.AggiungiTesto(e_dia.Traslato(0, -day0), t_ris_fs, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto), "", Color.Black, dis_font_sup.Indice)
                        End If
                    Else
                        If RIS_sol_fnd_TensAccMax(i, ccas) > 0 Then
                            dis.AggiungiTesto(e_dia.Traslato(0, day0), t_ris_fs, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", Color.Black, dis_font_nonsup.Indice)
                        Else
                            dis.AggiungiTesto(e_dia.Traslato(0, -day0), t_ris_fs, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto), "", Color.Black, dis_font_nonsup.Indice)
                        End If
                    End If
                End If
            End If
        Next

        ' The polygons are added after the loop, once all their vertices are collected; the filled
        ' outline goes in before the hatched inner region.
        dis.AggiungiPoligono(dis_poli_retino, "", Color.FromArgb(255, 255, 180, 20), dis_trat_mur.Indice, dis_retino_dia.Indice)
        dis.AggiungiPoligono(dis_poli_retino_interno, "", Color.FromArgb(255, 255, 180, 20), dis_trat_mur.Indice, dis_retino_int.Indice)


        ' simbolo di verifica 
        ris_vmax = New G2dPunto(RIS_quo_fnd(0), quo_yf + (0.5 * (rTmax0 + rTmin0) - rTmin0) * scal_y)

        Dim strSMay As String
        Dim strSMin As String
        Dim strSNes As String

        ' All three branches draw the same caption, a box rotated by PI/2 over the background's
        ' left edge and as tall as the background, ending with the stress unit symbol and "(fs)".
        ' Only the disc colour differs: green when the check passes, red when it fails and gray
        ' when there is no outcome.
        Select Case ris_ver
            Case RisultatoVerificaMuro.Superata
                strSMay = g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Sforzo, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
                dis.AggiungiCasellaTesto(s_ris, _
                                         e_ris.Y - s_ris.Y, 30, _
                                         lin_txt_("- Tensioni -" & vbCrLf & " Acciaio ", _
                                                  "- Stress -" & vbCrLf & " Steel ", _
                                                  "- Contrainte -" & vbCrLf & " Acier ", lc) & strSMay & "(fs)", _
                                         PI / 2, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro), MCAdattamento.Iniziale, G2d.MarginiRett.Uguali(2), "", Color.Black, dis_font_casella.Indice)
                ' A black disc of radius 8 with a coloured disc of radius 7 on top leaves a
                ' one-unit black ring. The order matters, since the reverse would hide the colour.
                dis.AggiungiCerchio(s_ris.Traslato(-15, 10), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(s_ris.Traslato(-15, 10), 7, "", Color.LightGreen, 0, 0)
            Case RisultatoVerificaMuro.NonSuperata
                strSMin = g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Sforzo, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
                dis.AggiungiCasellaTesto(s_ris, _
                                         e_ris.Y - s_ris.Y, 30, _
                                         lin_txt_("- Tensioni -" & vbCrLf & " Acciaio ", _
                                                  "- Stress -" & vbCrLf & " Steel ", _
                                                  "- Contrainte -" & vbCrLf & " Acier ", lc) & strSMin & "(fs)", _
                                         PI / 2, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro), MCAdattamento.Iniziale, G2d.MarginiRett.Uguali(2), "", Color.Black, dis_font_casella.Indice)
                dis.AggiungiCerchio(s_ris.Traslato(-15, 10), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(s_ris.Traslato(-15, 10), 7, "", Color.Red, 0, 0)
            Case Else
                strSNes = g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Sforzo, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
                dis.AggiungiCasellaTesto(s_ris, _
                                         e_ris.Y - s_ris.Y, 30, _
                                         lin_txt_("- Tensioni -" & vbCrLf & " Acciaio ", _
                                                  "- Stress -" & vbCrLf & " Steel ", _
                                                  "- Contrainte -" & vbCrLf & " Acier ", lc) & strSNes & "(fs)", _
                                         PI / 2, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro), MCAdattamento.Iniziale, G2d.MarginiRett.Uguali(2), "", Color.Black, dis_font_casella.Indice)
                dis.AggiungiCerchio(s_ris.Traslato(-15, 10), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(s_ris.Traslato(-15, 10), 7, "", Color.LightGray, 0, 0)

        End Select

    End Sub

End Module
