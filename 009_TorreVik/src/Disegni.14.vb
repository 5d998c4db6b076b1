' Draws into a CAD drawing the diagram of the maximum concrete or masonry stress over the wall's
' elevation sections for one load case, as a column whose right edge is Xp. It reads the shared
' RIS_ result arrays and the global parameters in g_dp. It first adds the fill, stroke and text
' styles to dis, because the shapes refer to styles by their Indice. It then derives a horizontal
' scale from the clamped stress range and draws, in order, a framed background, one bar and label
' per section, and a filled outline. Last come a title box and a coloured status dot taken from
' the case's verification result.
Partial Module Disegni

    ''' <summary>
    ''' ccas picks the load-case column of the RIS_ arrays, lc chooses which of the three title
    ''' texts lin_txt_ returns, and rel switches the label text height from ParDouble(17) to
    ''' ParDouble(18).
    ''' </summary>
    Sub DisegnaSollecitazioni_elv_tens_Cls(ByVal dis As MideVan.ICadDisegno, _
                                           ByVal ccas As Integer, ByVal Xp As Double, _
                                           ByVal lc As String, Optional ByVal rel As Boolean = False)
        Dim risma, risme, d As Double, stileslinea As MideVan.CadStileTratto
        Dim stiletestoliv As MideVan.CadStileTesto
        Dim p As Integer
        Dim VaMax, VaMin, mis As Double, punvs As MideVan.G2dPoligono
        Dim st As String
        Dim rv1, rv2 As MideVan.G2dPunto
        Dim coloresagome As System.Drawing.Color = g_dp.ParGlo(0).ParColor(25)
        Dim coloreDiagVpos As System.Drawing.Color = g_dp.ParGlo(0).ParColor(26)
        Dim ret As RisultatoVerificaMuro

        ' Fill of the stress outline: solid at half the alpha of coloresagome, or with
        ' tmp_dis_grad set, a gradient at angle 0 from full alpha down to a tenth.
        Dim stileretinodiag As MideVan.CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        stileretinodiag.UsaRiempimento = True
        If Not tmp_dis_grad Then
            stileretinodiag.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
            stileretinodiag.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(coloresagome, 0.5)
        Else
            stileretinodiag.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
            stileretinodiag.Riempimento.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(coloresagome, 1)
            stileretinodiag.Riempimento.GradLinColore1 = MideVan.Col.MoltiplicaAlpha(coloresagome, 0.1)
            stileretinodiag.Riempimento.GradLinAngolo = 0
        End If

        ' Label style used when the case has a verification result and the section's fs is 1 or
        ' more: light green background, black border.
        Dim stiletestosuperata As MideVan.CadStileTesto
        If rel Then
            stiletestosuperata = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stiletestosuperata = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stiletestosuperata.UsaSfondo = True
        stiletestosuperata.UsaBordo = True
        stiletestosuperata.TrattoBordo.Spessore = 0.01
        stiletestosuperata.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        stiletestosuperata.RiempimentoBordo.Colore = System.Drawing.Color.Black
        stiletestosuperata.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        stiletestosuperata.RiempimentoSfondo.Colore = System.Drawing.Color.LightGreen

        ' Label style used when the case has a verification result and fs is below 1: pink
        ' background, red border.
        Dim stiletestoliv60, stiletestonessuno As MideVan.CadStileTesto
        If rel Then
            stiletestoliv60 = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stiletestoliv60 = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stiletestoliv60.UsaSfondo = True
        stiletestoliv60.UsaBordo = True
        stiletestoliv60.TrattoBordo.Spessore = 0.01
        stiletestoliv60.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        stiletestoliv60.RiempimentoBordo.Colore = System.Drawing.Color.Red
        stiletestoliv60.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        stiletestoliv60.RiempimentoSfondo.Colore = System.Drawing.Color.FromArgb(255, 255, 155, 155)

        stiletestonessuno = New MideVan.CadStileTesto
        ' Label style used when the case's result is Nessuno, so no fs is shown: light grey
        ' background.
        If rel Then
            stiletestonessuno = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stiletestonessuno = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stiletestonessuno.UsaSfondo = True
        stiletestonessuno.UsaBordo = True
        stiletestonessuno.TrattoBordo.Spessore = 0.01
        stiletestonessuno.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        stiletestonessuno.RiempimentoBordo.Colore = System.Drawing.Color.Black
        stiletestonessuno.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        stiletestonessuno.RiempimentoSfondo.Colore = System.Drawing.Color.LightGray

        ' Style of the title box, height 1. Its background repeats the diagram fill, but its
        ' gradient runs at angle 90 and fades to white.
        stiletestoliv = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        stiletestoliv.UsaSfondo = True
        stiletestoliv.UsaBordo = True
        stiletestoliv.TrattoBordo.Spessore = 0.01
        stiletestoliv.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        stiletestoliv.RiempimentoBordo.Colore = System.Drawing.Color.Black
        stiletestoliv.RiempimentoBordo.Colore = coloreDiagVpos
        If Not tmp_dis_grad Then
            stiletestoliv.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
            stiletestoliv.RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(coloresagome, 0.5)
        Else
            stiletestoliv.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
            stiletestoliv.RiempimentoSfondo.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(coloresagome, 1)
            stiletestoliv.RiempimentoSfondo.GradLinColore1 = System.Drawing.Color.White
            stiletestoliv.RiempimentoSfondo.GradLinAngolo = 90
        End If

        ' Thin IndianRed stroke shared by the frame, the section bars and the outline.
        stileslinea = dis.Stili.AggiungiStileTratto(0.01, True)
        stileslinea.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        stileslinea.Riempimento.Colore = System.Drawing.Color.IndianRed
        stileslinea.UsaRiempimento = True

        ' ret drives the label styles and the status dot. risma is overwritten below before it is
        ' read, so this call's value for it is not used here.
        ret = RisultatiPerCaso(TipoVerificaMuro.FustoTensioneLimCls, ccas, -1, risme, risma)
        ' The scale spans every row from 0 to RIS_num_elv - 1, clamped to plus or minus 10000 so
        ' that one extreme value cannot squash all the other bars.
        VaMax = RIS_sol_elv_TensClsMax(0, ccas)
        For p = 1 To RIS_num_elv - 1
            VaMax = System.Math.Max(VaMax, RIS_sol_elv_TensClsMax(p, ccas))
        Next
        VaMax = System.Math.Min(VaMax, 10000)
        VaMin = RIS_sol_elv_TensClsMax(0, ccas)
        For p = 1 To RIS_num_elv - 1
            VaMin = System.Math.Min(VaMin, RIS_sol_elv_TensClsMax(p, ccas))
        Next
        VaMin = System.Math.Max(VaMin, -10000)
        ' Drawing units per stress unit. With VaMin = -2, VaMax = 6 and opz_larg_grafici = 80, mis
        ' is 10. If all values are equal, mis stays 1, which avoids a division by zero.
        mis = 1
        If VaMax - VaMin > 0 Then
            mis = opz_larg_grafici / (VaMax - VaMin)
        End If
        ' VaMin maps to xs and VaMax maps to xs + opz_larg_grafici = Xp. In the example above,
        ' stress 0 lands at xs + 20.
        Dim xs As Double = Xp - opz_larg_grafici

        punvs = New MideVan.G2dPoligono
        ' The bars start from zero when the values straddle it. When all values share one sign,
        ' they start from the value nearest zero, so the baseline always lies inside the plotted
        ' width.
        risma = 0
        If VaMax > 0 AndAlso VaMin > 0 Then
            risma = VaMin
        ElseIf VaMax < 0 AndAlso VaMin < 0 Then
            risma = VaMax
        End If

        ' Translucent WhiteSmoke background for the frame.
        Dim stilediagrammapos As MideVan.CadStileRetino
        stilediagrammapos = dis.Stili.AggiungiStileRetino(False)
        stilediagrammapos.UsaRiempimento = True
        stilediagrammapos.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        stilediagrammapos.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        Dim p1, p2 As MideVan.G2dPunto
        ' Frame corners sit half of opz_dist_grafici outside each side of the plotted width, and
        ' 10 units beyond the first and the last plotted elevation.
        p1 = New MideVan.G2dPunto(xs - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
        ' Needs RIS_num_elv >= 2, otherwise this index is negative. The frame is
        ' opz_larg_grafici + opz_dist_grafici wide.
        p2 = New MideVan.G2dPunto(p1.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)

        ' The fifth vertex repeats the first to close the rectangle.
        Dim poli As New MideVan.G2dPoligono(5)
        poli.Vertice(0) = p1
        poli.Vertice(1) = New MideVan.G2dPunto(p2.x, p1.y)
        poli.Vertice(2) = p2
        poli.Vertice(3) = New MideVan.G2dPunto(p1.x, p2.y)
        poli.Vertice(4) = poli.Vertice(0)
        dis.AggiungiPoligono(poli, "", Color.Red, stileslinea.Indice, stilediagrammapos.Indice)

        ' Only rows 0 to RIS_num_elv - 2 are drawn, the same rows that bound the frame vertically.
        For p = 0 To RIS_num_elv - 2
            ' Clamped like VaMax and VaMin, so the bar end stays within the scaled width.
            d = RIS_sol_elv_TensClsMax(p, ccas)
            d = System.Math.Min(d, 10000)
            d = System.Math.Max(d, -10000)

            ' rv1 is the baseline point and rv2 the value point, both at this section's elevation.
            rv1 = New MideVan.G2dPunto(xs + (risma - VaMin) * mis, RIS_quo_elv(p))
            rv2 = New MideVan.G2dPunto(xs + (d - VaMin) * mis, RIS_quo_elv(p))

            ' The outline opens with the first baseline point, follows every value point and
            ' closes with the last baseline point. This gives a shape bounded by the baseline and
            ' the stress curve.
            If p = 0 Then
                punvs.Aggiungi(rv1)
            End If
            punvs.Aggiungi(rv2)
            If p = RIS_num_elv - 2 Then
                punvs.Aggiungi(rv1)
            End If

            dis.AggiungiSegmento(rv1, rv2, "", System.Drawing.Color.FromArgb(255, 255, 180, 20), stileslinea.Indice)

            ' Labels print the unclamped value, so a clamped bar can carry a number beyond 10000.
            ' Walls of type a_ca get a "( - )" placeholder where the fs would be.
            If ret = RisultatoVerificaMuro.Nessuno Then
                st = g_dp.UnitaMisura.TestoNumero(RIS_sol_elv_TensClsMax(p, ccas), UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito.OpzioniNumero)
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    st += " ( - )"
                End If
                ' Positive values are labelled 5 units right of the bar end and left-aligned; zero
                ' and negative values are labelled 5 units left and right-aligned, so the text
                ' points away from the baseline.
                If RIS_sol_elv_TensClsMax(p, ccas) > 0 Then
                    dis.AggiungiTesto(rv2.Traslato(5, 0), st, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Centrale), "", Color.Black, stiletestonessuno.Indice)
                Else
                    dis.AggiungiTesto(rv2.Traslato(-5, 0), st, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Centrale), "", Color.Black, stiletestonessuno.Indice)
                End If
            Else
                ' For a_ca walls the label adds fs rounded to one decimal, for example 0.87
                ' becomes "(0.9)".
                st = g_dp.UnitaMisura.TestoNumero(RIS_sol_elv_TensClsMax(p, ccas), UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito.OpzioniNumero)
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    st += " (" & System.Math.Round(RIS_sol_elv_TensCls_fs(p, ccas), 1).ToString & ")"
                End If
                ' The style depends only on fs: 1 or more gets the green style, below 1 gets the
                ' red one.
                If RIS_sol_elv_TensCls_fs(p, ccas) >= 1 Then
                    If RIS_sol_elv_TensClsMax(p, ccas) > 0 Then
                        dis.AggiungiTesto(rv2.Traslato(5, 0), st, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Centrale), "", Color.Black, stiletestosuperata.Indice)
                    Else
                        dis.AggiungiTesto(rv2.Traslato(-5, 0), st, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Centrale), "", Color.Black, stiletestosuperata.Indice)
                    End If
                Else
                    If RIS_sol_elv_TensClsMax(p, ccas) > 0 Then
                        dis.AggiungiTesto(rv2.Traslato(5, 0), st, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Centrale), "", Color.Black, stiletestoliv60.Indice)
                    Else
                        dis.AggiungiTesto(rv2.Traslato(-5, 0), st, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Centrale), "", Color.Black, stiletestoliv60.Indice)
                    End If
                End If

            End If

        Next

        ' Draws the outline collected in punvs, stroked in the bar colour and filled with
        ' stileretinodiag.
        dis.AggiungiPoligono(punvs, "", System.Drawing.Color.FromArgb(255, 255, 180, 20), stileslinea.Indice, stileretinodiag.Indice)

        'Colonna

        If ESG1_tipo = Tipo_Muro.a_ca Then
            ' Title box at the frame's corner, as wide as the frame, with the stress unit symbol
            ' appended. For a_ca walls "(fs)" follows the symbol, matching the bracketed numbers
            ' on the labels.
            dis.AggiungiCasellaTesto(p1, (p2.x - p1.x), 30, _
                                     lin_txt_("- Tensioni -" & vbCrLf & " Cls ", _
                                              "- Stress -" & vbCrLf & " Conc ", _
                                              "- Contrainte -" & vbCrLf & " Beton ", _
                                              lc) & _
                                              g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito.OpzioniSimbolo) & "(fs)", _
                                     0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centrale, MideVan.G2d.AllinVert.Centrale), _
                                     MideVan.Cad.MCAdattamento.AllineaAlTesto, MideVan.G2d.MarginiRett.Uguali(2), "", Color.Black, stiletestoliv.Indice)

        Else
            dis.AggiungiCasellaTesto(p1, (p2.x - p1.x), 30, _
                                     lin_txt_("- Tensioni Max -" & vbCrLf & " Muratura ", _
                                              "- Max Stress -" & vbCrLf & " Masonry ", _
                                              "- Contrainte Max -" & vbCrLf & " Maçonnerie ", _
                                              lc) & _
                                              g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito.OpzioniSimbolo), _
                                     0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centrale, MideVan.G2d.AllinVert.Centrale), _
                                     MideVan.Cad.MCAdattamento.AllineaAlTesto, MideVan.G2d.MarginiRett.Uguali(2), "", Color.Black, stiletestoliv.Indice)
        End If


        ' Status dot offset (10, 15) from p1: a black circle of radius 8 under a coloured one of
        ' radius 7 gives a 1-unit ring. The centre is green for Superata, red for NonSuperata and
        ' grey for any other result.
        Select Case ret
            Case RisultatoVerificaMuro.Superata
                dis.AggiungiCerchio(p1.Traslato(10, 15), 8, "", System.Drawing.Color.Black, 0, 0)
                dis.AggiungiCerchio(p1.Traslato(10, 15), 7, "", System.Drawing.Color.LightGreen, 0, 0)
            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCerchio(p1.Traslato(10, 15), 8, "", System.Drawing.Color.Black, 0, 0)
                dis.AggiungiCerchio(p1.Traslato(10, 15), 7, "", System.Drawing.Color.Red, 0, 0)
            Case Else
                dis.AggiungiCerchio(p1.Traslato(10, 15), 8, "", System.Drawing.Color.Black, 0, 0)
                dis.AggiungiCerchio(p1.Traslato(10, 15), 7, "", System.Drawing.Color.LightGray, 0, 0)
        End Select

    End Sub

End Module
