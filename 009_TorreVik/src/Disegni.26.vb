' Draws, into a CAD drawing, the diagram of concrete stress along the foundation stations for one
' load case. The sub first builds the fill, hatch, stroke and text styles it needs in the
' drawing's style table. It then finds the value range and fits it into a band of height
' opz_larg_grafici. Next it walks every station and adds a stress segment and a label, and
' collects two outline polygons. Last it adds a rotated caption and a coloured status disc based
' on the overall check result for the case.
Imports MideVan
Imports MideVan.Cad
Imports MideVan.Col
Partial Module Disegni
    ''' <summary>
    ''' ccas selects the load-case column of the RIS_ result arrays, and Dxp shifts every station
    ''' abscissa horizontally. Yp is the top of the diagram band, and the band extends
    ''' opz_larg_grafici below it. lc picks the caption language. rel switches all status label text
    ''' styles to the size in ParDouble(18) instead of ParDouble(17).
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_tens_Cls(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal Dxp As Double, ByVal Yp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
        Dim P_tmp As New G2dPunto
        Dim p_clsT_min As Double
        Dim npc As Double
        Dim fs_fnd_cls As Double
        Dim coloreCls As System.Drawing.Color
        Dim coloreFnd As System.Drawing.Color
        ' Parameter colours 25 and 26 drive the concrete fill and the caption border; changing
        ' them restyles every diagram drawn by this routine.
        coloreCls = g_dp.ParGlo(0).ParColor(25)
        coloreFnd = g_dp.ParGlo(0).ParColor(26)

        Dim i As Integer
        Dim Dms As Double
        Dim Dmi As Double
        Dim ris As RisultatoVerificaMuro

        'stile del campo tensioni
        '--------------------------------------------------------
        Dim st_retino_cls As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        st_retino_cls.UsaRiempimento = True
        ' tmp_dis_grad chooses between a flat half-transparent fill and a horizontal gradient that
        ' fades from full to 10% alpha.
        If Not tmp_dis_grad Then
            st_retino_cls.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
            st_retino_cls.Riempimento.Colore = Col.MoltiplicaAlpha(coloreCls, 0.5F)
        Else
            st_retino_cls.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            st_retino_cls.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(coloreCls, 1.0F)
            st_retino_cls.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(coloreCls, 0.1F)
            st_retino_cls.Riempimento.GradLinAngolo = 0.0F
        End If

        Dim ris_st_ As CadStileRetino

        ' This pattern fill marks the part of the diagram that lies within the wall footprint,
        ' drawn over the plain concrete fill.
        Dim st_retino_fess As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        st_retino_fess.UsaRiempimento = True
        st_retino_fess.Riempimento.Tipo = CadDatiTinta.TipoRetino.Tratteggio
        ' Only the last Tipo assignment takes effect, so this style is a diagonal pattern and not
        ' a hatch.
        st_retino_fess.Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
        st_retino_fess.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.DiagonaleInversa
        st_retino_fess.Riempimento.MotivoColore = System.Drawing.Color.LightGray
        st_retino_fess.Riempimento.Colore = Col.MoltiplicaAlpha(System.Drawing.Color.WhiteSmoke, 0.5F)

        Dim st_tratto As CadStileTratto

        ' Three label styles share size and border and differ in background: green for a passing
        ' factor, pink with a red border for a failing one, and grey where no check result exists.
        Dim st_testo_ok As CadStileTesto
        If rel Then
            st_testo_ok = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            st_testo_ok = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        st_testo_ok.UsaSfondo = True
        st_testo_ok.UsaBordo = True
        st_testo_ok.TrattoBordo.Spessore = 0.01F
        st_testo_ok.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        st_testo_ok.RiempimentoBordo.Colore = System.Drawing.Color.Black
        st_testo_ok.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        st_testo_ok.RiempimentoSfondo.Colore = System.Drawing.Color.LightGreen

        Dim st_testo_tensioni As CadStileTesto
        Dim st_testo_nnz As CadStileTesto
        Dim st_testo_ko As CadStileTesto
        If rel Then
            st_testo_ko = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            st_testo_ko = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        st_testo_ko.UsaSfondo = True
        st_testo_ko.UsaBordo = True
        st_testo_ko.TrattoBordo.Spessore = 0.01F
        st_testo_ko.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        st_testo_ko.RiempimentoBordo.Colore = System.Drawing.Color.Red
        st_testo_ko.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        st_testo_ko.RiempimentoSfondo.Colore = System.Drawing.Color.FromArgb(255, 255, 155, 155)

        st_testo_nnz = New CadStileTesto
        If rel Then
            st_testo_nnz = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            st_testo_nnz = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        st_testo_nnz.UsaSfondo = True
        st_testo_nnz.UsaBordo = True
        st_testo_nnz.TrattoBordo.Spessore = 0.01F
        st_testo_nnz.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        st_testo_nnz.RiempimentoBordo.Colore = System.Drawing.Color.Black
        st_testo_nnz.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        st_testo_nnz.RiempimentoSfondo.Colore = System.Drawing.Color.LightGray

        ' The caption box style repeats the concrete fill, but its gradient runs vertically (90°)
        ' and fades to white.
        st_testo_tensioni = dis.Stili.AggiungiStileTesto(1.0F, "Arial", True)
        st_testo_tensioni.UsaSfondo = True
        st_testo_tensioni.UsaBordo = True
        st_testo_tensioni.TrattoBordo.Spessore = 0.01F
        st_testo_tensioni.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        st_testo_tensioni.RiempimentoBordo.Colore = System.Drawing.Color.Black
        st_testo_tensioni.RiempimentoBordo.Colore = coloreFnd
        If Not tmp_dis_grad Then
            st_testo_tensioni.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
            st_testo_tensioni.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(coloreCls, 0.5F)
        Else
            st_testo_tensioni.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            st_testo_tensioni.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(coloreCls, 1.0F)
            st_testo_tensioni.RiempimentoSfondo.GradLinColore1 = System.Drawing.Color.White
            st_testo_tensioni.RiempimentoSfondo.GradLinAngolo = 90.0F
        End If

        st_tratto = dis.Stili.AggiungiStileTratto(0.01F, True)
        st_tratto.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        st_tratto.Riempimento.Colore = System.Drawing.Color.IndianRed
        st_tratto.UsaRiempimento = True

        ' Dmi and Dms are passed to this call and are later used as the factor for stations inside
        ' the wall footprint. ris decides which label style and status colour are used.
        ris = RisultatiPerCaso(TipoVerificaMuro.FondTensioneLimCls, ccas, -1, Dmi, Dms)

        Dim tfnd_cls As Double  'Riferimento asse zero tensioni finali
        ' Highest stress over all stations, capped at 10000 so one extreme value cannot flatten
        ' the rest of the diagram.
        tfnd_cls = RIS_sol_fnd_TensClsMax(0, ccas)
        For i = 1 To RIS_num_fnd - 1
            tfnd_cls = Math.Max(tfnd_cls, RIS_sol_fnd_TensClsMax(i, ccas))
        Next
        tfnd_cls = Math.Min(tfnd_cls, 10000)

        Dim bfnd_cls As Double  'Riferimento asse zero tensioni finali
        ' Lowest stress, floored at -10000 for the same reason; together with the top value it
        ' fixes the vertical scale.
        bfnd_cls = RIS_sol_fnd_TensClsMax(0, ccas)
        For i = 1 To RIS_num_fnd - 1
            bfnd_cls = Math.Min(bfnd_cls, RIS_sol_fnd_TensClsMax(i, ccas))
        Next
        bfnd_cls = Math.Max(bfnd_cls, -10000)

        Dim scf As Double = 1
        ' A value v is drawn at Yzero + (v - b)*scf, so b lands on Yzero and t on Yp. For example,
        ' t=200, b=-100 and a band of 50 give scf=50/300≈0.167. When all values are equal the
        ' range is zero and scf stays 1.
        If tfnd_cls - bfnd_cls > 0 Then scf = opz_larg_grafici / (tfnd_cls - bfnd_cls)
        Dim Yzero As Double = Yp - opz_larg_grafici 'asse passante per t_clsMin

        Dim zl As Double
        Dim str As String

        Dim poligonoCls = New G2dPoligono()
        Dim poligonoCls_noFess = New G2dPoligono()
        ' zl is the value the baseline is drawn at. With mixed signs it is zero, so in the example
        ' above it sits (0+100)*0.167≈16.7 above Yzero. With all values positive it falls on the
        ' band bottom, and with all values negative on the band top.
        zl = 0
        If tfnd_cls > 0 And bfnd_cls > 0 Then
            zl = bfnd_cls
        ElseIf tfnd_cls < 0 And bfnd_cls < 0 Then
            zl = tfnd_cls
        End If

        'esterno in zero del cls
        '--------------------------------------------------------
        ris_st_ = dis.Stili.AggiungiStileRetino(False)
        ris_st_.UsaRiempimento = True
        ris_st_.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        ris_st_.Riempimento.Colore = Col.MoltiplicaAlpha(System.Drawing.Color.WhiteSmoke, 0.8F)

        ' The background frame reaches 10 units past the first and last stations and half of
        ' opz_dist_grafici above and below the band. Its corners svPx and ssPx are reused later to
        ' place the caption and the status disc.
        Dim svPx As G2dPunto = New G2dPunto(RIS_quo_fnd(0) - 10 + Dxp, Yzero - opz_dist_grafici * 0.5)
        Dim ssPx As G2dPunto = New G2dPunto(RIS_quo_fnd(RIS_num_fnd - 1) + 10 + Dxp, Yzero + opz_larg_grafici + opz_dist_grafici * 0.5)
        Dim rettPoligono As G2dPoligono = New G2dPoligono(5)
        rettPoligono.Vertice(0) = svPx
        rettPoligono.Vertice(1) = New G2dPunto(ssPx.x, svPx.y)
        rettPoligono.Vertice(2) = ssPx
        rettPoligono.Vertice(3) = New G2dPunto(svPx.x, ssPx.y)
        ' Repeating the first vertex closes the rectangle.
        rettPoligono.Vertice(4) = rettPoligono.Vertice(0)
        dis.AggiungiPoligono(rettPoligono, "", System.Drawing.Color.Red, st_tratto.Indice, ris_st_.Indice)

        Dim PunFx As Double
        Dim PunFs As Double
        PunFs = 0
        PunFx = 0
        ' For masonry walls the footprint limits taken from the FEM nodes are widened by the
        ' foundation offsets. Type 0 uses the same offset on both sides, while type 1 uses
        ' different offsets left and right. Other wall types keep both offsets at zero.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            If ESG1_mensF_tipo = 0 Then
                PunFs = ESG1_mensF_0_c
                PunFx = ESG1_mensF_0_c
            ElseIf ESG1_mensF_tipo = 1 Then
                PunFs = ESG1_mensF_1_c
                PunFx = ESG1_mensF_1_e
            End If
        End If

        Dim ppx As G2dPunto, ppn As G2dPunto
        For i = 0 To RIS_num_fnd - 1

            'punti esterni
            '----------------------------
            p_clsT_min = RIS_sol_fnd_TensClsMax(i, ccas)
            ' Clamped to the same ±10000 range as the scale limits, so every point stays inside
            ' the band.
            p_clsT_min = Math.Min(p_clsT_min, 10000)
            p_clsT_min = Math.Max(p_clsT_min, -10000)
            ' ppx is the station's foot on the baseline and ppn its stress value; the pair forms
            ' the vertical bar drawn below.
            ppx = New G2dPunto(RIS_quo_fnd(i) + Dxp, Yzero + (zl - bfnd_cls) * scf)
            ppn = New G2dPunto(RIS_quo_fnd(i) + Dxp, Yzero + (p_clsT_min - bfnd_cls) * scf)
            fs_fnd_cls = RIS_sol_fnd_TensCls_fs(i, ccas)
            ' Strictly inside the widened footprint the per-station factor is replaced by the
            ' smaller of Dmi and Dms.
            If RIS_quo_fnd(i) > f2d.fem_nod(FEM_pFsx0, 0) - PunFx And RIS_quo_fnd(i) < f2d.fem_nod(FEM_pFdx0, 0) + PunFs Then
                fs_fnd_cls = Math.Min(Dmi, Dms)
            End If
            npc = 0
            ' Clamping to ±100 bounds the factor printed in labels.
            If (fs_fnd_cls > 100) Then
                fs_fnd_cls = 100
            ElseIf (fs_fnd_cls < -100) Then
                fs_fnd_cls = -100
            End If

            ' The envelope starts on the baseline at the first station, runs through every value
            ' point and returns to the baseline at the last station. This gives a closed shape for
            ' the fill.
            If (i = 0) Then
                poligonoCls.Aggiungi(ppx)
            End If

            ' The footprint polygon is closed down to the baseline only at a station whose x
            ' equals a footprint edge exactly. It goes axis then value on the left edge and value
            ' then axis on the right edge, so its outline runs left to right.
            If (ppn.x = f2d.fem_nod(FEM_pFsx0, 0) - PunFx + Dxp) Then

                poligonoCls_noFess.Aggiungi(ppx)
                poligonoCls_noFess.Aggiungi(ppn)

            ElseIf (ppn.x > f2d.fem_nod(FEM_pFsx0, 0) - PunFx + Dxp And _
                    ppn.x < f2d.fem_nod(FEM_pFdx0, 0) + PunFs + Dxp) Then
                poligonoCls_noFess.Aggiungi(ppn)
            ElseIf (ppn.x = f2d.fem_nod(FEM_pFdx0, 0) + PunFs + Dxp) Then

                poligonoCls_noFess.Aggiungi(ppn)
                poligonoCls_noFess.Aggiungi(ppx)

            End If
            poligonoCls.Aggiungi(ppn)

            If (i = RIS_num_fnd - 1) Then
                poligonoCls.Aggiungi(ppx)
            End If

            ' Each station also gets its own vertical bar from baseline to value, drawn in orange.
            dis.AggiungiSegmento(ppx, ppn, "", System.Drawing.Color.FromArgb(255, 255, 180, 20), st_tratto.Indice)

            ' Inside the footprint the numeric value is replaced by a " - - " placeholder, and the
            ' first and last stations get no label at all. The style still shows whether a check
            ' result exists.
            If RIS_quo_fnd(i) > f2d.fem_nod(FEM_pFsx0, 0) - PunFx And RIS_quo_fnd(i) < f2d.fem_nod(FEM_pFdx0, 0) + PunFs Then

                If i > 0 And i < RIS_num_fnd - 1 Then

                    If ris = RisultatoVerificaMuro.Nessuno Then

                        dis.AggiungiTesto(ppn.Traslato(0, 5), " - - ", 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto), "", System.Drawing.Color.Black, st_testo_nnz.Indice)

                    Else

                        dis.AggiungiTesto(ppn.Traslato(0, 5), " - - ", 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto), "", System.Drawing.Color.Black, st_testo_ok.Indice)

                    End If

                End If

            Else

                str = ""
                ' With no check result the value is printed on grey. For the two
                ' reinforced-concrete wall types a " ( - )" placeholder takes the place of the
                ' factor.
                If ris = RisultatoVerificaMuro.Nessuno Then
                    str = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_TensClsMax(i, ccas), UMisConvenzioni.Tipologia.FEMStress, UMis.OpzTesto.Predefinito.OpzioniNumero)
                    If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                        str = str & " ( - )"
                    End If

                    ' Positive values get their label 5 units beyond the point in +y, aligned by
                    ' its bottom edge. Other values get it 5 units in -y, aligned by its top edge,
                    ' so the text lies beyond the bar end in either case.
                    If RIS_sol_fnd_TensClsMax(i, ccas) > 0 Then

                        dis.AggiungiTesto(ppn.Traslato(0, 5), str, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto), "", System.Drawing.Color.Black, st_testo_nnz.Indice)

                    Else

                        dis.AggiungiTesto(ppn.Traslato(0, -5), str, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", System.Drawing.Color.Black, st_testo_nnz.Indice)

                    End If

                Else

                    str = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_TensClsMax(i, ccas), UMisConvenzioni.Tipologia.FEMStress, UMis.OpzTesto.Predefinito.OpzioniNumero)
                    ' Only the a_ca wall type shows the factor, rounded to one decimal; for
                    ' example, 1.234 prints as "(1.2)".
                    If ESG1_tipo = Tipo_Muro.a_ca Then
                        str = str & " (" & Math.Round(fs_fnd_cls, 1).ToString & ")"
                    End If

                    ' A factor of 1 or more gets the green style and anything below gets the red
                    ' one. For example, 0.85 shows as failing and 1.0 as passing; a factor clamped
                    ' to -100 always fails.
                    If fs_fnd_cls >= 1 Then

                        If RIS_sol_fnd_TensClsMax(i, ccas) > 0 Then

                            dis.AggiungiTesto(ppn.Traslato(0, 5), str, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto), "", System.Drawing.Color.Black, st_testo_ok.Indice)

                        Else

                            dis.AggiungiTesto(ppn.Traslato(0, -5), str, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", System.Drawing.Color.Black, st_testo_ok.Indice)

                        End If

                    Else

                        If RIS_sol_fnd_TensClsMax(i, ccas) > 0 Then

                            dis.AggiungiTesto(ppn.Traslato(0, 5), str, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto), "", System.Drawing.Color.Black, st_testo_ko.Indice)

                        Else

                            dis.AggiungiTesto(ppn.Traslato(0, -5), str, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sopra), "", System.Drawing.Color.Black, st_testo_ko.Indice)

                        End If

                    End If

                End If

            End If

        Next
        ' The full envelope is added before the footprint polygon, so the pattern fill is layered
        ' over the concrete fill.
        dis.AggiungiPoligono(poligonoCls, "", System.Drawing.Color.FromArgb(255, 255, 180, 20), st_tratto.Indice, st_retino_cls.Indice)
        dis.AggiungiPoligono(poligonoCls_noFess, "", System.Drawing.Color.FromArgb(255, 255, 180, 20), st_tratto.Indice, st_retino_fess.Indice)
        Dim pi = New G2dPunto(RIS_quo_fnd(0), Yzero + (0.5 * (tfnd_cls + bfnd_cls) - bfnd_cls) * scf) 'rif_x

        ' The three branches draw the same caption and differ only in the inner disc colour: green
        ' for passed, red for not passed, grey for any other result. The caption is rotated a
        ' quarter turn, spans the frame height and is 30 units wide.
        Select Case ris
            Case RisultatoVerificaMuro.Superata
                str = g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.FEMStress, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
                dis.AggiungiCasellaTesto(svPx, ssPx.y - svPx.y, 30, _
                                            lin_txt_("- Tensioni -" & vbCrLf & " Cls ", "- Stress -" & vbCrLf & " Conc ", "- Contrainte -" & vbCrLf & " Béton ", lc) & str & "(fs)", _
                                            Math.PI / 2, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro), MCAdattamento.Ridimensiona, G2d.MarginiRett.Uguali(2), _
                                            "", System.Drawing.Color.Black, st_testo_tensioni.Indice)
                ' The status disc sits 15 units left of and 10 units beyond the frame corner, with
                ' a black ring of radius 8 around a coloured disc of radius 7.
                dis.AggiungiCerchio(svPx.Traslato(-15, 10), 8, "", System.Drawing.Color.Black, CadDatiTratto.TipoLinea.Solido, 0)
                dis.AggiungiCerchio(svPx.Traslato(-15, 10), 7, "", System.Drawing.Color.LightGreen, CadDatiTratto.TipoLinea.Solido, 0)
            Case RisultatoVerificaMuro.NonSuperata
                str = g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.FEMStress, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
                dis.AggiungiCasellaTesto(svPx, ssPx.y - svPx.y, 30, _
                                            lin_txt_("- Tensioni -" & vbCrLf & " Cls ", "- Stress -" & vbCrLf & " Conc ", "- Contrainte -" & vbCrLf & " Béton ", lc) & str & "(fs)", _
                                              Math.PI / 2, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro), MCAdattamento.Ridimensiona, G2d.MarginiRett.Uguali(2), _
                                              "", System.Drawing.Color.Black, st_testo_tensioni.Indice)
                dis.AggiungiCerchio(svPx.Traslato(-15, 10), 8, "", System.Drawing.Color.Black, CadDatiTratto.TipoLinea.Solido, 0)
                dis.AggiungiCerchio(svPx.Traslato(-15, 10), 7, "", System.Drawing.Color.Red, CadDatiTratto.TipoLinea.Solido, 0)
            Case Else

                str = g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.FEMStress, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
                dis.AggiungiCasellaTesto(svPx, ssPx.y - svPx.y, 30, _
                                            lin_txt_("- Tensioni -" & vbCrLf & " Cls ", "- Stress -" & vbCrLf & " Conc ", "- Contrainte -" & vbCrLf & " Béton ", lc) & str & "(fs)", _
                                             Math.PI / 2, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro), MCAdattamento.Ridimensiona, G2d.MarginiRett.Uguali(2), _
                                             "", System.Drawing.Color.Black, st_testo_tensioni.Indice)
                dis.AggiungiCerchio(svPx.Traslato(-15, 10), 8, "", System.Drawing.Color.Black, CadDatiTratto.TipoLinea.Solido, 0)
                dis.AggiungiCerchio(svPx.Traslato(-15, 10), 7, "", System.Drawing.Color.LightGray, CadDatiTratto.TipoLinea.Solido, 0)

        End Select

    End Sub
End Module
