' Turns the number typed in txt_valoreComando into an edit of the model held in module-level
' fields, chosen by the command in progress (f_funatt). One KeyDown handler serves three controls.
' It parses the value and, on Enter, dispatches on f_funatt. Section edits follow copy-on-write:
' append a copy of a shared section, overwrite its widths, and drop the copy again if it equals an
' earlier section. Foundation edits go through the ModGeo_ setters, keyed by f_q_nom. Section
' branches then call Module1.ImpostaFondazione, refresh the form's data and combos, and close the
' command with FunzChiudi.
Imports IS_MURATURA.Module1_mur
Imports MideVan.CParametriModificaSezioni2D.TipoNodo
Imports MideVan.CParametriModificaSezioni2D.ModoNodo
Imports MideVan.CPar_quota
Imports MideVan
Imports IS_MideVan.Module1
Imports MideVan.ModGeotecnica
Imports MideVan.Module1_mur
Imports IS_GEOT.ModGeotecnica.NGrassi

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for every key pressed in txt_valoreComando, cmb_comando or cmb_comando_ancoraggio, but
    ''' only Enter changes anything, since every action sits under the Enter test. The number is
    ''' always read from txt_valoreComando, even when the key was pressed in a combo box. The two
    ''' combos' selected indexes only pick variants inside the Ridefinisci branches.
    ''' </summary>
    Private Sub txt_valoreComando_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_valoreComando.KeyDown, cmb_comando.KeyDown, cmb_comando_ancoraggio.KeyDown
        '---------------------------------------------------------------------------------------------------------
        '- Input di comandi attraverso tastiera.
        '---------------------------------------------------------------------------------------------------------

        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Escape) Then
            '---------------------------------------------------------------------------------------------------------
            '- In questo caso la casella di testo può tornare ad essere nascosta.
            '---------------------------------------------------------------------------------------------------------
            cad_principale.CadLivelli.Attiva("TempTXT")
            cad_principale.CadSvuotaLivelloAttivo()
            cad_principale.CadLivelli.Attiva("Temp")
            cad_principale.CadSvuotaLivelloAttivo()
        End If

        '---------------------------------------------------------------------------------------------------------
        '- Estrazione del numero dalla casella di testo.
        '---------------------------------------------------------------------------------------------------------
        Dim num As Double
        Dim nome_lim As String
        Dim ind_lim As Integer
        Try
            ' Double.Parse uses the current culture, so the decimal separator accepted follows the
            ' machine's regional settings; empty or non-numeric text throws and leaves the handler
            ' before any backup, edit or FunzChiudi.
            num = Double.Parse(txt_valoreComando.Text)
        Catch ex As Exception
            Exit Sub
        End Try

        '---------------------------------------------------------------------------------------------------------
        '- Individuazione del comando appropriato nel caso in cui sia stato premuto il tasto "enter" (solo in
        '- questo caso saranno eseguite delle operazioni).
        '---------------------------------------------------------------------------------------------------------
        If e.KeyCode = Keys.Enter Then
            ' A f_funatt value not listed here does nothing except return focus to cad_principale
            ' below.
            Select Case f_funatt
                Case NumeroFunzione.Spacca_Concio
                    ' The tail seen here closes every section branch: ImpostaFondazione, then
                    ' AggiornaDatiFond, AggiornaComboSez and AggiornaComboConci, and only after
                    ' those refreshes cb_conci is set back to m_icon before FunzChiudi.
                    BackUpCrea()
                    Module1_mur.co3_spacca_concio_(num)
                    Module1.ImpostaFondazione()
                    AggiornaDatiFond()
                    AggiornaComboSez()
                    AggiornaComboConci()
                    cb_conci.SelectedIndex = m_icon
                    FunzChiudi()

                Case NumeroFunzione.Ridefinisci_Sezione
                    ' The _v anchor snapshots are taken before any section change and the _n ones
                    ' after ImpostaFondazione at the end of the branch, so both exist when
                    ' TraslaTerrenoPanc may run.
                    Module1.SalvaPtAnc_M_v()
                    Module1.SalvaPtAnc_V_v()
                    Dim i_se, i_st As Integer
                    Dim i_tse As FormaSezione
                    BackUpCrea()
                    ' f_q_nom picks which end of element m_icon the single-end path edits; i_se
                    ' and its shape i_tse are read before any copy is made, so later reads through
                    ' i_se see the original dimensions.
                    If f_q_nom = "inf" Then
                        i_se = ESG1_elev_punSez_inf(m_icon)
                        i_tse = se2_tipo(i_se)
                    ElseIf f_q_nom = "sup" Then
                        i_se = ESG1_elev_punSez_sup(m_icon)
                        i_tse = se2_tipo(i_se)
                    Else
                        ' Any other f_q_nom leaves here after BackUpCrea and the _v snapshots,
                        ' without touching sections or closing the command.
                        Exit Sub
                    End If

                    ' Index 1 of cmb_comando applies num to both ends of element m_icon; any other
                    ' index edits only the end named by f_q_nom.
                    If cmb_comando.SelectedIndex = 1 Then
                        'MODIFICA DEL CONCIO CORRENTE

                        Dim t1, t2 As FormaSezione
                        Dim i_se1, i_se2, i_se1_sup, i_se2_sup As Integer

                        'SEZIONE SUPERIORE
                        i_se1_sup = ESG1_elev_punSez_sup(m_icon)
                        t1 = se2_tipo(i_se1_sup)
                        ' When co3_sezione_utilizzata_ reports the section as used elsewhere, a
                        ' new section of the same shape is appended at se2_nro - 1, filled from
                        ' the shared one and pointed to, so the writes below do not reach other
                        ' users of it; the last argument is 0 for the upper end and 1 for the
                        ' lower.
                        If i_se1_sup >= 0 AndAlso co3_sezione_utilizzata_(i_se1_sup, m_icon, 0) Then
                            'SE LA SEZIONE UTILIZZATA E' CONDIVISA DA PIU' PUNTI , Si SPOSTA ALLA SEZIONE TOTALMENTE LIBERA IN CIMA AL FILE
                            Call se3_aggiungi_sezione(t1)
                            Call se3_copia_sezione(ESG1_elev_punSez_sup(m_icon), se2_nro - 1)
                            ESG1_elev_punSez_sup(m_icon) = se2_nro - 1
                        End If
                        i_se1 = ESG1_elev_punSez_sup(m_icon)
                        ' Rettangolare takes num directly. For the T shapes the other value moves
                        ' by the same amount as the one set to num, keeping their difference: a =
                        ' 1.2, c = 0.4, num = 0.6 gives a = 1.2 + (0.6 - 0.4) = 1.4 and c = 0.6,
                        ' still 0.8 apart. Reads use i_se1_sup, whose values equal the copy's.
                        Select Case t1
                            Case FormaSezione.Rettangolare
                                se3_qs_rett_a_imp(num, i_se1, 0)
                            Case FormaSezione.T_Simmetrica
                                ' The a setter must run before the c setter: when no copy was made
                                ' i_se1 equals i_se1_sup, and setting c first would make num - c
                                ' zero and leave a unchanged.
                                se3_qs_tsi_a_imp(se3_qs_tsi_a_(i_se1_sup, 0) + (num - se3_qs_tsi_c_(i_se1_sup, 0)), i_se1, 0)
                                se3_qs_tsi_c_imp(num, i_se1, 0)
                            Case FormaSezione.T_Rovescia_Simmetrica
                                se3_qs_trosi_a_imp(se3_qs_trosi_a_(i_se1_sup, 0) + (num - se3_qs_trosi_c_(i_se1_sup, 0)), i_se1, 0)
                                se3_qs_trosi_c_imp(num, i_se1, 0)
                            Case FormaSezione.T_Doppia_Simmetrica
                                ' For T_Doppia_Simmetrica a is the value set to num and b keeps
                                ' its distance from it: b = 1.0, a = 0.3, num = 0.5 gives b = 1.2
                                ' and a = 0.5.
                                se3_qs_tdosi_b_imp(se3_qs_tdosi_b_(i_se1_sup, 0) + (num - se3_qs_tdosi_a_(i_se1_sup, 0)), i_se1, 0)
                                se3_qs_tdosi_a_imp(num, i_se1, 0)
                        End Select

                        nome_lim = ""
                        ind_lim = 0
                        ' nome_lim and ind_lim are reset before each se3_sezione_limiti call and
                        ' are not read again in this handler.
                        se3_sezione_limiti(i_se1, String.Empty, nome_lim, ind_lim)
                        'CERCO SE IL CONCIO CORRENTE E' IDENTICO A QUELLO PRECEDENTE OPPURE IDENTICO AD UN QUALSIAISI PRECEDENTE
                        i_se2 = se3_trova_sezione_uguale_(0, se2_nro - 2, se2_nro - 1, 0.000001)
                        If (i_se2 >= 0) Then
                            se2_nro = se2_nro - 1
                            'se CONSENTITO  inserisco la sezione esistente non piu' come corrente ma come ultima
                            ESG1_elev_punSez_sup(m_icon) = i_se2
                        End If

                        'SEZIONE INFERIORE
                        i_se2_sup = ESG1_elev_punSez_inf(m_icon)
                        t2 = se2_tipo(i_se2_sup)
                        If i_se2_sup >= 0 AndAlso co3_sezione_utilizzata_(i_se2_sup, m_icon, 1) Then
                            'SE LA SEZIONE UTILIZZATA E' CONDIVISA DA PIU' PUNTI , Si SPOSTA ALLA SEZIONE TOTALMENTE LIBERA IN CIMA AL FILE
                            Call se3_aggiungi_sezione(t2)
                            Call se3_copia_sezione(ESG1_elev_punSez_inf(m_icon), se2_nro - 1)
                            ESG1_elev_punSez_inf(m_icon) = se2_nro - 1
                        End If
                        i_se1 = ESG1_elev_punSez_inf(m_icon)
                        Select Case t2
                            Case FormaSezione.Rettangolare
                                se3_qs_rett_a_imp(num, i_se1, 0)
                            Case FormaSezione.T_Simmetrica
                                se3_qs_tsi_a_imp(se3_qs_tsi_a_(i_se2_sup, 0) + (num - se3_qs_tsi_c_(i_se2_sup, 0)), i_se1, 0)
                                se3_qs_tsi_c_imp(num, i_se1, 0)
                            Case FormaSezione.T_Rovescia_Simmetrica
                                se3_qs_trosi_a_imp(se3_qs_trosi_a_(i_se2_sup, 0) + (num - se3_qs_trosi_c_(i_se2_sup, 0)), i_se1, 0)
                                se3_qs_trosi_c_imp(num, i_se1, 0)
                            Case FormaSezione.T_Doppia_Simmetrica
                                se3_qs_tdosi_b_imp(se3_qs_tdosi_b_(i_se2_sup, 0) + (num - se3_qs_tdosi_a_(i_se2_sup, 0)), i_se1, 0)
                                se3_qs_tdosi_a_imp(num, i_se1, 0)
                        End Select
                        nome_lim = ""
                        ind_lim = 0
                        se3_sezione_limiti(i_se1, String.Empty, nome_lim, ind_lim)
                        'CERCO SE IL CONCIO CORRENTE E' IDENTICO A QUELLO PRECEDENTE OPPURE IDENTICO AD UN QUALSIAISI PRECEDENTE
                        i_se2 = se3_trova_sezione_uguale_(0, se2_nro - 2, se2_nro - 1, 0.000001)
                        If (i_se2 >= 0) Then
                            se2_nro = se2_nro - 1
                            'se CONSENTITO  inserisco la sezione esistente non piu' come corrente ma come ultima
                            ESG1_elev_punSez_inf(m_icon) = i_se2
                        End If

                    Else
                        ' In the single-end path there is no shared check: when i_se >= 0 a copy
                        ' is always appended and pointed to, so the writes to se2_nro - 1 land in
                        ' that copy while i_se still supplies the original values.
                        If i_se >= 0 Then
                            If f_q_nom = "inf" Then
                                Call se3_aggiungi_sezione(i_tse)
                                Call se3_copia_sezione(ESG1_elev_punSez_inf(m_icon), se2_nro - 1)
                                ESG1_elev_punSez_inf(m_icon) = se2_nro - 1
                            Else
                                Call se3_aggiungi_sezione(i_tse)
                                Call se3_copia_sezione(ESG1_elev_punSez_sup(m_icon), se2_nro - 1)
                                ESG1_elev_punSez_sup(m_icon) = se2_nro - 1
                            End If
                        End If
                        ' Shapes not listed leave the copy identical to its source, which the
                        ' match check below then finds, so the extra slot is dropped again.
                        Select Case i_tse
                            Case FormaSezione.Rettangolare
                                se3_qs_rett_a_imp(num, se2_nro - 1, 0)
                            Case FormaSezione.T_Simmetrica
                                se3_qs_tsi_a_imp(se3_qs_tsi_a_(i_se, 0) + (num - se3_qs_tsi_c_(i_se, 0)), se2_nro - 1, 0)
                                se3_qs_tsi_c_imp(num, se2_nro - 1, 0)
                            Case FormaSezione.T_Rovescia_Simmetrica
                                se3_qs_trosi_a_imp(se3_qs_trosi_a_(i_se, 0) + (num - se3_qs_trosi_c_(i_se, 0)), se2_nro - 1, 0)
                                se3_qs_trosi_c_imp(num, se2_nro - 1, 0)
                            Case FormaSezione.T_Doppia_Simmetrica
                                se3_qs_tdosi_b_imp(se3_qs_tdosi_b_(i_se, 0) + (num - se3_qs_tdosi_a_(i_se, 0)), se2_nro - 1, 0)
                                se3_qs_tdosi_a_imp(num, se2_nro - 1, 0)
                        End Select
                        nome_lim = ""
                        ind_lim = 0
                        se3_sezione_limiti(se2_nro - 1, String.Empty, nome_lim, ind_lim)
                        'CERCO SE IL CONCIO CORRENTE E' IDENTICO A QUELLO PRECEDENTE OPPURE IDENTICO AD UN QUALSIAISI PRECEDENTE
                        i_st = se3_trova_sezione_uguale_(0, se2_nro - 2, se2_nro - 1, 0.000001)
                        If (i_st >= 0) Then
                            se2_nro = se2_nro - 1
                            'se CONSENTITO  inserisco la sezione esistente non piu' come corrente ma come ultima
                            If f_q_nom = "inf" Then
                                ESG1_elev_punSez_inf(m_icon) = i_st
                            Else
                                ESG1_elev_punSez_sup(m_icon) = i_st
                            End If
                        End If
                    End If
                    ' ImpostaFondazione runs on the new section indexes before the _n snapshots;
                    ' only with cmb_comando_ancoraggio at index 1 does TraslaTerrenoPanc run and
                    ' both profile grids refresh.
                    Module1.ImpostaFondazione()
                    Call Module1.SalvaPtAnc_M_n()
                    Call Module1.SalvaPtAnc_V_n()
                    If (cmb_comando_ancoraggio.SelectedIndex = 1) Then
                        Module1.TraslaTerrenoPanc()
                        AggiornaGriliaPrfMonte()
                        AggiornaGriliaPrfValle()
                    End If

                    AggiornaDatiFond()
                    AggiornaComboSez()
                    AggiornaComboConci()
                    cb_conci.SelectedIndex = m_icon
                    FunzChiudi()

                ' Adds num to the existing widths at both ends of element m_icon instead of
                ' replacing them, so a negative num narrows; each end with a non-negative index
                ' gets its own fresh copy before the widened values are written.
                Case NumeroFunzione.Allarga_Concio
                    BackUpCrea()
                    Dim i_se, t_se As Integer
                    Dim is_se, is_st As Integer
                    Dim ii_se, ii_st As FormaSezione
                    ' Both indexes and shapes are captured first and all reads use these
                    ' originals, so widening the upper end cannot feed into the lower one even
                    ' when both ends share one section.
                    i_se = ESG1_elev_punSez_sup(m_icon)
                    ii_se = se2_tipo(i_se)
                    t_se = ESG1_elev_punSez_inf(m_icon)
                    ii_st = se2_tipo(t_se)
                    If i_se >= 0 Then
                        Call se3_aggiungi_sezione(ii_se)
                        Call se3_copia_sezione(ESG1_elev_punSez_sup(m_icon), se2_nro - 1)
                        ESG1_elev_punSez_sup(m_icon) = se2_nro - 1
                    End If

                    ' Rectangle a = 0.5 with num = 0.1 becomes 0.6; for the T shapes both values
                    ' grow by num, so their difference is kept.
                    Select Case ii_se
                        Case FormaSezione.Rettangolare
                            se3_qs_rett_a_imp(se3_qs_rett_a_(i_se, 0) + num, se2_nro - 1, 0)
                        Case FormaSezione.T_Simmetrica
                            se3_qs_tsi_a_imp(se3_qs_tsi_a_(i_se, 0) + num, se2_nro - 1, 0)
                            se3_qs_tsi_c_imp(se3_qs_tsi_c_(i_se, 0) + num, se2_nro - 1, 0)
                        Case FormaSezione.T_Rovescia_Simmetrica
                            se3_qs_trosi_a_imp(se3_qs_trosi_a_(i_se, 0) + num, se2_nro - 1, 0)
                            se3_qs_trosi_c_imp(se3_qs_trosi_c_(i_se, 0) + num, se2_nro - 1, 0)
                        Case FormaSezione.T_Doppia_Simmetrica
                            se3_qs_tdosi_b_imp(se3_qs_tdosi_b_(i_se, 0) + num, se2_nro - 1, 0)
                            se3_qs_tdosi_a_imp(se3_qs_tdosi_a_(i_se, 0) + num, se2_nro - 1, 0)
                    End Select

                    nome_lim = ""
                    ind_lim = 0
                    se3_sezione_limiti(se2_nro - 1, String.Empty, nome_lim, ind_lim)
                    'CERCO SE IL CONCIO CORRENTE E' IDENTICO A QUELLO PRECEDENTE OPPURE IDENTICO AD UN QUALSIAISI PRECEDENTE
                    is_se = se3_trova_sezione_uguale_(0, se2_nro - 2, se2_nro - 1, 0.000001)
                    If (is_se >= 0) Then
                        'cancello la nuova sezione inserita perche identica ad una precedente
                        se2_nro = se2_nro - 1
                        'se CONSENTITO  inserisco la sezione esistente non piu' come corrente ma come ultima
                        ESG1_elev_punSez_sup(m_icon) = is_se
                    End If


                    ' The lower end is widened from t_se's original values the same way, with its
                    ' own copy and match check.
                    If t_se >= 0 Then
                        Call se3_aggiungi_sezione(ii_st)
                        Call se3_copia_sezione(ESG1_elev_punSez_inf(m_icon), se2_nro - 1)
                        ESG1_elev_punSez_inf(m_icon) = se2_nro - 1
                    End If

                    Select Case ii_st
                        Case FormaSezione.Rettangolare
                            se3_qs_rett_a_imp(se3_qs_rett_a_(t_se, 0) + num, se2_nro - 1, 0)
                        Case FormaSezione.T_Simmetrica
                            se3_qs_tsi_a_imp(se3_qs_tsi_a_(t_se, 0) + num, se2_nro - 1, 0)
                            se3_qs_tsi_c_imp(se3_qs_tsi_c_(t_se, 0) + num, se2_nro - 1, 0)
                        Case FormaSezione.T_Rovescia_Simmetrica
                            se3_qs_trosi_a_imp(se3_qs_trosi_a_(t_se, 0) + num, se2_nro - 1, 0)
                            se3_qs_trosi_c_imp(se3_qs_trosi_c_(t_se, 0) + num, se2_nro - 1, 0)
                        Case FormaSezione.T_Doppia_Simmetrica
                            se3_qs_tdosi_b_imp(se3_qs_tdosi_b_(t_se, 0) + num, se2_nro - 1, 0)
                            se3_qs_tdosi_a_imp(se3_qs_tdosi_a_(t_se, 0) + num, se2_nro - 1, 0)
                    End Select

                    nome_lim = ""
                    ind_lim = 0
                    se3_sezione_limiti(se2_nro - 1, String.Empty, nome_lim, ind_lim)
                    'CERCO SE IL CONCIO CORRENTE E' IDENTICO A QUELLO PRECEDENTE OPPURE IDENTICO AD UN QUALSIAISI PRECEDENTE
                    is_st = se3_trova_sezione_uguale_(0, se2_nro - 2, se2_nro - 1, 0.000001)
                    If (is_st >= 0) Then
                        'cancello la nuova sezione inserita perche identica ad una precedente
                        se2_nro = se2_nro - 1
                        'se CONSENTITO  inserisco la sezione esistente non piu' come corrente ma come ultima
                        ESG1_elev_punSez_inf(m_icon) = is_st
                    End If
                    Module1.ImpostaFondazione()
                    AggiornaDatiFond()
                    AggiornaComboSez()
                    AggiornaComboConci()
                    cb_conci.SelectedIndex = m_icon
                    FunzChiudi()
                ' Applies the Allarga_Concio widening to every element from 0 to
                ' ESG1_elev_conc_num - 1, then rebuilds and refreshes once after the loop; m_icon
                ' only decides which element cb_conci shows afterwards.
                Case NumeroFunzione.Allarga_Muro
                    BackUpCrea()
                    Dim i_se, t_se As Integer
                    Dim is_se, is_st As Integer
                    Dim ii_se, ii_st As FormaSezione

                    For ii As Integer = 0 To ESG1_elev_conc_num - 1

                        i_se = ESG1_elev_punSez_sup(ii)
                        ii_se = se2_tipo(i_se)
                        t_se = ESG1_elev_punSez_inf(ii)
                        ii_st = se2_tipo(t_se)
                        ' Every end gets its own copy, so two elements that shared a section both
                        ' produce widened copies; the second copy equals the first, and the match
                        ' check drops it and points at an equal earlier section, so the sharing is
                        ' restored.
                        If i_se >= 0 Then
                            Call se3_aggiungi_sezione(ii_se)
                            Call se3_copia_sezione(ESG1_elev_punSez_sup(ii), se2_nro - 1)
                            ESG1_elev_punSez_sup(ii) = se2_nro - 1
                        End If

                        Select Case ii_se
                            Case FormaSezione.Rettangolare
                                se3_qs_rett_a_imp(se3_qs_rett_a_(i_se, 0) + num, se2_nro - 1, 0)
                            Case FormaSezione.T_Simmetrica
                                se3_qs_tsi_a_imp(se3_qs_tsi_a_(i_se, 0) + num, se2_nro - 1, 0)
                                se3_qs_tsi_c_imp(se3_qs_tsi_c_(i_se, 0) + num, se2_nro - 1, 0)
                            Case FormaSezione.T_Rovescia_Simmetrica
                                se3_qs_trosi_a_imp(se3_qs_trosi_a_(i_se, 0) + num, se2_nro - 1, 0)
                                se3_qs_trosi_c_imp(se3_qs_trosi_c_(i_se, 0) + num, se2_nro - 1, 0)
                            Case FormaSezione.T_Doppia_Simmetrica
                                se3_qs_tdosi_b_imp(se3_qs_tdosi_b_(i_se, 0) + num, se2_nro - 1, 0)
                                se3_qs_tdosi_a_imp(se3_qs_tdosi_a_(i_se, 0) + num, se2_nro - 1, 0)
                        End Select

                        nome_lim = ""
                        ind_lim = 0
                        se3_sezione_limiti(se2_nro - 1, String.Empty, nome_lim, ind_lim)
                        'CERCO SE IL CONCIO CORRENTE E' IDENTICO A QUELLO PRECEDENTE OPPURE IDENTICO AD UN QUALSIAISI PRECEDENTE
                        is_se = se3_trova_sezione_uguale_(0, se2_nro - 2, se2_nro - 1, 0.000001)
                        If (is_se >= 0) Then
                            'cancello la nuova sezione inserita perche identica ad una precedente
                            se2_nro = se2_nro - 1
                            'se CONSENTITO  inserisco la sezione esistente non piu' come corrente ma come ultima
                            ESG1_elev_punSez_sup(ii) = is_se
                        End If


                        If t_se >= 0 Then
                            Call se3_aggiungi_sezione(ii_st)
                            Call se3_copia_sezione(ESG1_elev_punSez_inf(ii), se2_nro - 1)
                            ESG1_elev_punSez_inf(ii) = se2_nro - 1
                        End If

                        Select Case ii_st
                            Case FormaSezione.Rettangolare
                                se3_qs_rett_a_imp(se3_qs_rett_a_(t_se, 0) + num, se2_nro - 1, 0)
                            Case FormaSezione.T_Simmetrica
                                se3_qs_tsi_a_imp(se3_qs_tsi_a_(t_se, 0) + num, se2_nro - 1, 0)
                                se3_qs_tsi_c_imp(se3_qs_tsi_c_(t_se, 0) + num, se2_nro - 1, 0)
                            Case FormaSezione.T_Rovescia_Simmetrica
                                se3_qs_trosi_a_imp(se3_qs_trosi_a_(t_se, 0) + num, se2_nro - 1, 0)
                                se3_qs_trosi_c_imp(se3_qs_trosi_c_(t_se, 0) + num, se2_nro - 1, 0)
                            Case FormaSezione.T_Doppia_Simmetrica
                                se3_qs_tdosi_b_imp(se3_qs_tdosi_b_(t_se, 0) + num, se2_nro - 1, 0)
                                se3_qs_tdosi_a_imp(se3_qs_tdosi_a_(t_se, 0) + num, se2_nro - 1, 0)
                        End Select

                        nome_lim = ""
                        ind_lim = 0
                        se3_sezione_limiti(se2_nro - 1, String.Empty, nome_lim, ind_lim)
                        'CERCO SE IL CONCIO CORRENTE E' IDENTICO A QUELLO PRECEDENTE OPPURE IDENTICO AD UN QUALSIAISI PRECEDENTE
                        is_st = se3_trova_sezione_uguale_(0, se2_nro - 2, se2_nro - 1, 0.000001)
                        If (is_st >= 0) Then
                            'cancello la nuova sezione inserita perche identica ad una precedente
                            se2_nro = se2_nro - 1
                            'se CONSENTITO  inserisco la sezione esistente non piu' come corrente ma come ultima
                            ESG1_elev_punSez_inf(ii) = is_st
                        End If

                    Next
                    Module1.ImpostaFondazione()
                    AggiornaDatiFond()
                    AggiornaComboSez()
                    AggiornaComboConci()
                    cb_conci.SelectedIndex = m_icon
                    FunzChiudi()

                ' f_q_nom selects which ModGeo_ setter receives num. An unlisted key changes no
                ' geometry, yet c_muro_hc.NumValore is still set to num and the full update below
                ' runs.
                Case NumeroFunzione.Ridefinisci_Fondazione, NumeroFunzione.Ridefinisci_Concio
                    Module1.SalvaPtAnc_M_v()
                    Module1.SalvaPtAnc_V_v()
                    Select Case f_q_nom
                        Case "dmv"
                            ModGeo_dmv(num)
                        Case "dsm"
                            ModGeo_dsm(num)
                        Case "dsv"
                            ModGeo_dsv(num)
                        Case "im"
                            ModGeo_im(num)
                        Case "is"
                            ModGeo_is(num)
                        Case "iv"
                            ModGeo_iv(num)
                        Case "lm"
                            ModGeo_lm(num)
                        Case "lv"
                            ModGeo_lv(num)
                        Case "ls"
                            ModGeo_ls(num)
                        Case "sm"
                            ModGeo_sm(num)
                        Case "sv"
                            ModGeo_sv(num)
                        Case "hc"
                            ModGeo_hc(num)
                        Case "hctot"
                            ModGeo_hctot(num)
                        Case "intmod"
                            ModGeo_intmod(num)
                    End Select
                    Module1.ImpostaFondazione()
                    c_muro_hc.NumValore = num
                    ' AssegnaDatiFond, AggiornaGeometriaMuro and AggiornaTerrenoProfili run after
                    ' ImpostaFondazione and before the _n snapshots, which are therefore taken on
                    ' the updated data.
                    AssegnaDatiFond()
                    Module1.AggiornaGeometriaMuro()
                    Module1.AggiornaTerrenoProfili()

                    Call Module1.SalvaPtAnc_M_n()
                    Call Module1.SalvaPtAnc_V_n()
                    If (cmb_comando_ancoraggio.SelectedIndex = 1) Then
                        Module1.TraslaTerrenoPanc()
                        AggiornaGriliaPrfMonte()
                        AggiornaGriliaPrfValle()
                    End If

                    ' This branch redraws everything with RidisegnaTutto instead of refreshing the
                    ' combos as the section branches do.
                    RidisegnaTutto()
                    FunzChiudi()

                Case NumeroFunzione.Modifica_Lunghezza_Ferro
                    BackUpCrea()
                    'NB : Nel caso in cui la funzione venga chiamata tramite la modifica
                    'diretta di un ferro ed il successivo inserimento della sua lunghezza
                    'tramite tastiera, per trovare il punto di riferimento per lo spostamento
                    'delle coordinate, f_modfer_punfor è stato settato a -1 nella routine 
                    'PuntoFunzioneModifica_Ferro, l'unico modo per sapere se oggetto_selezionato_v
                    'è stato chiamato in questo modo è controllare se f_modfer_punfor sia minore
                    'di 0
                    If (f_modfer_punfor < 0) Then
                        FunzChiudi()
                    Else
                        Module1.Modifica_Ferro_lung(f_modfer_punfor, f_modfer_v1, f_modfer_v2, num)
                        RidisegnaTutto()
                        FunzChiudi()
                    End If

                Case NumeroFunzione.Modifica_Diametro_Ferro
                    BackUpCrea()
                    'NB: Vedi sopra
                    If (f_modfer_punfor < 0) Then
                        FunzChiudi()
                    Else
                        Module1.Modifica_Ferro_diam(f_modfer_punfor, num)
                        RidisegnaTutto()
                        FunzChiudi()
                    End If

                ' The _Tutti commands hand num to Module1 for all bars at once; num stays a Double
                ' even when it is a count.
                Case NumeroFunzione.Modifica_Diametro_Ferro_Tutti
                    BackUpCrea()
                    Module1.Modifica_phi_Ferro_Tutti(num)
                    RidisegnaTutto()
                    FunzChiudi()

                Case NumeroFunzione.Modifica_Numero_Ferro_Tutti
                    BackUpCrea()
                    Module1.Modifica_num_Ferro_Tutti(num)
                    RidisegnaTutto()
                    FunzChiudi()

                ' Two-stage command: the first Enter with f_indat = 0 stores num in f_d0, hides
                ' the text box and its label, prompts in stb_azione_c and sets f_indat to 1. Later
                ' Enter presses leave this branch without effect while f_indat is not 0; there is
                ' no backup or FunzChiudi here.
                Case NumeroFunzione.Sposta_Ferro_X
                    If f_indat = 0 Then
                        f_d0 = num 'salvo il valore cosi posso spostare tutti i punti di tale valore
                        txt_valoreComando.Visible = False
                        lb_comando.Visible = False
                        ' The prompt language comes from a case-insensitive match of
                        ' g_dp.CodiceLingua against en and fr; any other code shows the Italian
                        ' text.
                        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                            stb_azione_c.Text = "Select the bars you want to move..."
                        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                            stb_azione_c.Text = "Sélectionnez les barres que vous souhaitez déplacer..."
                        Else
                            stb_azione_c.Text = "Selezionare i ferri che si vogliono spostare..."
                        End If
                        f_indat = f_indat + 1
                    End If

                ' Same as Sposta_Ferro_X, storing num in the same f_d0.
                Case NumeroFunzione.Sposta_Ferro_Z
                    If f_indat = 0 Then
                        f_d0 = num 'salvo il valore cosi posso spostare tutti i punti di tale valore
                        txt_valoreComando.Visible = False
                        lb_comando.Visible = False
                        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                            stb_azione_c.Text = "Select the bars you want to move..."
                        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                            stb_azione_c.Text = "Sélectionnez les barres que vous souhaitez déplacer..."
                        Else
                            stb_azione_c.Text = "Selezionare i ferri che si vogliono spostare..."
                        End If
                        f_indat = f_indat + 1
                    End If
            End Select

            ' Focus goes back to cad_principale after every Enter whose text parsed, whichever
            ' branch ran.
            cad_principale.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Sets ESG1_intmod_val, ignoring zero and negative values.
    ''' </summary>
    Public Sub ModGeo_intmod(ByVal nuovo As Double)

        If nuovo <= 0 Then Exit Sub

        ' Setting Checked raises CheckedChanged when the state changes, so any handler on
        ' rb_opz_mod_pers runs while ESG1_intmod_val still holds the old value.
        rb_opz_mod_pers.Checked = True
        ESG1_intmod_val = nuovo

    End Sub

    ''' <summary>
    ''' Writes only when rb_mensF_tipo_1 is checked; with rb_mensF_tipo_0 checked, or neither, the
    ''' value is dropped silently. The choice goes by the radio buttons, not by ESG1_mensF_tipo as
    ''' in ModGeo_lv, and no range check is made.
    ''' </summary>
    Public Sub ModGeo_dmv(ByVal nuovo As Double)
        If rb_mensF_tipo_0.Checked = True Then
        ElseIf rb_mensF_tipo_1.Checked = True Then
            ESG1_mensF_1_dmv = nuovo
        End If
    End Sub

    ''' <summary>
    ''' Same gating as ModGeo_dmv, storing into ESG1_mensF_1_d.
    ''' </summary>
    Public Sub ModGeo_dsm(ByVal nuovo As Double)
        If rb_mensF_tipo_0.Checked = True Then
        ElseIf rb_mensF_tipo_1.Checked = True Then
            ESG1_mensF_1_d = nuovo
        End If
    End Sub

    ''' <summary>
    ''' Same gating as ModGeo_dmv, storing into ESG1_mensF_1_f.
    ''' </summary>
    Public Sub ModGeo_dsv(ByVal nuovo As Double)
        If rb_mensF_tipo_0.Checked = True Then
        ElseIf rb_mensF_tipo_1.Checked = True Then
            ESG1_mensF_1_f = nuovo
        End If
    End Sub

    ''' <summary>
    ''' Sets h of the ESG1_mensF_tipo variant and moves a linked value by the same change; negative
    ''' input is ignored, zero is accepted.
    ''' </summary>
    Public Sub ModGeo_lv(ByVal nuovo As Double)
        If nuovo < 0 Then Exit Sub
        Dim del_lv As Double
        ' For a_muratura, h and ls both move by the difference: h = 0.5, ls = 1.0 and nuovo = 0.7
        ' give a difference of 0.2, so h = 0.7 and ls = 1.2. Type 2 has no case here and changes
        ' nothing.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            del_lv = 0
            Select Case ESG1_mensF_tipo
                Case 0
                    del_lv = nuovo - ESG1_mensF_0_h
                    ESG1_mensF_0_h = ESG1_mensF_0_h + del_lv
                    ESG1_mensF_0_ls = ESG1_mensF_0_ls + del_lv
                Case 1
                    del_lv = nuovo - ESG1_mensF_1_h
                    ESG1_mensF_1_h = ESG1_mensF_1_h + del_lv
                    ESG1_mensF_1_ls = ESG1_mensF_1_ls + del_lv
            End Select
        Else
            ' For other ESG1_tipo values g takes the change with opposite sign, so h + g stays
            ' fixed: h = 0.5, g = 0.3 and nuovo = 0.6 give g = 0.2 and h = 0.6, sum still 0.8.
            Dim del_g As Double
            del_g = 0
            Select Case ESG1_mensF_tipo
                Case 0
                    del_g = nuovo - ESG1_mensF_0_h
                    ESG1_mensF_0_g = ESG1_mensF_0_g - del_g
                    ESG1_mensF_0_h = nuovo
                Case 1
                    del_g = nuovo - ESG1_mensF_1_h
                    ESG1_mensF_1_g = ESG1_mensF_1_g - del_g
                    ESG1_mensF_1_h = nuovo
                ' Only this path handles type 2; values outside 0 to 2 fall through with no
                ' change.
                Case 2
                    del_g = nuovo - ESG1_mensF_2_h
                    ESG1_mensF_2_g = ESG1_mensF_2_g - del_g
                    ESG1_mensF_2_h = nuovo
            End Select
        End If

    End Sub

End Class
