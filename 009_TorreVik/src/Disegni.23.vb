' Annotates a structural drawing with the results of one load case, ccas, for three kinds of
' element: piles, the shear key and horizontal constraints. Each method exits at once when a
' global flag turns its element off. It then reads global result arrays indexed by ccas and builds
' a multi-line text with unit-formatted values and sign arrows. It adds two text styles to the
' drawing and places two text boxes near the element: a title box in the larger style and a value
' box in the smaller one. The language code lc selects English labels when it equals "en" ignoring
' case, and the other labels otherwise.
Imports System.Math
Imports System.Drawing
Imports MideVan
Imports MideVan.G2d
Imports MideVan.G3d
Imports MideVan.Cad
Imports MideVan.Sim

Partial Module Disegni

#Region " Sollecitazioni ."

    ''' <summary>
    ''' For each pile, writes its N, T and M values for case ccas, then the resistance and
    ''' safety-factor lines of whichever pile checks apply. The boxes are placed relative to the
    ''' pile's FEM node, whose coordinates come from f2d.fem_nod via FEM_pPal(i), and are coloured
    ''' by the pile's combined check result.
    ''' </summary>
    Sub DisegnaSollecitazioni_pal(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal lc As String)
        If Not ESG1_pali_si Then Exit Sub
        Dim i As Integer
        For i = 0 To ESG1_pali_num - 1
            Dim colore As Color
            'linea carichi
            Dim v_kpt = RIS_Pal_N(i, ccas) * ESG1_pali_dst_P(i) / ESG1_intmod_val
            Dim v_kpn = -RIS_Cp_pal_N(ccas, i)
            Dim v_kpp = RIS_Pal_T(i, ccas) * ESG1_pali_dst_P(i) / ESG1_intmod_val
            Dim v_kpm = RIS_Pal_M(i, ccas) * ESG1_pali_dst_P(i) / ESG1_intmod_val
            'blocco carichi
            Dim i_car_t As String = String.Empty
            i_car_t &= "- N " & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniSimbolo) & " = "
            ' Only the magnitude is printed, rounded to a whole number by Math.Round's default
            ' round-half-to-even, and the sign is shown by the arrow. For example, v_kpt = -12.6
            ' prints "13" with the second arrow, and 2.5 prints "2" with the first. Zero counts as
            ' non-negative.
            If v_kpt >= 0 Then
                i_car_t &= Math.Round(v_kpt).ToString & " " & ChrW(8595)
            Else
                i_car_t &= Math.Round(-v_kpt).ToString & " " & ChrW(8593)
            End If
            i_car_t &= " ("
            If v_kpn >= 0 Then
                i_car_t &= Math.Round(v_kpn).ToString & " " & ChrW(8595)
            Else
                i_car_t &= Math.Round(-v_kpn).ToString & " " & ChrW(8593)
            End If
            i_car_t &= ")"
            i_car_t &= vbCrLf
            i_car_t &= "- T " & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniSimbolo) & " = "
            If v_kpp >= 0 Then
                i_car_t &= Math.Round(v_kpp).ToString & " " & ChrW(8592)
            Else
                i_car_t &= Math.Round(-v_kpp).ToString & " " & ChrW(8594)
            End If
            i_car_t &= vbCrLf
            i_car_t &= "- M " & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Momento, UMis.OpzTesto.Predefinito.OpzioniSimbolo) & " = "
            ' Moments use the same magnitude-plus-glyph scheme: a non-negative value gets
            ' ChrW(8635) and a negative one gets ChrW(8634).
            If v_kpm >= 0 Then
                i_car_t &= Math.Round(v_kpm).ToString & " " & ChrW(8635)
            Else
                i_car_t &= Math.Round(-v_kpm).ToString & " " & ChrW(8634)
            End If
            ' A dashed separator line divides the force values from the check lines below it.
            i_car_t &= vbCrLf & " - - - - - - - - - " & vbCrLf
            '
            Dim verif_c As Boolean = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaCompressione, ccas)
            Dim verif_t As Boolean = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaTrazione, ccas)
            Dim verif_l As Boolean = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaLaterale, ccas)
            ' When none of the three checks applies, a single notice replaces all the resistance
            ' lines.
            If Not (verif_c OrElse verif_t OrElse verif_l) Then
                If String.Compare(lc, "en", True) = 0 Then
                    i_car_t &= "verification not needed"
                Else
                    i_car_t &= "verifica non prevista"
                End If
            Else
                If verif_c Then
                    ' The compression and tension lines exclude each other per pile. Compression
                    ' is shown only when RIS_Cp_pal_N(ccas, i) is zero or negative, and tension
                    ' only when it is positive. So a pile with both checks enabled still lists
                    ' just one of them.
                    If RIS_Cp_pal_N(ccas, i) <= 0 Then
                        i_car_t &= "- Qtc" & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
                        i_car_t &= " = " & g_dp.UnitaMisura.TestoNumero(RIS_Cp_pal_Qc(ccas, i), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniNumero)
                        ' The compression safety factor is appended only when ParIndiceStringa(3)
                        ' of the first global parameter set is not 1. The tension and lateral
                        ' factors are always printed. All three factors are rounded to two
                        ' decimals.
                        If g_dp.ParGlo(0).ParIndiceStringa(3) <> 1 Then
                            i_car_t &= vbCrLf
                            If String.Compare(lc, "en", True) = 0 Then
                                i_car_t &= "      - sf = " & Math.Round(RIS_Cp_pal_Fsc(ccas, i), 2).ToString
                            Else
                                i_car_t &= "      - fs = " & Math.Round(RIS_Cp_pal_Fsc(ccas, i), 2).ToString
                            End If
                        End If
                        ' The break is added only when the lateral block follows, so a compression
                        ' block that ends the text is not followed by an empty line.
                        If verif_l Then i_car_t &= vbCrLf
                    End If
                End If
                If verif_t Then
                    If RIS_Cp_pal_N(ccas, i) > 0 Then
                        i_car_t &= "- Qtt" & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
                        i_car_t &= " = " & g_dp.UnitaMisura.TestoNumero(RIS_Cp_pal_Qt(ccas, i), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniNumero)
                        i_car_t &= vbCrLf
                        If String.Compare(lc, "en", True) = 0 Then
                            i_car_t &= "      - sf = " & Math.Round(RIS_Cp_pal_Fst(ccas, i), 2).ToString
                        Else
                            i_car_t &= "      - fs = " & Math.Round(RIS_Cp_pal_Fst(ccas, i), 2).ToString
                        End If
                        If verif_l Then i_car_t &= vbCrLf
                    End If
                End If
                If verif_l Then
                    i_car_t &= "- Rtr" & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
                    i_car_t &= " = " & g_dp.UnitaMisura.TestoNumero(RIS_Cp_pal_Tr(ccas, i), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniNumero)
                    i_car_t &= vbCrLf
                    If String.Compare(lc, "en", True) = 0 Then
                        i_car_t &= "      - sf = " & Math.Round(RIS_Cp_pal_Fstr(ccas, i), 2).ToString
                    Else
                        i_car_t &= "      - fs = " & Math.Round(RIS_Cp_pal_Fstr(ccas, i), 2).ToString
                    End If
                End If
            End If
            'tipotesto
            Dim ist As CadStileTesto = New CadStileTesto()
            ' Two new styles are added to the drawing for each pile: size 0.5 for the values and
            ' size 0.8 for the title. The text boxes refer to them through their Indice values.
            ist = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
            ist.UsaSfondo = True
            ist.UsaBordo = True
            ist.TrattoBordo.Spessore = 0.01
            ist.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
            ist.RiempimentoBordo.Colore = System.Drawing.Color.Black
            ist.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
            'tipotesto verifiche
            Dim ist_b As CadStileTesto = New CadStileTesto()
            ist_b = dis.Stili.AggiungiStileTesto(0.8, "Arial", True)
            ist_b.UsaSfondo = True
            ist_b.UsaBordo = True
            ist_b.TrattoBordo.Spessore = 0.01
            ist_b.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
            ist_b.RiempimentoBordo.Colore = System.Drawing.Color.Green
            ' tmp_dis_grad switches the title background between a flat fill and a linear gradient
            ' at angle 90 that fades to white.
            If Not tmp_dis_grad Then
                ist_b.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Colore
                ist_b.RiempimentoSfondo.Colore = System.Drawing.Color.FromArgb(&HFF, &HFF, &HF2, &HE6)
            Else
                ist_b.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
                ist_b.RiempimentoSfondo.GradLinColore0 = System.Drawing.Color.FromArgb(&HFF, &HFF, &HE0, &HC0)
                ist_b.RiempimentoSfondo.GradLinColore1 = System.Drawing.Color.White
                ist_b.RiempimentoSfondo.GradLinAngolo = 90
            End If
            Dim verR1 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaCompressione, ccas, i, Nothing, Nothing)
            Dim verR2 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaTrazione, ccas, i, Nothing, Nothing)
            Dim verR3 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaLaterale, ccas, i, Nothing, Nothing)
            ' The three per-pile results are merged pairwise with CombinaTipoRisultati. The single
            ' merged value decides one colour, which is used for both the title box and the value
            ' box.
            Dim verR As RisultatoVerificaMuro = CombinaTipoRisultati(verR1, verR2)
            verR = CombinaTipoRisultati(verR, verR3)
            ' Pile labels are 1-based, so pile index 0 is labelled with 1.
            Dim vs_nomv As String = lin_txt_("Palo ", "Pile ", "Pieu ", lc) & (i + 1).ToString
            Select Case verR
                Case RisultatoVerificaMuro.Superata
                    colore = Color.Green
                Case RisultatoVerificaMuro.NonSuperata
                    colore = Color.Red
                Case Else
                    colore = Color.Black
            End Select
            'punto medio del palo
            Dim punto_med As New G2dPunto(f2d.fem_nod(FEM_pPal(i), 0), f2d.fem_nod(FEM_pPal(i), 1))
            'nome della verifica
            dis.AggiungiCasellaTesto(punto_med.Traslato(-30, 35), 60, 15, vs_nomv, _
                                     0, New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.TrasparenteRidimensionaInfChi, MarginiRett.Uguali(2), _
                                     "", colore, ist_b.Indice)
            'testo dei carichi
            dis.AggiungiCasellaTesto(punto_med.Traslato(-30, 4), 60, 31, i_car_t, _
                                     0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), MCAdattamento.TrasparenteRidimensionaInfChi, MarginiRett.Uguali(2), _
                                     "", colore, ist.Indice)
        Next
    End Sub

    ''' <summary>
    ''' Writes the shear key's acting and resisting moments and its safety factor for case ccas. The
    ''' boxes sit to the right of and below the point read from cp2_cx(2, 0) and cp2_cz(2, 0), and
    ''' are coloured by the Dente check result.
    ''' </summary>
    Sub DisegnaSollecitazioni_den(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal lc As String)
        If Not ESG1_dent_si Then Exit Sub
        'linea carichi
        Dim i_car_t As String = String.Empty
        ' Both moments go through the unit formatter. The safety factor uses plain ToString with
        ' no rounding, unlike the two-decimal factors of the piles.
        Dim t_md As String = g_dp.UnitaMisura.TestoNumero(RIS_D_Ma(ccas), UMisConvenzioni.Tipologia.Momento, UMis.OpzTesto.Predefinito.OpzioniNumero)
        Dim t_mr As String = g_dp.UnitaMisura.TestoNumero(RIS_D_Mr(ccas), UMisConvenzioni.Tipologia.Momento, UMis.OpzTesto.Predefinito.OpzioniNumero)
        ' English uses the labels Msd and Mrd, while the other language uses Mag and Mres.
        If String.Compare(lc, "en", True) = 0 Then
            i_car_t &= "- Msd = " & t_md & vbCrLf & "- Mrd = " & t_mr & vbCrLf & " - - - - - - - - - " & vbCrLf & "      - sf = " & RIS_D_FS(ccas).ToString
        Else
            i_car_t &= "- Mag = " & t_md & vbCrLf & "- Mres = " & t_mr & vbCrLf & " - - - - - - - - - " & vbCrLf & "      - fs = " & RIS_D_FS(ccas).ToString
        End If
        'tipotesto
        Dim ist As CadStileTesto = New CadStileTesto()
        ist = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        ist.UsaSfondo = True
        ist.UsaBordo = True
        ist.TrattoBordo.Spessore = 0.01
        ist.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
        ist.RiempimentoBordo.Colore = System.Drawing.Color.Black
        ist.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
        'tipotesto verifiche
        Dim ist_b As CadStileTesto = New CadStileTesto()
        ist_b = dis.Stili.AggiungiStileTesto(0.8, "Arial", True)
        ist_b.UsaSfondo = True
        ist_b.UsaBordo = True
        ist_b.TrattoBordo.Spessore = 0.01
        ist_b.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
        ist_b.RiempimentoBordo.Colore = System.Drawing.Color.Green
        ' Unlike the pile and constraint titles, this title always gets the gradient background,
        ' whatever the value of tmp_dis_grad.
        ist_b.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
        ist_b.RiempimentoSfondo.GradLinColore0 = System.Drawing.Color.FromArgb(&HFF, &HFF, &HC0, &HFF)
        ist_b.RiempimentoSfondo.GradLinColore1 = System.Drawing.Color.White
        ist_b.RiempimentoSfondo.GradLinAngolo = 90
        'verifica
        Dim colore As Color
        ' Only one result is drawn here, so the element index passed is -1 rather than a loop
        ' index.
        Dim verR As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.Dente, ccas, -1, Nothing, Nothing)
        Dim vs_nomv As String = lin_txt_("Dente", "Shear key", "Bêche", lc)
        Select Case verR
            Case RisultatoVerificaMuro.Superata
                colore = Color.Green
            Case RisultatoVerificaMuro.NonSuperata
                colore = Color.Red
            Case Else
                colore = Color.Black
        End Select
        'coordinate della punto al piede del dente
        Dim punto_med As New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
        'nome della verifica
        dis.AggiungiCasellaTesto(punto_med.Traslato(10, -14), 70, 15, vs_nomv, _
                                 0, New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.TrasparenteRidimensionaInfChi, MarginiRett.Uguali(2), _
                                 "", colore, ist_b.Indice)
        'testo dei carichi
        dis.AggiungiCasellaTesto(punto_med.Traslato(10, -45), 70, 31, i_car_t, _
                                 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), MCAdattamento.TrasparenteRidimensionaInfChi, MarginiRett.Uguali(2), _
                                 "", colore, ist.Indice)
    End Sub

    ''' <summary>
    ''' For each constraint, places a black title and a two-line reaction text at the wall-profile
    ''' point at the constraint's elevation. No check result is looked up, so the colour never
    ''' changes.
    ''' </summary>
    Sub DisegnaSollecitazioni_vin(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal lc As String)
        If Not VINC1_Si Then Exit Sub
        For i As Integer = 0 To VINC1_num - 1
            'punto
            Dim punto_med As New G2dPunto(0, 0)
            ' The x coordinate is computed from the elevation by CalcolaXprfV, so y must be
            ' assigned before x.
            punto_med.y = VINC1_quota(i)
            punto_med.x = CalcolaXprfV(punto_med.y)
            'linea carichi
            Dim i_car_t As String = ""
            If String.Compare(lc, "en", True) = 0 Then
                i_car_t = "horiz. reac."
            Else
                i_car_t = "reaz. oriz."
            End If
            i_car_t &= g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniSimbolo) & " = "
            ' A horizontal reaction of zero or more gets ChrW(8592), while a negative one is
            ' negated and gets ChrW(8594), so only magnitudes appear. Unlike the pile values,
            ' these numbers go through the unit formatter instead of Math.Round.
            If RIS_Vin_reaz_h(i, ccas) >= 0 Then
                i_car_t &= g_dp.UnitaMisura.TestoNumero(RIS_Vin_reaz_h(i, ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniNumero) & " " & ChrW(8592)
            Else
                i_car_t &= g_dp.UnitaMisura.TestoNumero(-RIS_Vin_reaz_h(i, ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniNumero) & " " & ChrW(8594)
            End If
            i_car_t &= vbCrLf
            If String.Compare(lc, "en", True) = 0 Then
                i_car_t &= "bend. reac."
            Else
                i_car_t &= "reaz. momen."
            End If
            i_car_t &= g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Momento, UMis.OpzTesto.Predefinito.OpzioniSimbolo) & " = "
            ' Here a negative moment gets ChrW(8635) and a non-negative one ChrW(8634), which
            ' reverses the pairing used for pile moments.
            If RIS_Vin_reaz_m(i, ccas) < 0 Then
                i_car_t &= g_dp.UnitaMisura.TestoNumero(-RIS_Vin_reaz_m(i, ccas), UMisConvenzioni.Tipologia.Momento, UMis.OpzTesto.Predefinito.OpzioniNumero) & " " & ChrW(8635)
            Else
                i_car_t &= g_dp.UnitaMisura.TestoNumero(RIS_Vin_reaz_m(i, ccas), UMisConvenzioni.Tipologia.Momento, UMis.OpzTesto.Predefinito.OpzioniNumero) & " " & ChrW(8634)
            End If
            'tipotesto
            Dim ist As CadStileTesto = New CadStileTesto()
            ist = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
            ist.UsaSfondo = True
            ist.UsaBordo = True
            ist.TrattoBordo.Spessore = 0.01
            ist.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
            ist.RiempimentoBordo.Colore = System.Drawing.Color.Black
            ist.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
            'tipotesto tirante
            Dim ist_b As CadStileTesto = New CadStileTesto()
            ist_b = dis.Stili.AggiungiStileTesto(0.8, "Arial", True)
            ist_b.UsaSfondo = True
            ist_b.UsaBordo = True
            ist_b.TrattoBordo.Spessore = 0.01
            ist_b.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore
            ist_b.RiempimentoBordo.Colore = System.Drawing.Color.Green
            ' tmp_dis_grad chooses between a flat light gray title background and a gray-to-white
            ' gradient.
            If Not tmp_dis_grad Then
                ist_b.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Colore
                ist_b.RiempimentoSfondo.Colore = System.Drawing.Color.LightGray
            Else
                ist_b.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
                ist_b.RiempimentoSfondo.GradLinColore0 = System.Drawing.Color.Gray
                ist_b.RiempimentoSfondo.GradLinColore1 = System.Drawing.Color.White
                ist_b.RiempimentoSfondo.GradLinAngolo = 90
            End If
            'disegna
            dis.AggiungiCasellaTesto(punto_med.Traslato(-80, 42), 70, 15, lin_txt_("Vincolo ", "Constraint ", "Appui ", lc) & (i + 1).ToString, _
                                     0, New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.TrasparenteRidimensionaInfChi, MarginiRett.Uguali(2), _
                                     "", Color.Black, ist_b.Indice)
            ' In all three methods, the title offset sits exactly one value-box height above the
            ' value-box offset. Here that is 42 - 18 = 24; for piles it is 35 - 4 = 31, and for
            ' the shear key -14 - (-45) = 31. Changing a value box height therefore means moving
            ' its title offset by the same amount to keep the spacing.
            dis.AggiungiCasellaTesto(punto_med.Traslato(-80, 18), 70, 24, i_car_t, _
                                     0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), MCAdattamento.TrasparenteRidimensionaInfChi, MarginiRett.Uguali(2), _
                                     "", Color.Black, ist.Indice)
        Next
    End Sub

#End Region

End Module
