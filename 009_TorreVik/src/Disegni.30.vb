' Draws the geotechnical-verification summary panel for one load case: a 100-unit-tall block of
' header and result text boxes in two columns, a rotated side label and a status circle.
' DisegnaVerTer reads per-case results from module-level RIS_ arrays and from RisultatiPerCaso,
' and formats forces or pressures through g_dp.UnitaMisura. Each check's RisultatoVerificaMuro
' picks the wording and the colour of its box. The module flags ESG1_pali_si and VINC1_Si, and
' global parameter 3, decide which checks appear: footing bearing and sliding, or per-pile axial
' and transverse resistance. The outcomes of the evaluated checks are folded into one running
' result, and that result colours the circle drawn last.
Imports MideVan.G2d
Imports MideVan.GDB
Imports IS_ProGeo
Imports MideVan
Imports MideVan.Cad
Imports MideVan_Base
Imports IS_Risorse
Imports MideVan_ExtraData
Imports MideVanExtra

Partial Module Disegni


    ''' <summary>
    ''' Adds the panel to dis for load case ccas, which indexes every RIS_ array read here. Dxp
    ''' shifts the panel horizontally and Yp gives the y at which its top edge sits. lc picks the
    ''' language: a case-insensitive match with "en" gives English result bodies, and any other
    ''' value gives Italian. Headers go through lin_txt_ with Italian, English and French wording.
    ''' </summary>
    Public Sub DisegnaVerTer(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal Dxp As Double, ByVal Yp As Double, ByVal lc As String)

        Dim s0, L0 As Double
        ' Total panel height. p_org sits h_box below Yp, and the stacked boxes in each column add
        ' up to exactly this value (35 + 15 + 35 + 15 = 100).
        Dim h_box As Double = 100
        ' Panel width is the span between cp2_cx(3,0) and cp2_cx(2,0) plus 10 units of margin on
        ' each side. With cp2_cx(2,0) = 300 and cp2_cx(3,0) = 100, w = 220, and each of the two
        ' columns is w2 = 110 wide.
        Dim w As Double = cp2_cx(2, 0) - cp2_cx(3, 0) + 20
        Dim w2 As Double = w / 2
        Dim hbox As Double = 15
        ' Height of a result box: what is left of h_box after two 15-unit header rows, split in
        ' two, so (100 - 2*15) / 2 = 35.
        Dim h2 As Double = (h_box - 2 * hbox) / 2

        ' Lower-left corner of the panel. It starts 10 units left of cp2_cx(3,0), matching the +20
        ' margin in w, and is shifted by Dxp.
        Dim p_org As New G2dPunto(cp2_cx(3, 0) - 10 + Dxp, Yp - h_box)
        ' Left column, from p_org upward: overturning result (0..35), overturning header (35..50),
        ' bearing or axial result (50..85), bearing or axial header (85..100). Each header sits
        ' directly above the box it titles.
        Dim p_cp As G2dPunto = p_org.Traslato(0, h2)
        Dim p_cp_txt As G2dPunto = p_cp.Traslato(0, hbox)
        Dim p_scor As G2dPunto = p_cp_txt.Traslato(0, h2)
        ' Right column, w2 to the right: global-stability result (0..35), stability header
        ' (35..50), sliding or transverse result (50..85), sliding or transverse header (85..100).
        ' These names do not match what is drawn at each point, so go by the checks below.
        Dim p_cp_tras As G2dPunto = p_org.Traslato(w2, 0)
        Dim p_cp_tras_txt As G2dPunto = p_cp_tras.Traslato(0, h2)
        Dim p_palo_fs As G2dPunto = p_cp_tras_txt.Traslato(0, hbox)
        Dim p_staz As G2dPunto = p_palo_fs.Traslato(0, h2)

        ' Small 0.5 style with a black border and a WhiteSmoke background. Every result box uses
        ' it except the failed-overturning box.
        Dim st_cp_ok As CadStileTesto = New CadStileTesto
        st_cp_ok = dis.Stili.AggiungiStileTesto(0.5F, "Arial", True)
        st_cp_ok.UsaSfondo = True
        st_cp_ok.UsaBordo = True
        st_cp_ok.TrattoBordo.Spessore = 0.01F
        st_cp_ok.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Niente
        st_cp_ok.RiempimentoBordo.Colore = Color.Black
        st_cp_ok.RiempimentoSfondo.Colore = Color.WhiteSmoke

        ' Style for the rotated side label only. Its background is semi-transparent light green,
        ' or a horizontal gradient when tmp_dis_grad is set.
        Dim st_cp As CadStileTesto = New CadStileTesto
        st_cp = dis.Stili.AggiungiStileTesto(1.0F, "Arial", True)
        st_cp.UsaSfondo = True
        st_cp.UsaBordo = True
        st_cp.TrattoBordo.Spessore = 0.01F
        st_cp.RiempimentoBordo.Colore = Color.Green
        ' tmp_dis_grad switches between a flat fill and a linear gradient from the first colour to
        ' white. Here the angle is 0, while st_tras below uses 90, so the two styles shade in
        ' different directions.
        If (tmp_dis_grad = False) Then
            st_cp.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Niente
            st_cp.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(Color.LightGreen, 0.5)
        Else
            st_cp.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.LinGrad
            st_cp.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(Color.LightGreen, 1)
            st_cp.RiempimentoSfondo.GradLinColore1 = Color.White
            st_cp.RiempimentoSfondo.GradLinAngolo = 0
        End If

        ' Header style used by every section title. Its fill is opaque light green, or a
        ' DarkGreen-to-white gradient at 90 degrees when tmp_dis_grad is set.
        Dim st_tras As CadStileTesto = New CadStileTesto
        st_tras = dis.Stili.AggiungiStileTesto(1.0F, "Arial", True)
        st_tras.UsaSfondo = True
        st_tras.UsaBordo = True
        st_tras.TrattoBordo.Spessore = 0.01F
        st_tras.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Niente
        st_tras.RiempimentoBordo.Colore = Color.Green
        If (tmp_dis_grad = False) Then
            st_tras.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Niente
            st_tras.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(Color.LightGreen, 1)
        Else
            st_tras.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.LinGrad
            st_tras.RiempimentoSfondo.GradLinColore0 = Color.DarkGreen
            st_tras.RiempimentoSfondo.GradLinColore1 = Color.White
            st_tras.RiempimentoSfondo.GradLinAngolo = 90
        End If

        ' Same look as st_cp_ok but with a 1.2 text size. It is used only for the "UNSTABLE"
        ' overturning box, so that failure stands out.
        Dim st_res As CadStileTesto = New CadStileTesto
        st_res = dis.Stili.AggiungiStileTesto(1.2F, "Arial", True)
        st_res.UsaSfondo = True
        st_res.UsaBordo = True
        st_res.TrattoBordo.Spessore = 0.01F
        st_res.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Niente
        st_res.RiempimentoBordo.Colore = Color.Black
        st_res.RiempimentoSfondo.Colore = Color.WhiteSmoke

        ' Running overall outcome. It starts at Nessuno and each evaluated check is passed with it
        ' through CombinaTipoRisultati. Its final value picks the circle colour at the end.
        Dim misura_compl As RisultatoVerificaMuro = RisultatoVerificaMuro.Nessuno

        ' Shared by all checks. Each RisultatiPerCaso call receives fs_d or fs_nd, and the
        ' overturning, global-stability and lateral texts print whatever fs_d holds at that
        ' moment. Keep that in mind before reordering the calls.
        Dim fs_d As Double, fs_nd As Double

        ' The bearing-capacity section runs with no piles, or with piles when global parameter 3
        ' equals 1. Otherwise the pile axial-load section runs. The same parameter test is
        ' repeated inside to choose forces or pressures.
        If (ESG1_pali_si = False) OrElse ((ESG1_pali_si = True) AndAlso (g_dp.ParGlo(0).ParIndiceStringa(3) = 1)) Then
            '-----------------------------------------------------'
            'Carico limite
            '-----------------------------------------------------'
            dis.AggiungiCasellaTesto(p_scor, w2, hbox, lin_txt_("Capacità Portante", "Bearing Capacity", "Poinçonnement du terrain d'assise", lc), 0, New Allineamento(AllinOriz.Cen, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_tras.Indice)

            ' Drained bearing check. Only Superata and NonSuperata produce body text; any other
            ' result leaves testo_ris1 empty, so it drops out of the merge below.
            Dim misura_ris1 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.GeoCapacitaPortanteDrenata, ccas, -1, fs_d, L0)
            misura_compl = CombinaTipoRisultati(misura_compl, misura_ris1)
            Dim testo_ris1 As String = String.Empty
            Select Case misura_ris1
                Case RisultatoVerificaMuro.NonSuperata, RisultatoVerificaMuro.Superata
                    ' In the piled-but-bearing mode, the text shows total design load against
                    ' drained limit load as forces, with the RIS_Cp_fpp_ factor. Without piles,
                    ' the branch below shows applied against limit pressure.
                    If ((ESG1_pali_si = True) AndAlso (g_dp.ParGlo(0).ParIndiceStringa(3) = 1)) Then
                        Dim SS1 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_fpp_NTot(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                        Dim SS2 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_fpp_NlimD(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                        ' English wording uses "sf" and Italian uses "fs". The factor is rounded
                        ' to two decimals, for example 1.23456 shows as 1.23, and ToString follows
                        ' the current culture's decimal separator.
                        If (String.Compare(lc, "en", True) = 0) Then
                            testo_ris1 = " ----- Drained -----  :" & vbCrLf & _
                        " design vertical load = " & SS1 & vbCrLf & _
                        " ult. bear. resistance = " & SS2 & vbCrLf & _
                        vbTab & "           --> sf = " & Math.Round(RIS_Cp_fpp_Fs_d(ccas), 2).ToString & " <--"
                        Else
                            testo_ris1 = " ----- Drenata -----  :" & vbCrLf & _
                            " N di progetto = " & SS1 & vbCrLf & _
                            " N limite = " & SS2 & vbCrLf & _
                            vbTab & "           --> fs = " & Math.Round(RIS_Cp_fpp_Fs_d(ccas), 2).ToString & " <--"
                        End If
                    Else
                        ' Without piles, the values are formatted as stresses (Tipologia.Tensione)
                        ' rather than forces, so the unit label changes along with the numbers.
                        Dim SS1 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_QappD(ccas), UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito)
                        Dim SS2 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_QlimD(ccas), UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito)
                        If (String.Compare(lc, "en", True) = 0) Then
                            testo_ris1 = " ----- Drained -----  :" & vbCrLf & _
                       " design bear. pressure = " & SS1 & vbCrLf & _
                       " ult. limit pressure = " & SS2 & vbCrLf & _
                       vbTab & "           --> sf = " & Math.Round(RIS_Cp_Fs_d(ccas), 2).ToString & " <--"
                        Else
                            testo_ris1 = " ----- Drenata -----  :" & vbCrLf & _
                            " q di progetto = " & SS1 & vbCrLf & _
                            " q limite = " & SS2 & vbCrLf & _
                            vbTab & "           --> fs = " & Math.Round(RIS_Cp_Fs_d(ccas), 2).ToString & " <--"
                        End If
                    End If
            End Select


            ' Undrained bearing check, built exactly like the drained one but from the ND arrays
            ' and fs_nd.
            Dim misura_ris2 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.GeoCapacitaPortanteNonDrenata, ccas, -1, fs_nd, s0)
            misura_compl = CombinaTipoRisultati(misura_compl, misura_ris2)
            Dim testo_ris2 As String = String.Empty
            Select Case misura_ris2
                Case RisultatoVerificaMuro.NonSuperata, RisultatoVerificaMuro.Superata
                    ' Same force-versus-pressure choice as the drained block, so both halves of
                    ' the merged text use the same kind of quantity.
                    If ((ESG1_pali_si = True) AndAlso (g_dp.ParGlo(0).ParIndiceStringa(3) = 1)) Then
                        Dim SS1 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_fpp_NTot(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                        Dim SS2 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_fpp_NlimND(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                        If (String.Compare(lc, "en", True) = 0) Then
                            testo_ris2 = " ----- Undrained -----  :" & vbCrLf & _
                       " design vertical load = " & SS1 & vbCrLf & _
                       " ult. bear. resistance = " & SS2 & vbCrLf & _
                       vbTab & "           --> sf = " & Math.Round(RIS_Cp_fpp_Fs_nd(ccas), 2).ToString & " <--"
                        Else
                            testo_ris2 = " ----- Non Drenata -----  :" & vbCrLf & _
                            " N di progetto = " & SS1 & vbCrLf & _
                            " N limite = " & SS2 & vbCrLf & _
                            vbTab & "           --> fs = " & Math.Round(RIS_Cp_fpp_Fs_nd(ccas), 2).ToString & " <--"
                        End If
                    Else
                        Dim SS1 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_QappND(ccas), UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito)
                        Dim SS2 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_QlimND(ccas), UMisConvenzioni.Tipologia.Tensione, UMis.OpzTesto.Predefinito)
                        If (String.Compare(lc, "en", True) = 0) Then
                            testo_ris2 = " ----- Undrained -----  :" & vbCrLf & _
                            " design bear. pressure = " & SS1 & vbCrLf & _
                            " ult. limit pressure = " & SS2 & vbCrLf & _
                            vbTab & "           --> sf = " & Math.Round(RIS_Cp_Fs_nd(ccas), 2).ToString & " <--"
                        Else
                            testo_ris2 = " ----- Non Drenata -----  :" & vbCrLf & _
                            " q di progetto = " & SS1 & vbCrLf & _
                            " q limite = " & SS2 & vbCrLf & _
                            vbTab & "           --> fs = " & Math.Round(RIS_Cp_Fs_nd(ccas), 2).ToString & " <--"
                        End If
                    End If
            End Select

            ' Joins the drained and undrained texts with a line break when both exist, or keeps
            ' whichever one exists. If both are empty, testo3 stays empty until the fallback
            ' below.
            Dim testo3 As String = String.Empty
            If ((testo_ris1.Length > 0) AndAlso (testo_ris2.Length > 0)) Then testo3 = testo_ris1 & vbCrLf & testo_ris2
            If ((testo_ris1.Length > 0) AndAlso (testo_ris2.Length <= 0)) Then testo3 = testo_ris1
            If ((testo_ris1.Length <= 0) AndAlso (testo_ris2.Length > 0)) Then testo3 = testo_ris2

            ' The pair is combined on its own, separate from misura_compl, to choose the colour
            ' argument of the shared result box: green for Superata, red for NonSuperata.
            Select Case CombinaTipoRisultati(misura_ris1, misura_ris2)
                Case RisultatoVerificaMuro.Superata
                    dis.AggiungiCasellaTesto(p_cp_txt, w2, h2, testo3, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Green, st_cp_ok.Indice)
                Case RisultatoVerificaMuro.NonSuperata
                    dis.AggiungiCasellaTesto(p_cp_txt, w2, h2, testo3, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Red, st_cp_ok.Indice)
                Case Else
                    ' For any other combined result, the body is replaced with a "not needed"
                    ' message in black, discarding any partial text.
                    If (String.Compare(lc, "en", True) = 0) Then testo3 = "Verification not needed" Else testo3 = "Verifica non prevista"
                    dis.AggiungiCasellaTesto(p_cp_txt, w2, h2, testo3, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_cp_ok.Indice)
            End Select

        Else
            '-----------------------------------------------------'
            'Carico assiale
            '-----------------------------------------------------'
            dis.AggiungiCasellaTesto(p_scor, w2, hbox, lin_txt_("Carico assiale", "Axial loads", "Effort normal", lc), 0, New Allineamento(AllinOriz.Cen, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_tras.Indice)

            ' Pile compression check. When it yields a pass or fail, the text reports only the
            ' pile with the lowest compression factor.
            Dim misura_ris4 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaCompressione, ccas, -1, fs_d, L0)
            misura_compl = CombinaTipoRisultati(misura_compl, misura_ris4)
            Dim testo4 As String = String.Empty
            Select Case misura_ris4
                Case RisultatoVerificaMuro.NonSuperata, RisultatoVerificaMuro.Superata
                    ' Finds the first pile with the smallest factor. Comparing with strict < keeps
                    ' the earlier index on ties: factors [2.1, 1.4, 1.4] give ind_min = 1. With
                    ' ESG1_pali_num of 1 or less, the loop does not run and pile 0 is used.
                    Dim ind_min As Integer = 0
                    For i As Integer = 1 To ESG1_pali_num - 1
                        If (RIS_Cp_pal_Fsc(ccas, i) < RIS_Cp_pal_Fsc(ccas, ind_min)) Then
                            ind_min = i
                        End If
                    Next
                    ' The axial force is shown as a magnitude, so the sign convention of
                    ' RIS_Cp_pal_N does not show in the text.
                    Dim SS1 As String = g_dp.UnitaMisura.TestoMisura(Math.Abs(RIS_Cp_pal_N(ccas, ind_min)), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                    Dim SS2 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_pal_Qc(ccas, ind_min), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                    If (String.Compare(lc, "en", True) = 0) Then
                        ' Pile numbers are shown one-based: index 0 prints as "Pile 1".
                        testo4 = " ----- Pile " & (ind_min + 1).ToString & " (Compression) -----  :" & vbCrLf & _
                   " axial load = " & SS1 & vbCrLf & _
                   " pile resistance = " & SS2 & vbCrLf & _
                   vbTab & "           --> sf = " & Math.Round(RIS_Cp_pal_Fsc(ccas, ind_min), 2).ToString & " <--"
                    Else
                        testo4 = " ----- Palo " & (ind_min + 1).ToString & " (Compressione) -----  :" & vbCrLf & _
                   " carico assiale totale = " & SS1 & vbCrLf & _
                   " resistenza assiale totale = " & SS2 & vbCrLf & _
                   vbTab & "           --> fs = " & Math.Round(RIS_Cp_pal_Fsc(ccas, ind_min), 2).ToString & " <--"
                    End If
            End Select

            ' Pile tension check. It uses its own minimum search over RIS_Cp_pal_Fst, so the pile
            ' reported here can differ from the compression one.
            Dim misura_ris5 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaTrazione, ccas, -1, fs_nd, s0)
            misura_compl = CombinaTipoRisultati(misura_compl, misura_ris5)
            Dim testo5 As String = String.Empty
            Select Case misura_ris5
                Case RisultatoVerificaMuro.NonSuperata, RisultatoVerificaMuro.Superata
                    ' Same first-lowest selection as above, applied to the tension factors.
                    Dim ind_min As Integer = 0
                    For i As Integer = 1 To ESG1_pali_num - 1
                        If (RIS_Cp_pal_Fst(ccas, i) < RIS_Cp_pal_Fst(ccas, ind_min)) Then
                            ind_min = i
                        End If
                    Next
                    Dim SS1 As String = g_dp.UnitaMisura.TestoMisura(Math.Abs(RIS_Cp_pal_N(ccas, ind_min)), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                    Dim SS2 As String = g_dp.UnitaMisura.TestoMisura(RIS_Cp_pal_Qt(ccas, ind_min), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                    If (String.Compare(lc, "en", True) = 0) Then
                        testo5 = " ----- Pile " & (ind_min + 1).ToString & " (Tension) -----  :" & vbCrLf & _
                        " axial load = " & SS1 & vbCrLf & _
                        " pile resistance = " & SS2 & vbCrLf & _
                        vbTab & "           --> sf = " & Math.Round(RIS_Cp_pal_Fst(ccas, ind_min), 2).ToString & " <--"
                    Else
                        testo5 = " ----- Palo " & (ind_min + 1).ToString & " (Trazione) -----  :" & vbCrLf & _
                        " carico assiale totale = " & SS1 & vbCrLf & _
                        " resistenza assiale totale = " & SS2 & vbCrLf & _
                        vbTab & "           --> fs = " & Math.Round(RIS_Cp_pal_Fst(ccas, ind_min), 2).ToString & " <--"
                    End If
            End Select

            ' Same merge rule as the bearing texts: joined when both exist, otherwise whichever is
            ' non-empty.
            Dim testo8 As String = String.Empty
            If ((testo4.Length > 0) AndAlso (testo5.Length > 0)) Then testo8 = testo4 & vbCrLf & testo5
            If ((testo4.Length > 0) AndAlso (testo5.Length <= 0)) Then testo8 = testo4
            If ((testo4.Length <= 0) AndAlso (testo5.Length > 0)) Then testo8 = testo5

            ' Colours the axial box from the compression and tension pair only. The fallback text
            ' replaces whatever was merged.
            Select Case CombinaTipoRisultati(misura_ris4, misura_ris5)
                Case RisultatoVerificaMuro.Superata
                    dis.AggiungiCasellaTesto(p_cp_txt, w2, h2, testo8, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Green, st_cp_ok.Indice)
                Case RisultatoVerificaMuro.NonSuperata
                    dis.AggiungiCasellaTesto(p_cp_txt, w2, h2, testo8, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Red, st_cp_ok.Indice)
                Case Else
                    If (String.Compare(lc, "en", True) = 0) Then testo8 = "Verification not needed" Else testo8 = "Verifica non prevista"
                    dis.AggiungiCasellaTesto(p_cp_txt, w2, h2, testo8, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_cp_ok.Indice)
            End Select
        End If


        ' Sliding is checked only without piles. Piled foundations get the transverse-load pile
        ' check in the same box position instead.
        If (ESG1_pali_si = False) Then
            '-----------------------------------------------------'
            ' Verifica a scorrimento      
            '-----------------------------------------------------'
            dis.AggiungiCasellaTesto(p_staz, w2, hbox, lin_txt_("Scorrimento", "Sliding", "Glissement", lc), 0, New Allineamento(AllinOriz.Cen, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_tras.Indice)

            ' Drained sliding result. When both the applied and the limit horizontal force are
            ' zero, the result is forced to Nessuno before being folded into misura_compl. A
            ' zero-load case then neither passes nor fails the panel.
            Dim misura_ris1s As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.GeoScorrimentoDrenato, ccas, -1, fs_d, L0)
            If ((RIS_Sc_VappD(ccas) = 0) AndAlso (RIS_Sc_VlimD(ccas) = 0)) Then
                misura_ris1s = RisultatoVerificaMuro.Nessuno
            End If
            ' Folded after the zero override, so the overall circle sees the corrected value.
            misura_compl = CombinaTipoRisultati(misura_compl, misura_ris1s)
            Dim testo1s As String = String.Empty
            Select Case misura_ris1s
                Case RisultatoVerificaMuro.NonSuperata, RisultatoVerificaMuro.Superata
                    Dim SS1 As String = g_dp.UnitaMisura.TestoMisura(RIS_Sc_VappD(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                    Dim SS2 As String = g_dp.UnitaMisura.TestoMisura(RIS_Sc_VlimD(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                    If (String.Compare(lc, "en", True) = 0) Then
                        testo1s = " ----- Drained -----  :" & vbCrLf & _
                   " design hor. load = " & SS1 & vbCrLf & _
                   " sliding res. = " & SS2 & vbCrLf & _
                   vbTab & "           --> sf = " & Math.Round(RIS_Sc_Fs_d(ccas), 2).ToString & " <--"
                    Else
                        testo1s = " ----- Drenata -----  :" & vbCrLf & _
                   " v di progetto = " & SS1 & vbCrLf & _
                   " v limite = " & SS2 & vbCrLf & _
                   vbTab & "           --> fs = " & Math.Round(RIS_Sc_Fs_d(ccas), 2).ToString & " <--"
                    End If
            End Select
            ' Undrained counterpart, with the same zero-force override on the ND arrays.
            Dim misura_ris2s As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.GeoScorrimentoNonDrenato, ccas, -1, fs_nd, s0)
            If ((RIS_Sc_VappND(ccas) = 0) AndAlso (RIS_Sc_VlimND(ccas) = 0)) Then
                misura_ris2s = RisultatoVerificaMuro.Nessuno
            End If
            misura_compl = CombinaTipoRisultati(misura_compl, misura_ris2s)
            Dim testo2s As String = String.Empty
            Select Case misura_ris2s
                Case RisultatoVerificaMuro.NonSuperata, RisultatoVerificaMuro.Superata
                    Dim SS1 As String = g_dp.UnitaMisura.TestoMisura(RIS_Sc_VappND(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                    Dim SS2 As String = g_dp.UnitaMisura.TestoMisura(RIS_Sc_VlimND(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                    If (String.Compare(lc, "en", True) = 0) Then
                        testo2s = " ----- Undrained -----  :" & vbCrLf & _
                   " design hor. load = " & SS1 & vbCrLf & _
                   " sliding res. = " & SS2 & vbCrLf & _
                   vbTab & "           --> sf = " & Math.Round(RIS_Sc_Fs_nd(ccas), 2).ToString & " <--"
                    Else
                        testo2s = " ----- Non Drenata -----  :" & vbCrLf & _
                   " v applicato = " & SS1 & vbCrLf & _
                   " v limite = " & SS2 & vbCrLf & _
                   vbTab & "           --> fs = " & Math.Round(RIS_Sc_Fs_nd(ccas), 2).ToString & " <--"
                    End If
            End Select

            ' Same merge rule as the other paired checks.
            Dim testo3s As String = String.Empty
            If ((testo1s.Length > 0) AndAlso (testo2s.Length > 0)) Then testo3s = testo1s & vbCrLf & testo2s
            If ((testo1s.Length > 0) AndAlso (testo2s.Length <= 0)) Then testo3s = testo1s
            If ((testo1s.Length <= 0) AndAlso (testo2s.Length > 0)) Then testo3s = testo2s

            ' The sliding result goes in the right column's middle box at p_palo_fs, not under the
            ' left-column header.
            Select Case CombinaTipoRisultati(misura_ris1s, misura_ris2s)
                Case RisultatoVerificaMuro.Superata
                    dis.AggiungiCasellaTesto(p_palo_fs, w2, h2, testo3s, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Green, st_cp_ok.Indice)
                Case RisultatoVerificaMuro.NonSuperata
                    dis.AggiungiCasellaTesto(p_palo_fs, w2, h2, testo3s, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Red, st_cp_ok.Indice)
                Case Else
                    If (String.Compare(lc, "en", True) = 0) Then
                        ' When FEM_temp_fndbloc is set, the "not needed" message adds that the
                        ' footing is fixed horizontally, which explains why no sliding result
                        ' exists.
                        If (FEM_temp_fndbloc = True) Then
                            testo3s = "Verification not needed," & vbCrLf & "footing horizontally fixed."
                        Else
                            testo3s = "Verification not needed"
                        End If
                    Else
                        If (FEM_temp_fndbloc = True) Then
                            testo3s = "Verifica non prevista," & vbCrLf & "fondazione bloccata orizzontalmente."
                        Else
                            testo3s = "Verifica non prevista"
                        End If
                    End If
                    dis.AggiungiCasellaTesto(p_palo_fs, w2, h2, testo3s, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_cp_ok.Indice)
            End Select

        Else
            '-----------------------------------------------------'
            ' Verifica a flessione      
            '-----------------------------------------------------'
            dis.AggiungiCasellaTesto(p_staz, w2, hbox, lin_txt_("Carico trasversale", "Transverse loads", "Effort Horizontale", lc), 0, New Allineamento(AllinOriz.Cen, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_tras.Indice)

            ' Pile transverse-resistance check. It has one result, so no merge is needed.
            Dim misura_ris7 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaLaterale, ccas, -1, fs_d, L0)
            misura_compl = CombinaTipoRisultati(misura_compl, misura_ris7)
            Dim testo7 As String = String.Empty
            ' The pile with the lowest transverse factor is found before the result is examined,
            ' using the same first-lowest rule on ties. Its index is used only when the check
            ' passes or fails.
            Dim ind_min_fstr As Integer = 0
            For i As Integer = 1 To ESG1_pali_num - 1
                If (RIS_Cp_pal_Fstr(ccas, i) < RIS_Cp_pal_Fstr(ccas, ind_min_fstr)) Then
                    ind_min_fstr = i
                End If
            Next
            Select Case misura_ris7
                Case RisultatoVerificaMuro.NonSuperata, RisultatoVerificaMuro.Superata
                    Dim T_Nd, T_Pull As Double
                    T_Nd = RIS_Cp_pal_T(ccas, ind_min_fstr)
                    T_Pull = RIS_Cp_pal_Tr(ccas, ind_min_fstr)
                    ' fs_d is overwritten with the chosen pile's factor. Later texts that print
                    ' fs_d depend on the RisultatiPerCaso calls that follow to refresh it.
                    fs_d = RIS_Cp_pal_Fstr(ccas, ind_min_fstr)
                    Dim SS1 As String = g_dp.UnitaMisura.TestoMisura(T_Nd, UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)
                    Dim SS2 As String = g_dp.UnitaMisura.TestoMisura(T_Pull, UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito)

                    If (String.Compare(lc, "en", True) = 0) Then
                        testo7 = " ----- Pile " & (ind_min_fstr + 1).ToString & " -----  :" & vbCrLf & _
                    " transverse load = " & SS1 & vbCrLf & _
                    " pile resistance = " & SS2 & vbCrLf & _
                    vbTab & "           --> sf = " & Math.Round(fs_d, 2).ToString & " <--"
                    Else
                        testo7 = " ----- Palo " & (ind_min_fstr + 1).ToString & " -----  :" & vbCrLf & _
                    " carico trasversale = " & SS1 & vbCrLf & _
                    " resistenza laterale = " & SS2 & vbCrLf & _
                    vbTab & "           --> fs = " & Math.Round(fs_d, 2).ToString & " <--"
                    End If


                    ' The colour comes straight from misura_ris7, since no second result is
                    ' combined with it.
                    If (misura_ris7 = RisultatoVerificaMuro.Superata) Then
                        dis.AggiungiCasellaTesto(p_palo_fs, w2, h2, testo7, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Green, st_cp_ok.Indice)
                    Else
                        dis.AggiungiCasellaTesto(p_palo_fs, w2, h2, testo7, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Red, st_cp_ok.Indice)
                    End If
                ' Any result other than pass or fail shows the "not needed" text in black.
                Case Else
                    If (String.Compare(lc, "en", True) = 0) Then testo7 = "Verification not needed" Else testo7 = "Verifica non prevista"
                    dis.AggiungiCasellaTesto(p_palo_fs, w2, h2, testo7, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_cp_ok.Indice)
            End Select
        End If

        '-----------------------------------------------------'
        ' Verifica a ribaltamento      
        '-----------------------------------------------------'
        dis.AggiungiCasellaTesto(p_cp, w2, hbox, lin_txt_("Equilibrio", "Overturning", "Renversement", lc), 0, New Allineamento(AllinOriz.Cen, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_tras.Indice)

        ' Overturning is evaluated only with no piles and with VINC1_Si false. In every other case
        ' the "not needed" text is drawn and nothing is folded into misura_compl.
        If ((ESG1_pali_si = False) AndAlso (VINC1_Si = False)) Then
            ' The factor printed below is fs_d as it stands after this call.
            Dim misura_ris3 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.GeoRibaltamento, ccas, -1, fs_d, L0)
            misura_compl = CombinaTipoRisultati(misura_compl, misura_ris3)
            ' Green for stable and red for unstable. Only the unstable case switches to the larger
            ' st_res style.
            Select Case misura_ris3
                Case RisultatoVerificaMuro.Superata
                    Dim testo3r As String = String.Empty
                    If (String.Compare(lc, "en", True) = 0) Then
                        testo3r = " ----- Overturning -----  :" & vbCrLf & _
                               vbTab & "           --> Stable!" & vbCrLf & _
                               vbTab & "           --> sf = " & Math.Round(fs_d, 2).ToString & " <--"
                    Else
                        testo3r = " ----- Ribaltamento -----  :" & vbCrLf & _
                        vbTab & "           --> Stabile!" & vbCrLf & _
                        vbTab & "           --> fs = " & Math.Round(fs_d, 2).ToString & " <--"
                    End If
                    dis.AggiungiCasellaTesto(p_org, w2, h2, testo3r, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Green, st_cp_ok.Indice)
                ' Failure branch: the same text layout with "UNSTABLE" and the larger 1.2 style.
                Case RisultatoVerificaMuro.NonSuperata
                    Dim testo3r As String = String.Empty
                    If (String.Compare(lc, "en", True) = 0) Then
                        testo3r = " ----- Overturning -----  :" & vbCrLf & _
                               vbTab & "           --> UNSTABLE!" & vbCrLf & _
                               vbTab & "           --> sf = " & Math.Round(fs_d, 2).ToString & " <--"
                    Else
                        testo3r = " ----- Ribaltamento -----  :" & vbCrLf & _
                        vbTab & "           --> INSTABILE!" & vbCrLf & _
                        vbTab & "           --> fs = " & Math.Round(fs_d, 2).ToString & " <--"
                    End If
                    ' Uses st_res rather than st_cp_ok, which makes this the only result box drawn
                    ' with a different text size.
                    dis.AggiungiCasellaTesto(p_org, w2, h2, testo3r, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Red, st_res.Indice)
                ' A result other than pass or fail, such as Nessuno, shows the "not needed" text
                ' in black.
                Case Else
                    Dim testo3r As String = String.Empty
                    If (String.Compare(lc, "en", True) = 0) Then
                        testo3r = " ----- Overturning -----  :" & vbCrLf & _
                        vbTab & " Verification not needed. "
                    Else
                        testo3r = " ----- Ribaltamento -----  :" & vbCrLf & _
                        vbTab & " Verifica non prevista. "
                    End If
                    dis.AggiungiCasellaTesto(p_org, w2, h2, testo3r, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_cp_ok.Indice)
            End Select
        Else
            ' Same "not needed" text as the Case Else above, but here the check was never run.
            Dim testo3r As String = String.Empty
            If (String.Compare(lc, "en", True) = 0) Then
                testo3r = " ----- Overturning -----  :" & vbCrLf & _
                vbTab & " Verification not needed. "
            Else
                testo3r = " ----- Ribaltamento -----  :" & vbCrLf & _
                vbTab & " Verifica non prevista. "
            End If
            dis.AggiungiCasellaTesto(p_org, w2, h2, testo3r, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_cp_ok.Indice)
        End If

        '-----------------------------------------------------'
        ' Verifica a stabilità globale     
        '-----------------------------------------------------'
        dis.AggiungiCasellaTesto(p_cp_tras_txt, w2, hbox, lin_txt_("Stabilità", "Stability", "Instabilité", lc), 0, New Allineamento(AllinOriz.Cen, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_tras.Indice)

        ' Global stability is evaluated in every configuration, piled or not, and is always folded
        ' into misura_compl. Its factor is read from fs_d.
        Dim misura_ris8 As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.GeoStabilitaGlobale, ccas, -1, fs_d, L0)
        misura_compl = CombinaTipoRisultati(misura_compl, misura_ris8)

        ' The result goes in the bottom-right box at p_cp_tras.
        Select Case misura_ris8
            Case RisultatoVerificaMuro.Superata

                Dim testoS8 As String = String.Empty
                If (String.Compare(lc, "en", True) = 0) Then
                    testoS8 = " ----- Global stability -----  :" & vbCrLf & _
                    vbTab & " --> sf = " & Math.Round(fs_d, 2).ToString & " <--"
                Else
                    testoS8 = " ----- Stabilità Globale -----  :" & vbCrLf & _
                    vbTab & " --> fs = " & Math.Round(fs_d, 2).ToString & " <--"
                End If
                dis.AggiungiCasellaTesto(p_cp_tras, w2, h2, testoS8, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Green, st_cp_ok.Indice)
            Case RisultatoVerificaMuro.NonSuperata
                ' A negative RIS_Sp_Ic for the case marks a failed stability run. The text then
                ' says the check could not be performed rather than showing a meaningless factor,
                ' still in red.
                If (RIS_Sp_Ic(ccas) < 0) Then
                    Dim testoS8 As String = String.Empty
                    If (String.Compare(lc, "en", True) = 0) Then
                        testoS8 = " ----- Global stability -----  :" & vbCrLf & _
                        "Verification not possible"
                    Else
                        testoS8 = " ----- Stabilità Globale -----  :" & vbCrLf & _
                        "Verifica non eseguibile"
                    End If
                    dis.AggiungiCasellaTesto(p_cp_tras, w2, h2, testoS8, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Red, st_cp_ok.Indice)
                Else
                    ' An ordinary failure: the factor is shown in red.
                    Dim testoS8 As String = String.Empty
                    If (String.Compare(lc, "en", True) = 0) Then
                        testoS8 = " ----- Global stability -----  :" & vbCrLf & _
                        vbTab & " --> sf = " & Math.Round(fs_d, 2).ToString & " <--"
                    Else
                        testoS8 = " ----- Stabilità Globale -----  :" & vbCrLf & _
                        vbTab & " --> fs = " & Math.Round(fs_d, 2).ToString & " <--"
                    End If
                    dis.AggiungiCasellaTesto(p_cp_tras, w2, h2, testoS8, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Red, st_cp_ok.Indice)
                End If
            ' A result other than pass or fail shows the "not needed" text in black.
            Case Else
                Dim testoS8 As String = String.Empty
                If (String.Compare(lc, "en", True) = 0) Then
                    testoS8 = " ----- Global stability -----  :" & vbCrLf & _
                    vbTab & "Verification not needed"
                Else
                    testoS8 = " ----- Stabilità Globale -----  :" & vbCrLf & _
                    vbTab & "Verifica non prevista"
                End If
                dis.AggiungiCasellaTesto(p_cp_tras, w2, h2, testoS8, 0, New Allineamento(AllinOriz.Sin, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_cp_ok.Indice)
        End Select

        '-----------------------------------------------------'
        ' Righe 
        '-----------------------------------------------------'

        dis.AggiungiCasellaTesto(p_org, p_scor.y - p_org.y + 15, 30, lin_txt_("Verifiche" & vbCrLf & "geotecniche", "Geotechnical" & vbCrLf & "design", "Conception" & vbCrLf & "géotechnique", lc), Math.PI / 2, New Allineamento(AllinOriz.Cen, AllinVert.Cen), MCAdattamento.ScalaFX, MarginiRett.Uguali(2.0), "", Color.Black, st_cp.Indice)

        ' Status marker to the left of the panel, 15 units left of and 10 units above p_org,
        ' coloured by the overall outcome: light green for Superata, red for NonSuperata and light
        ' grey otherwise (for example when every check was Nessuno).
        Select Case misura_compl
            Case RisultatoVerificaMuro.Superata
                ' A radius-8 black circle is added first and the radius-7 coloured one on top of
                ' it, leaving a black rim of 1 unit.
                dis.AggiungiCerchio(p_org.Traslato(-15, 10), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(p_org.Traslato(-15, 10), 7, "", Color.LightGreen, 0, 0)
            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCerchio(p_org.Traslato(-15, 10), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(p_org.Traslato(-15, 10), 7, "", Color.Red, 0, 0)
            Case Else
                dis.AggiungiCerchio(p_org.Traslato(-15, 10), 8, "", Color.Black, 0, 0)
                dis.AggiungiCerchio(p_org.Traslato(-15, 10), 7, "", Color.LightGray, 0, 0)
        End Select
    End Sub

End Module
