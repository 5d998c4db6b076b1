' Draws three kinds of result annotation into a CAD drawing for one load case:
' anchor-reinforcement forces as text boxes, the critical global-stability slip surface with its
' centre and factor of safety, and the foundation bending-moment diagram. Each procedure reads
' module-level result arrays indexed by the case number and registers its own stroke, hatch and
' text styles through dis.Stili. It then adds geometry that refers to those styles by Indice. All
' three share the tmp_dis_grad switch between flat and linear-gradient backgrounds, and the lc
' language code used for labels.
Partial Module Disegni

    ''' <summary>
    ''' Builds a multi-line summary of anchor tension and shear demand and resistance for case ccas,
    ''' then places a title box and a body box near the point cp2_cx(1,0), cp2_cz(1,0); nothing is
    ''' drawn when fe_armF_anccos_si is False.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_armfis(ByVal dis As MideVan.ICadDisegno, _
                                            ByVal ccas As Int32, _
                                            ByVal lc As String)
        ' disegno normale 0x per finestra performances

        If fe_armF_anccos_si = False Then Exit Sub

        Dim coloreTesto As System.Drawing.Color
        Dim dxx As Double, dyy As Double, ires0 As Int32
        Dim spc0 As MideVan.G2dPunto
        Dim tmp1 As RisultatoVerificaMuro, tmp2 As RisultatoVerificaMuro, tmp3 As RisultatoVerificaMuro

        Dim sola As String, riga As String
        Dim stl1 As MideVan.CadStileTesto, stl2 As MideVan.CadStileTesto
        Dim ris As Boolean, tmp_funz As Boolean
        ' --------------------------------------------------
        ' creo script sola
        ' --------------------------------------------------

        sola = String.Empty

        ' The Td demand line appears only when option a and at least one of its alfa/beta checks
        ' are on; the same guard is repeated below, so Trd lines never appear without their
        ' demand.
        If fe_armF_anccos_arm_a_si = True Then
            If fe_armF_anccos_arm_a_alfa_si = True _
            OrElse fe_armF_anccos_arm_a_beta_si = True Then
                sola &= "- Td = "
                sola &= g_dp.UnitaMisura.TestoMisura(RIS_AFis_tspt(ccas), MideVan.UMisConvenzioni.Tipologia.Forza, MideVan.UMis.OpzTesto.Predefinito)
                sola &= ControlChars.NewLine
            End If
        End If
        If fe_armF_anccos_arm_b_si = True Then
            sola &= "- Vsd = "
            sola &= g_dp.UnitaMisura.TestoMisura(RIS_AFis_ttag(ccas), MideVan.UMisConvenzioni.Tipologia.Forza, MideVan.UMis.OpzTesto.Predefinito)
            sola &= ControlChars.NewLine
        End If

        ' The dashed separator is always added, even when no demand lines were written above it.
        sola &= " - - - - - - - - - " & ControlChars.NewLine

        ' The boolean overload of RisultatiPerCaso tells whether the tension and shear checks
        ' apply to this case; when neither applies, a single "not needed" message replaces all
        ' resistance lines.
        ris = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTiro, ccas)
        tmp_funz = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTaglio, ccas)


        If ris = False AndAlso tmp_funz = False Then
            ' The comparison ignores case, so "EN" also selects English; every other code, French
            ' included, gets the Italian text here because lin_txt_ is not used for this message.
            If String.Compare(lc, "en", True) = 0 Then
                sola &= "verification not needed"
            Else
                sola &= "verifica non prevista"
            End If
        Else
            If fe_armF_anccos_arm_a_si = True Then
                If fe_armF_anccos_arm_a_alfa_si = True _
                OrElse fe_armF_anccos_arm_a_beta_si = True Then
                    ' Resistances are listed only for a strictly positive demand; with Td = 0
                    ' nothing follows the separator in this branch.
                    If ris = True AndAlso RIS_AFis_tspt(ccas) > 0 Then
                        If fe_armF_anccos_arm_a_alfa_si = True Then
                            sola &= "- Trd,a = "
                            sola &= g_dp.UnitaMisura.TestoMisura(RIS_AFis_arm_a_r1(ccas), MideVan.UMisConvenzioni.Tipologia.Forza, MideVan.UMis.OpzTesto.Predefinito)
                            sola &= ControlChars.NewLine
                        End If
                        If fe_armF_anccos_arm_a_beta_si = True Then
                            sola &= "- Trd,b = "
                            sola &= g_dp.UnitaMisura.TestoMisura(RIS_AFis_arm_a_r2(ccas), MideVan.UMisConvenzioni.Tipologia.Forza, MideVan.UMis.OpzTesto.Predefinito)
                            sola &= ControlChars.NewLine
                        End If

                        If String.Compare(lc, "en", True) = 0 Then
                            ' Math.Round to two decimals turns 1.4567 into 1.46; ToString then
                            ' formats it with the current culture's decimal separator.
                            sola &= "      - sf = " & Math.Round(RIS_AFis_arm_a_Fstr(ccas), 2).ToString
                        Else
                            sola &= "      - fs = " & Math.Round(RIS_AFis_arm_a_Fstr(ccas), 2).ToString
                        End If
                        sola &= ControlChars.NewLine

                    End If
                End If
            End If

            If fe_armF_anccos_arm_b_si = True Then
                ' The shear block ends without a trailing newline, so it is always the last text
                ' in the box.
                If tmp_funz = True AndAlso RIS_AFis_ttag(ccas) > 0 Then
                    sola &= "- Vrd = "
                    sola &= g_dp.UnitaMisura.TestoMisura(RIS_AFis_arm_b_rt(ccas), MideVan.UMisConvenzioni.Tipologia.Forza, MideVan.UMis.OpzTesto.Predefinito)
                    sola &= ControlChars.NewLine
                    If String.Compare(lc, "en", True) = 0 Then
                        sola &= "      - sf = " & Math.Round(RIS_AFis_arm_b_Fstr(ccas), 2).ToString
                    Else
                        sola &= "      - fs = " & Math.Round(RIS_AFis_arm_b_Fstr(ccas), 2).ToString
                    End If
                End If
            End If

        End If


        ' The New object is replaced at once by the style that AggiungiStileTesto registers in the
        ' drawing; only the registered style's Indice is used later, for the 0.5 body text.
        stl1 = New MideVan.CadStileTesto
        stl1 = dis.Stili.AggiungiStileTesto(0.5F, "Arial", True)
        With stl1
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
            .RiempimentoBordo.Colore = Drawing.Color.Black
            .RiempimentoSfondo.Colore = Drawing.Color.WhiteSmoke
        End With

        stl2 = New MideVan.CadStileTesto
        ' Height 0.8 is used for the title; with tmp_dis_grad True its background becomes a
        ' gradient at angle 90 instead of a flat fill.
        stl2 = dis.Stili.AggiungiStileTesto(0.8F, "Arial", True)
        With stl2
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
            .RiempimentoBordo.Colore = Drawing.Color.Green
            If tmp_dis_grad = False Then
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
                .RiempimentoSfondo.Colore = Drawing.Color.FromArgb(255, 255, 242, 230)
            Else
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Gradiente_Lineare
                .RiempimentoSfondo.GradLinColore0 = Drawing.Color.FromArgb(255, 255, 224, 192)
                .RiempimentoSfondo.GradLinColore1 = Drawing.Color.White
                .RiempimentoSfondo.GradLinAngolo = 90
            End If
        End With

        ' la descrizione è sempre relativa al risulato finale
        tmp1 = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTiro, ccas, -1, dyy, dxx)
        tmp2 = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTaglio, ccas, -1, dyy, dxx)
        ' The overall outcome combines the tension and shear results; Superata gives green,
        ' NonSuperata red and any other value black, and that colour is applied to both boxes.
        ires0 = CInt(CombinaTipoRisultati(tmp1, tmp2))

        riga = lin_txt_("Arm. fissaggio ", "Anchor reinf. ", "Ferraillage d'ancrage", lc)

        Select Case ires0

            Case RisultatoVerificaMuro.Superata

                coloreTesto = Drawing.Color.Green

            Case RisultatoVerificaMuro.NonSuperata

                coloreTesto = Drawing.Color.Red

            Case Else

                coloreTesto = Drawing.Color.Black

        End Select

        ' Both boxes are offset from this point by -50 in x; the body's y offset plus its height,
        ' 4 + 41, equals the title's y offset of 45, so the two boxes stack vertically.
        spc0 = New MideVan.G2dPunto(cp2_cx(1, 0), cp2_cz(1, 0))

        With dis
            .AggiungiCasellaTesto(spc0.Traslato(-50, 45), 50, 15, riga, 0.0, New MideVan.G2d.Allineamento(0, 0), _
                                  MideVan.Cad.MCAdattamento.CSXFSting, _
                                  MideVan.G2d.MarginiRett.Uguali(2), "", coloreTesto, stl2.Indice)
            .AggiungiCasellaTesto(spc0.Traslato(-50, 4), 50, 41, sola, 0, New MideVan.G2d.Allineamento(-1, 0), _
                            MideVan.Cad.MCAdattamento.CSXFSting, _
                            MideVan.G2d.MarginiRett.Uguali(2), "", coloreTesto, stl1.Indice)
        End With

    End Sub

    ''' <summary>
    ''' Draws the critical slip surface for case ic as a dashed polyline, a radius-15 circle at the
    ''' critical centre, and a title and detail box anchored at the surface's last vertex.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_stg(ByVal dis As MideVan.ICadDisegno, _
                                         ByVal ic As Int32, _
                                         ByVal lc As String)

        Dim spc0 As MideVan.G2dPunto, spc1 As MideVan.G2dPunto
        Dim stl1 As MideVan.CadStileTratto
        Dim linea As MideVan.G2dPolilinea
        Dim sola As String

        Dim st2 As MideVan.CadStileTesto, st3 As MideVan.CadStileTesto

        ' A negative centre index means no critical centre is stored; exiting here keeps -1 from
        ' being used to index STB1_Ctr_x and STB1_Ctr_z.
        If RIS_Sp_Ic(ic) < 0 Then Exit Sub

        ' At least one point is required, because the label anchor reads vertex spnpt - 1.
        If RIS_Sp_spnpt(ic) <= 0 Then Exit Sub

        stl1 = dis.Stili.AggiungiStileTratto(0.25F, False)
        With stl1
            ' The dash pattern is 1 unit drawn, then 0.5 unit blank.
            .Tratto.Tratteggio = New Single() {1.0F, 0.5F}
            .UsaRiempimento = False
        End With

        ' ---------------------------------------------------------------------
        ' output stringa - - - - - - - - - - - - - - - - - - - - - - - - - - - 
        ' inizio con centro e quindi calcolo ultimo punto
        ' ---------------------------------------------------------------------
        st2 = New MideVan.CadStileTesto
        st2 = dis.Stili.AggiungiStileTesto(0.5F, "Arial", False)
        With st2
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
            .RiempimentoBordo.Colore = Drawing.Color.Black
            .RiempimentoSfondo.Colore = Drawing.Color.WhiteSmoke
        End With

        st3 = New MideVan.CadStileTesto
        st3 = dis.Stili.AggiungiStileTesto(0.8F, "Arial", False)
        With st3
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
            .RiempimentoBordo.Colore = Drawing.Color.Green
            If tmp_dis_grad = False Then
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
                .RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(Drawing.Color.LightGreen, 1)
            Else
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Gradiente_Lineare
                .RiempimentoSfondo.GradLinColore0 = Drawing.Color.DarkGreen
                .RiempimentoSfondo.GradLinColore1 = Drawing.Color.White
                .RiempimentoSfondo.GradLinAngolo = 90
            End If
        End With

        ' The polyline is sized to the point count, and each vertex is copied from the x/z arrays
        ' by the same index.
        linea = New MideVan.G2dPolilinea(RIS_Sp_spnpt(ic))
        For i As Int32 = 0 To RIS_Sp_spnpt(ic) - 1
            linea.Vertice(i) = New MideVan.G2dPunto(RIS_Sp_spcx(ic, i), RIS_Sp_spcz(ic, i))
        Next

        spc0 = New MideVan.G2dPunto(STB1_Ctr_x(RIS_Sp_Ic(ic)), STB1_Ctr_z(RIS_Sp_Ic(ic)))

        ' Colours: green when the check applies and the factor exceeds 1, red when it is 1 or less
        ' (exactly 1.00 is red), and light grey when the check does not apply to this case.
        If RisultatiPerCaso(TipoVerificaMuro.GeoStabilitaGlobale, ic) = True Then

            If RIS_Sp_FsCen(ic, RIS_Sp_Ic(ic)) > 1 Then
                dis.Stili.AttivaStileTratto(stl1.Indice)
                dis.AggiungiPolilinea(linea, String.Empty, Drawing.Color.Green)
                ' Stroke style 1 and hatch 0 are reactivated before the circle, so it does not
                ' inherit the dashed stroke used for the polyline.
                dis.Stili.AttivaStileTratto(1)
                dis.Stili.AttivaStileRetino(0)
                dis.AggiungiCerchio(spc0, 15, String.Empty, Drawing.Color.Green)
            Else
                dis.Stili.AttivaStileTratto(stl1.Indice)
                dis.AggiungiPolilinea(linea, String.Empty, Drawing.Color.Red)
                dis.Stili.AttivaStileTratto(1)
                dis.Stili.AttivaStileRetino(0)
                dis.AggiungiCerchio(spc0, 15, String.Empty, Drawing.Color.Red)
            End If

        Else
            ' nulla
            dis.Stili.AttivaStileTratto(stl1.Indice)
            dis.AggiungiPolilinea(linea, String.Empty, Drawing.Color.LightGray)

            dis.Stili.AttivaStileTratto(1)
            dis.Stili.AttivaStileRetino(0)
            dis.AggiungiCerchio(spc0, 15, String.Empty, Drawing.Color.LightGray)
        End If

        ' The labels hang from the final vertex of the surface, not from the circle centre.
        spc1 = New MideVan.G2dPunto(RIS_Sp_spcx(ic, RIS_Sp_spnpt(ic) - 1), RIS_Sp_spcz(ic, RIS_Sp_spnpt(ic) - 1))

        dis.Stili.AttivaStileTesto(st3.Indice)
        ' This 70-wide box is offset -35 in x, so it spans 35 units on each side of the anchor's
        ' x.
        dis.AggiungiCasellaTesto(spc1.Traslato(-35, 42), 70, 15, _
                                 lin_txt_("Stab. globale ", "Global stab. ", "Stabilité générale ", lc), 0.0, _
                                 New MideVan.G2d.Allineamento(0, 0), _
                                 MideVan.Cad.MCAdattamento.CSXFSting, _
                                 MideVan.G2d.MarginiRett.Uguali(2), "", Drawing.Color.Black, st3.Indice)

        sola = String.Empty
        If String.Compare(lc, "en", True) = 0 Then
            sola = "Method: "
            ' Only Fellenius and simplified Bishop have names; any other method leaves just
            ' "Method: " on the first line.
            Select Case RIS_Sp_Mc(ic)
                Case MideVan.Geo.MCalPendioEquLimite.Fellenius
                    sola &= "Fellenius"
                Case MideVan.Geo.MCalPendioEquLimite.BishopSemplificato
                    sola &= "Bishop simpl."
            End Select
            sola &= System.Environment.NewLine
            ' The centre index is shown 1-based, so stored index 0 reads "Center: 1".
            sola &= String.Format("Center: {0}", RIS_Sp_Ic(ic) + 1)
            sola &= System.Environment.NewLine
            ' N2 prints two decimals with culture-dependent separators, for example 1.234 as 1.23.
            sola &= String.Format("Safety fact.: {0:N2}", RIS_Sp_FsCen(ic, RIS_Sp_Ic(ic)))
        Else
            sola = "Metodo: "
            Select Case RIS_Sp_Mc(ic)
                Case MideVan.Geo.MCalPendioEquLimite.Fellenius
                    sola &= "Fellenius"
                Case MideVan.Geo.MCalPendioEquLimite.BishopSemplificato
                    sola &= "Bishop sempl."
            End Select
            sola &= System.Environment.NewLine
            sola &= String.Format("Centro: {0}", RIS_Sp_Ic(ic) + 1)
            sola &= System.Environment.NewLine
            sola &= String.Format("Fattore di sic.: {0:N2}", RIS_Sp_FsCen(ic, RIS_Sp_Ic(ic)))
        End If


        dis.Stili.AttivaStileTesto(st2.Indice)
        dis.Stili.AttivaStileTesto(st2.Indice)

        ' This call passes no style index, so it relies on st2 having been activated just above;
        ' its y offset plus height, 18 + 24, equals the title's offset of 42.
        dis.AggiungiCasellaTesto(spc1.Traslato(-35, 18), 70, 24, _
                                 sola, 0.0, _
                                 New MideVan.G2d.Allineamento(-1, 0), _
                                 MideVan.Cad.MCAdattamento.CSXFSting, _
                                 MideVan.G2d.MarginiRett.Uguali(2), "", Drawing.Color.Black)

    End Sub

    ''' <summary>
    ''' Draws the foundation bending-moment diagram for case ccas. It is shifted by Dxp along x and
    ''' fitted into a band of height opz_larg_grafici that ends at Yp. The drawing includes a frame,
    ''' a filled area, a hatched sub-area between two FEM nodes, value labels and a rotated title;
    ''' rel selects the label text size.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_Mom(ByVal dis As MideVan.ICadDisegno, _
                                             ByVal ccas As Int32, _
                                             ByVal Dxp As Double, _
                                             ByVal Yp As Double, _
                                             ByVal lc As String, _
                                             Optional ByVal rel As Boolean = False)

        ' ys0 posizione quota zero delle sollecitazioni
        Dim mx As Double, mi As Double, fatt As Double, stl0 As MideVan.CadStileRetino
        Dim puntoA1 As MideVan.G2dPunto, puntoA2 As MideVan.G2dPunto
        Dim puntoB1 As MideVan.G2dPunto, puntoB2 As MideVan.G2dPunto
        Dim stl1 As MideVan.CadStileTratto, stl2 As MideVan.CadStileTesto
        Dim pol0 As MideVan.G2dPoligono, pol1 As MideVan.G2dPoligono
        Dim lxtFonte As Double
        Dim stlR1 As MideVan.CadStileRetino
        Dim colP0 As System.Drawing.Color, colN0 As System.Drawing.Color
        Dim puntoDxp As MideVan.G2dPunto
        Dim l0 As Double, l1 As Double
        Dim lb1 As Double, quoB1 As Double
        Dim pol As MideVan.G2dPoligono
        Dim punto0 As MideVan.G2dPunto
        Dim i As Int32, s0 As String, s1 As String

        ' ParColor(11) fills the diagram and title background, while ParColor(12) outlines the
        ' title box.
        colP0 = g_dp.ParGlo(0).ParColor(11)

        colN0 = g_dp.ParGlo(0).ParColor(12)

        stl0 = dis.Stili.AggiungiStileRetino(False)

        With stl0
            .UsaRiempimento = True
            If tmp_dis_grad = False Then
                .Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
                .Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(colP0, 0.5)
            Else
                .Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Gradiente_Lineare
                .Riempimento.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(colP0, 1)
                .Riempimento.GradLinColore1 = MideVan.Col.MoltiplicaAlpha(colP0, 0.1)
                .Riempimento.GradLinAngolo = 0
            End If
        End With

        Dim stlR2 As MideVan.CadStileRetino = dis.Stili.AggiungiStileRetino(False)

        stlR2.UsaRiempimento = True

        stlR2.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno

        stlR2.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Tratteggio
        stlR2.Riempimento.MotivoStile = MideVan.CadDatiTinta.StileMotivo.Orizzontale
        stlR2.Riempimento.MotivoColore = Drawing.Color.LightGray
        stlR2.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(System.Drawing.Color.WhiteSmoke, 0.5)


        ' scelta stile testo in funz delle opzioni
        If rel = True Then

            ' The label text height comes from global ParDouble(18) when rel is True, otherwise
            ' from ParDouble(17).
            stl2 = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)

        Else

            stl2 = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)

        End If

        With stl2
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
            .RiempimentoBordo.Colore = Drawing.Color.Black
            .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
            .RiempimentoSfondo.Colore = Drawing.Color.WhiteSmoke
        End With

        Dim stlT1 As MideVan.CadStileTesto = dis.Stili.AggiungiStileTesto(1.0F, "Arial", True)
        With stlT1
            .UsaSfondo = True
            .UsaBordo = True
            .TrattoBordo.Spessore = 0.01F
            .RiempimentoBordo.Colore = colN0
            If tmp_dis_grad = False Then
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
                .RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(colP0, 0.5)
            Else
                .RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Gradiente_Lineare
                .RiempimentoSfondo.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(colP0, 1)
                .RiempimentoSfondo.GradLinColore1 = System.Drawing.Color.White
                .RiempimentoSfondo.GradLinAngolo = 0
            End If
        End With

        ' ---------------------------------------------------------------------
        ' stile linea - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' ---------------------------------------------------------------------
        stl1 = dis.Stili.AggiungiStileTratto(0.01F, True)
        ' This thin stroke with an empty fill is shared by the frame, the ordinate segments and
        ' both diagram polygons.
        stl1.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
        stl1.Riempimento.Colore = Drawing.Color.Fuchsia
        stl1.UsaRiempimento = True

        ' massimo e minimo sulle fondazioni

        mx = RIS_sol_fnd_Mom(0, ccas)
        ' Index 0 seeds the search, so the loops start at 1; RIS_num_fnd must be at least 1, and
        ' with a single station mx equals mi.
        For i = 1 To RIS_num_fnd - 1
            mx = Math.Max(mx, RIS_sol_fnd_Mom(i, ccas))
        Next
        mi = RIS_sol_fnd_Mom(0, ccas)
        For i = 1 To RIS_num_fnd - 1
            mi = Math.Min(mi, RIS_sol_fnd_Mom(i, ccas))
        Next

        ' fattore scala x/y  
        lxtFonte = 1
        ' The scale maps the range mx - mi onto the band height; for mi = -20, mx = 30 and a band
        ' of 25, each unit of moment is 0.5 drawing units. Equal values keep the scale at 1, and
        ' every point plots at lb1.
        If mx - mi > 0 Then

            lxtFonte = (opz_larg_grafici) / (mx - mi)

        End If

        ' lis01 quota da dove inizia il diagramma verso il basso in senso z
        lb1 = Yp - opz_larg_grafici

        pol0 = New MideVan.G2dPoligono
        pol1 = New MideVan.G2dPoligono

        ' definisco valore del nodo da 
        ' confronti stampo zero
        quoB1 = 0.0
        ' quoB1 is the baseline value: it stays 0 when the moments change sign, becomes mi when
        ' all are positive and mx when all are negative. With mi = 5 and mx = 12, the baseline
        ' sits at y = lb1, the bottom of the band.
        If mx > 0 AndAlso mi > 0 Then
            ' tutto in positivo - spostato verso l'alto
            quoB1 = mi
        ElseIf mx < 0 AndAlso mi < 0 Then
            ' tutto in negativo - spostato verso il basso
            quoB1 = mx
        End If

        stlR1 = dis.Stili.AggiungiStileRetino(False)

        With stlR1
            .UsaRiempimento = True

            .Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Vuoto
            .Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(System.Drawing.Color.WhiteSmoke, 0.8)

        End With

        ' The frame extends 10 units beyond the first and last stations, and half of
        ' opz_dist_grafici below lb1 and above lb1 + opz_larg_grafici, which is Yp.
        puntoA1 = New MideVan.G2dPunto(RIS_quo_fnd(0) - 10 + Dxp, lb1 - opz_dist_grafici * 0.5)
        puntoA2 = New MideVan.G2dPunto(RIS_quo_fnd(RIS_num_fnd - 1) + 10 + Dxp, lb1 + opz_larg_grafici + opz_dist_grafici * 0.5)

        ' Five vertices are used so that the rectangle closes by repeating the first vertex.
        pol = New MideVan.G2dPoligono(5)
        pol.Vertice(0) = puntoA1
        pol.Vertice(1) = New MideVan.G2dPunto(puntoA2.x, puntoA1.y)
        pol.Vertice(2) = puntoA2
        pol.Vertice(3) = New MideVan.G2dPunto(puntoA1.x, puntoA2.y)
        pol.Vertice(4) = pol.Vertice(0)

        dis.AggiungiPoligono(pol, "", Drawing.Color.Red, stl1.Indice, stlR1.Indice)

        ' larghezza massima iniziale
        l0 = 0.0
        l1 = 0.0

        ' unica mensola a sbalzo
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            If ESG1_mensF_tipo = 0 Then
                ' xqt uno dei due (sx/dx) è il punto di rifrimento
                l0 = ESG1_mensF_0_c
                l1 = ESG1_mensF_0_c
            ElseIf ESG1_mensF_tipo = 1 Then
                ' occhio a incurvare
                l0 = ESG1_mensF_1_c
                l1 = ESG1_mensF_1_e
            End If
        End If

        For i = 0 To RIS_num_fnd - 1

            ' Each station maps to y = lb1 + (value - mi) * lxtFonte; B1 is the baseline point and
            ' B2 is the moment value at the same x.
            puntoB1 = New MideVan.G2dPunto(RIS_quo_fnd(i) + Dxp, lb1 + (quoB1 - mi) * lxtFonte)
            puntoB2 = New MideVan.G2dPunto(RIS_quo_fnd(i) + Dxp, lb1 + (RIS_sol_fnd_Mom(i, ccas) - mi) * lxtFonte)

            ' pol0 starts and ends on the baseline and visits every value point in between, giving
            ' a closed area under the curve.
            If i = 0 Then pol0.Aggiungi(puntoB1)

            ' pol1 gathers stations between the left node minus l1 and the right node plus l0. The
            ' boundaries are matched by exact equality, so the baseline closes this sub-area only
            ' when a station's x equals a boundary exactly.
            If puntoB2.x = f2d.fem_nod(FEM_pFsx0, 0) - l1 + Dxp Then
                pol1.Aggiungi(puntoB1)
                pol1.Aggiungi(puntoB2)
            ElseIf puntoB2.x > f2d.fem_nod(FEM_pFsx0, 0) - l1 + Dxp And puntoB2.x < f2d.fem_nod(FEM_pFdx0, 0) + l0 + Dxp Then
                pol1.Aggiungi(puntoB2)
            ElseIf puntoB2.x = f2d.fem_nod(FEM_pFdx0, 0) + l0 + Dxp Then
                pol1.Aggiungi(puntoB2)
                pol1.Aggiungi(puntoB1)
            End If

            pol0.Aggiungi(puntoB2)

            If i = RIS_num_fnd - 1 Then
                pol0.Aggiungi(puntoB1)
            End If

            ' primo punto è sempre in alto, quindi le linee
            ' sono tutte verso il basso
            dis.AggiungiSegmento(puntoB1, puntoB2, "", Drawing.Color.FromArgb(255, 255, 180, 20), stl1.Indice)


            ' Positive values are labelled 5 units above the tip and zero or negative values 5
            ' units below, with opposite vertical alignment so the text sits clear of the diagram.
            If RIS_sol_fnd_Mom(i, ccas) > 0 Then
                s0 = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_Mom(i, ccas), MideVan.UMisConvenzioni.Tipologia.Momento, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(puntoB2.Traslato(0, 5), s0, 0, _
                                  New MideVan.G2d.Allineamento(0, 1), "", Drawing.Color.Black, stl2.Indice)
            Else
                s1 = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_Mom(i, ccas), MideVan.UMisConvenzioni.Tipologia.Momento, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(puntoB2.Traslato(0, -5), s1, 0, _
                                  New MideVan.G2d.Allineamento(0, -1), "", Drawing.Color.Black, stl2.Indice)
            End If

        Next

        ' pol0 gets the colP0 fill style; pol1 is added afterwards with the horizontal-hatch
        ' style, so it is laid over the filled area.
        dis.AggiungiPoligono(pol0, "", Drawing.Color.FromArgb(255, 255, 180, 20), stl1.Indice, stl0.Indice)
        dis.AggiungiPoligono(pol1, "", Drawing.Color.FromArgb(255, 255, 180, 20), stl1.Indice, stlR2.Indice)
        punto0 = New MideVan.G2dPunto(RIS_quo_fnd(0), lb1 + (0.5 * (mx + mi) - mi) * lxtFonte)
        ' The title box sits at the frame corner, its width equals the frame height, and it is
        ' rotated by π/2, so the text runs vertically along the frame's height.
        dis.AggiungiCasellaTesto(puntoA1, puntoA2.y - puntoA1.y, 30, _
                                 lin_txt_("- Momento -", "- Bending M. -", "- Moment fléchissant -", lc) & ControlChars.NewLine & _
                                 g_dp.UnitaMisura.TestoSimbolo(MideVan.UMisConvenzioni.Tipologia.Momento, MideVan.UMis.OpzTesto.Predefinito.OpzioniSimbolo), _
                                 Math.PI / 2, _
                                 New MideVan.G2d.Allineamento(0, 0), _
                                 MideVan.Cad.MCAdattamento.CSXFSting, _
                                 MideVan.G2d.MarginiRett.Uguali(2), "", Drawing.Color.Black, stlT1.Indice)
    End Sub

End Module
