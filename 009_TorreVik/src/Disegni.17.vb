' Draws a bar diagram of the maximum steel stress in each elevation section for one load case,
' placed in a framed panel that ends at horizontal position Xp. It first builds the fill, stroke
' and label styles and reads the check outcome for the case. It then finds the stress range and
' scales it to the panel width. Next it draws one horizontal bar per section at that section's
' height, adds a value label to each, and closes a filled outline around the bars. A title box and
' a coloured circle showing the overall outcome finish the panel.
Imports MideVan

Partial Module Disegni

#Region "Sollecitazioni elevazione - tensioni acciaio"

    ''' <summary>
    ''' Uses shared state in Module1_mur (section count, heights, stresses, safety factors, wall
    ''' type, graph sizes) read for column ccas. The rel flag only switches label text size between
    ''' ParDouble(18) and ParDouble(17), and lc only chooses the language of the title.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_elv_tens_Acc(dis As ICadDisegno, ccas As Integer, Xp As Double, lc As String, Optional rel As Boolean = False)
        Dim coloreBordo, coloreBase As Color
        Dim fattore, valoreVer, valBase, valMax, valMin As Double
        Dim ptA, ptB As G2dPunto
        Dim polDiagramma, polRiquadro As G2dPoligono
        ' Colours 25 and 26 of the global parameters set the diagram tint and the title border.
        coloreBase = Module1_mur.g_dp.ParGlo(0).ParColor(25)
        coloreBordo = Module1_mur.g_dp.ParGlo(0).ParColor(26)
        Dim esito As Module1_mur.RisultatoVerificaMuro
        Dim scala As Double
        ' Fill for the closed diagram outline, either half-transparent solid or a horizontal
        ' gradient from opaque to nearly transparent, chosen by tmp_dis_grad.
        Dim stileRiempimento As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        stileRiempimento.UsaRiempimento = True
        If Not Module1_mur.tmp_dis_grad Then
            stileRiempimento.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
            stileRiempimento.Riempimento.Colore = Col.MoltiplicaAlpha(coloreBase, 0.5F)
        Else
            stileRiempimento.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            stileRiempimento.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(coloreBase, 1.0F)
            stileRiempimento.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(coloreBase, 0.1F)
            stileRiempimento.Riempimento.GradLinAngolo = 0.0F
        End If
        Dim stileSfondo As CadStileRetino
        Dim stileTratto As CadStileTratto
        Dim stileTestoOk As CadStileTesto
        ' The three label styles differ only in border and background colour: green for a passed
        ' section, red for a failed one, gray when no outcome exists.
        If rel Then
            stileTestoOk = dis.Stili.AggiungiStileTesto(CSng(Module1_mur.g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            stileTestoOk = dis.Stili.AggiungiStileTesto(CSng(Module1_mur.g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        stileTestoOk.UsaSfondo = True
        stileTestoOk.UsaBordo = True
        stileTestoOk.TrattoBordo.Spessore = 0.01F
        stileTestoOk.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        stileTestoOk.RiempimentoBordo.Colore = Color.Black
        stileTestoOk.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        stileTestoOk.RiempimentoSfondo.Colore = Color.LightGreen
        Dim stileTitolo, stileTestoNeutro, stileTestoKo As CadStileTesto
        If rel Then
            stileTestoKo = dis.Stili.AggiungiStileTesto(CSng(Module1_mur.g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            stileTestoKo = dis.Stili.AggiungiStileTesto(CSng(Module1_mur.g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        stileTestoKo.UsaSfondo = True
        stileTestoKo.UsaBordo = True
        stileTestoKo.TrattoBordo.Spessore = 0.01F
        stileTestoKo.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        stileTestoKo.RiempimentoBordo.Colore = Color.Red
        stileTestoKo.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        stileTestoKo.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)
        stileTestoNeutro = New CadStileTesto()
        If rel Then
            stileTestoNeutro = dis.Stili.AggiungiStileTesto(CSng(Module1_mur.g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            stileTestoNeutro = dis.Stili.AggiungiStileTesto(CSng(Module1_mur.g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        stileTestoNeutro.UsaSfondo = True
        stileTestoNeutro.UsaBordo = True
        stileTestoNeutro.TrattoBordo.Spessore = 0.01F
        stileTestoNeutro.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        stileTestoNeutro.RiempimentoBordo.Colore = Color.Black
        stileTestoNeutro.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        stileTestoNeutro.RiempimentoSfondo.Colore = Color.LightGray
        ' The title keeps a fixed size of 1 whatever rel is, and its border takes coloreBordo.
        ' With gradients on, its background fades vertically to white.
        stileTitolo = dis.Stili.AggiungiStileTesto(1.0F, "Arial", True)
        stileTitolo.UsaSfondo = True
        stileTitolo.UsaBordo = True
        stileTitolo.TrattoBordo.Spessore = 0.01F
        stileTitolo.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
        stileTitolo.RiempimentoBordo.Colore = Color.Black
        stileTitolo.RiempimentoBordo.Colore = coloreBordo
        If Not Module1_mur.tmp_dis_grad Then
            stileTitolo.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
            stileTitolo.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(coloreBase, 0.5F)
        Else
            stileTitolo.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            stileTitolo.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(coloreBase, 1.0F)
            stileTitolo.RiempimentoSfondo.GradLinColore1 = Color.White
            stileTitolo.RiempimentoSfondo.GradLinAngolo = 90.0F
        End If
        stileTratto = dis.Stili.AggiungiStileTratto(0.01F, True)
        stileTratto.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
        stileTratto.Riempimento.Colore = Color.IndianRed
        stileTratto.UsaRiempimento = True
        ' esito is the overall outcome for this case and decides both the label style and the
        ' circle colour at the end. valoreVer and fattore are passed but not used afterwards.
        esito = Module1_mur.RisultatiPerCaso(Module1_mur.TipoVerificaMuro.FustoTensioneLimAcciaio, ccas, -1, valoreVer, fattore)
        valMax = Module1_mur.RIS_sol_elv_TensAccMax(0, ccas)
        Dim xBase As Double
        Dim iMax, iMin, iSez As Integer
        Dim valore As Double
        Dim ptInizio, ptFine As G2dPunto
        Dim testo, testoVer As String
        ' The maximum and minimum are taken over sections 0 to RIS_num_elv - 1, so they include
        ' one more entry than the drawing loop below.
        For iMax = 1 To Module1_mur.RIS_num_elv - 1
            valMax = Math.Max(valMax, Module1_mur.RIS_sol_elv_TensAccMax(iMax, ccas))
        Next
        ' Both extremes are clamped to plus or minus 10000 so a single huge value cannot squeeze
        ' every other bar to nothing.
        valMax = Math.Min(valMax, 10000.0)
        valMin = Module1_mur.RIS_sol_elv_TensAccMax(0, ccas)
        For iMin = 1 To Module1_mur.RIS_num_elv - 1
            valMin = Math.Min(valMin, Module1_mur.RIS_sol_elv_TensAccMax(iMin, ccas))
        Next
        valMin = Math.Max(valMin, -10000.0)
        scala = 1.0
        ' If every value is equal the range is zero and scala stays 1, avoiding a division by
        ' zero. Example: min -20, max 80 and width 100 give scala 1.
        If valMax - valMin > 0.0 Then
            scala = Module1_mur.opz_larg_grafici / (valMax - valMin)
        End If
        ' The diagram occupies the opz_larg_grafici band just left of Xp, with valMin at xBase and
        ' valMax at Xp.
        xBase = Xp - Module1_mur.opz_larg_grafici
        polDiagramma = New G2dPoligono()
        valBase = 0.0
        ' Bars start from zero when the values change sign. When all values are strictly positive
        ' they start from valMin, and when all are strictly negative they start from valMax, so
        ' the bars stay inside the band. Example: min 30, max 80, width 100 give scala 2 and bars
        ' starting at xBase, with 80 reaching xBase + 100.
        If valMax > 0.0 AndAlso valMin > 0.0 Then
            valBase = valMin
        ElseIf valMax < 0.0 AndAlso valMin < 0.0 Then
            valBase = valMax
        End If
        ' A light, slightly transparent background fill for the frame, drawn before the bars so
        ' they sit on top of it.
        stileSfondo = dis.Stili.AggiungiStileRetino(False)
        stileSfondo.UsaRiempimento = True
        stileSfondo.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
        stileSfondo.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8F)
        ptA = New G2dPunto(xBase - Module1_mur.opz_dist_grafici * 0.5, Module1_mur.RIS_quo_elv(0) + 10.0)
        ' The frame is opz_larg_grafici + opz_dist_grafici wide and extends 10 beyond the first and
        ' last drawn heights. The index
        ' RIS_num_elv - 2 requires RIS_num_elv to be at least 2.
        ptB = New G2dPunto(ptA.x + Module1_mur.opz_larg_grafici + Module1_mur.opz_dist_grafici, Module1_mur.RIS_quo_elv(Module1_mur.RIS_num_elv - 2) - 10.0)
        ' Five vertices, with the last one repeating the first to close the rectangle.
        polRiquadro = New G2dPoligono(5)
        polRiquadro.Vertice(0) = ptA
        polRiquadro.Vertice(1) = New G2dPunto(ptB.x, ptA.y)
        polRiquadro.Vertice(2) = ptB
        polRiquadro.Vertice(3) = New G2dPunto(ptA.x, ptB.y)
        polRiquadro.Vertice(4) = polRiquadro.Vertice(0)
        dis.AggiungiPoligono(polRiquadro, "", Color.Red, stileTratto.Indice, stileSfondo.Indice)
        ' Section heights come from RIS_quo_elv and each section gives one horizontal bar at its
        ' own height.
        For iSez = 0 To Module1_mur.RIS_num_elv - 2
            valore = Module1_mur.RIS_sol_elv_TensAccMax(iSez, ccas)
            ' Only the drawn length is clamped; the labels below still show the unclamped stress.
            valore = Math.Min(valore, 10000.0)
            valore = Math.Max(valore, -10000.0)
            ' The bar start is the same base x for every section. Example: valBase 0, valMin -20
            ' and scala 1 give xBase + 20.
            ptInizio = New G2dPunto(xBase + (valBase - valMin) * scala, Module1_mur.RIS_quo_elv(iSez))
            ptFine = New G2dPunto(xBase + (valore - valMin) * scala, Module1_mur.RIS_quo_elv(iSez))
            ' Adding the base point at the first height, then each bar end, then the base point at
            ' the last height closes the outline back to the base line.
            If iSez = 0 Then
                polDiagramma.Aggiungi(ptInizio)
            End If
            polDiagramma.Aggiungi(ptFine)
            If iSez = Module1_mur.RIS_num_elv - 2 Then
                polDiagramma.Aggiungi(ptInizio)
            End If
            ' The segment is added for every section in addition to the filled outline, so each
            ' bar stays visible as its own line.
            dis.AggiungiSegmento(ptInizio, ptFine, "", Color.FromArgb(255, 255, 180, 20), stileTratto.Indice)
            ' With no outcome available, labels show only the stress in the neutral style. For
            ' reinforced concrete walls a " ( - )" placeholder is added where the safety factor
            ' would go.
            If esito = Module1_mur.RisultatoVerificaMuro.Nessuno Then
                testo = Module1_mur.g_dp.UnitaMisura.TestoNumero(Module1_mur.RIS_sol_elv_TensAccMax(iSez, ccas), UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito.OpzioniNumero)
                If Module1_mur.ESG1_tipo = Module1_mur.Tipo_Muro.a_ca Then
                    testo &= " ( - )"
                End If
                ' Positive values are labelled 5 units to the right of the bar end and
                ' left-aligned. Zero or negative values are labelled 5 units to the left and
                ' right-aligned, keeping labels outside the bar.
                If Module1_mur.RIS_sol_elv_TensAccMax(iSez, ccas) > 0.0 Then
                    dis.AggiungiTesto(ptFine.Traslato(5.0, 0.0), testo, 0.0, New G2d.Allineamento(G2d.AllinOriz.Sinistra, G2d.AllinVert.Centro), "", Color.Black, stileTestoNeutro.Indice)
                Else
                    dis.AggiungiTesto(ptFine.Traslato(-5.0, 0.0), testo, 0.0, New G2d.Allineamento(G2d.AllinOriz.Destra, G2d.AllinVert.Centro), "", Color.Black, stileTestoNeutro.Indice)
                End If
            Else
                ' For reinforced concrete walls the label also shows the safety factor fs, rounded
                ' to one decimal.
                testoVer = Module1_mur.g_dp.UnitaMisura.TestoNumero(Module1_mur.RIS_sol_elv_TensAccMax(iSez, ccas), UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito.OpzioniNumero)
                If Module1_mur.ESG1_tipo = Module1_mur.Tipo_Muro.a_ca Then
                    testoVer = testoVer & " (" & Math.Round(Module1_mur.RIS_sol_elv_TensAcc_fs(iSez, ccas), 1).ToString() & ")"
                End If
                ' A section passes when fs is at least 1, so exactly 1.0 shows green. The style
                ' follows fs even for wall types whose label does not show it.
                If Module1_mur.RIS_sol_elv_TensAcc_fs(iSez, ccas) >= 1.0 Then
                    If Module1_mur.RIS_sol_elv_TensAccMax(iSez, ccas) > 0.0 Then
                        dis.AggiungiTesto(ptFine.Traslato(5.0, 0.0), testoVer, 0.0, New G2d.Allineamento(G2d.AllinOriz.Sinistra, G2d.AllinVert.Centro), "", Color.Black, stileTestoOk.Indice)
                    Else
                        dis.AggiungiTesto(ptFine.Traslato(-5.0, 0.0), testoVer, 0.0, New G2d.Allineamento(G2d.AllinOriz.Destra, G2d.AllinVert.Centro), "", Color.Black, stileTestoOk.Indice)
                    End If
                ElseIf Module1_mur.RIS_sol_elv_TensAccMax(iSez, ccas) > 0.0 Then
                    dis.AggiungiTesto(ptFine.Traslato(5.0, 0.0), testoVer, 0.0, New G2d.Allineamento(G2d.AllinOriz.Sinistra, G2d.AllinVert.Centro), "", Color.Black, stileTestoKo.Indice)
                Else
                    dis.AggiungiTesto(ptFine.Traslato(-5.0, 0.0), testoVer, 0.0, New G2d.Allineamento(G2d.AllinOriz.Destra, G2d.AllinVert.Centro), "", Color.Black, stileTestoKo.Indice)
                End If
            End If
        Next
        ' The outline is added after all the segments but uses the separate translucent or
        ' gradient fill style.
        dis.AggiungiPoligono(polDiagramma, "", Color.FromArgb(255, 255, 180, 20), stileTratto.Indice, stileRiempimento.Indice)
        ' Reinforced concrete walls get a steel stress title ending in "(fs)"; other types get a
        ' minimum masonry stress title. Both append the stress unit symbol and span the full frame
        ' width with a height of 30.
        If Module1_mur.ESG1_tipo = Module1_mur.Tipo_Muro.a_ca Then
            dis.AggiungiCasellaTesto(ptA, ptB.x - ptA.x, 30.0, Module1_mur.lin_txt_("- Tensioni -" & vbCrLf & " Acciaio ", "- Stress -" & vbCrLf & " Steel ", "- Contrainte -" & vbCrLf & " Acier ", lc) & Module1_mur.g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito.OpzioniSimbolo) & "(fs)", 0.0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro), Cad.MCAdattamento.AdattaTesto, G2d.MarginiRett.Uguali(2.0), "", Color.Black, stileTitolo.Indice)
        Else
            dis.AggiungiCasellaTesto(ptA, ptB.x - ptA.x, 30.0, Module1_mur.lin_txt_("- Tensioni Min -" & vbCrLf & " Muratura ", "- Min Stress -" & vbCrLf & " Masonry ", "- Contrainte Min -" & vbCrLf & " Maçonnerie ", lc) & Module1_mur.g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito.OpzioniSimbolo), 0.0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro), Cad.MCAdattamento.AdattaTesto, G2d.MarginiRett.Uguali(2.0), "", Color.Black, stileTitolo.Indice)
        End If
        ' The circle sits 10 right of and 15 above ptA. It is drawn as a black ring with an inner
        ' disc that is green for Superata, red for NonSuperata, and gray for any other outcome.
        Select Case esito
            Case Module1_mur.RisultatoVerificaMuro.Superata
                dis.AggiungiCerchio(ptA.Traslato(10.0, 15.0), 8.0, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(ptA.Traslato(10.0, 15.0), 7.0, "", Color.LightGreen, 0, 0)
            Case Module1_mur.RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCerchio(ptA.Traslato(10.0, 15.0), 8.0, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(ptA.Traslato(10.0, 15.0), 7.0, "", Color.Red, 0, 0)
            Case Else
                dis.AggiungiCerchio(ptA.Traslato(10.0, 15.0), 8.0, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(ptA.Traslato(10.0, 15.0), 7.0, "", Color.LightGray, 0, 0)
        End Select
    End Sub

#End Region

End Module
