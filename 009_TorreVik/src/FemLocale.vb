Imports MideVan

Partial Module FemLocale

    Private Const Jinfinito As Double = 1.0E+10
    Private Const Ainfinito As Double = 1.0E+7
    Private Const KmollaInfinito As Double = 1.0E+8
    Private m_pfd As New p_calsez.pfd_classePrincipale.PfdEc2(50, 300, 20, 4, 10)
    Private m_pmat As New p_calsez.materialiCA08_funzioniedati.materiali08_dati

    ''' <summary>Esegue il calcolo dell'opera in oggetto</summary>
    ''' <param name="ritorno">0=Errore, notifica messaggio / 1=Tutto ok / -3=Errore Lic.Base / -4=Errore Lic.Muri / -5=Errore Lic.Geo. / -6=Errore Lic.Cls / -7=Errore Lic.Cal.</param>
    Public Sub fe3_CalcolaFem(ByVal TagliRaccordati As Boolean, ByRef ritorno As Integer)
        ' ************************************
        ' * Esegue il calcolo dell'opera FEM *
        ' ************************************
        ' RIPRESA PER IL CORRETTO CALCOLO DI TIRANTI/PALI NEL CASO DI PARATIA/PALI (SISTEMATA VERSIONE 1.30)
        If ESG1_pali_si = True AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 0 Then
            ' The flag passed in is always replaced here: it is False only when piles are present
            ' and ParIndiceStringa(3) of the first global parameter set is 0, and True in every
            ' other case.
            TagliRaccordati = False
        Else
            TagliRaccordati = True
        End If

        Dim fnc As Double
        Dim cont As Integer
        Dim PunCas As Integer
        Dim spintaT As Double
        Dim spintaM As Double
        Dim iii As Integer
        Dim test As Integer
        Dim verttmp As Integer
        Dim closetmp As Integer

        Dim nfond As Integer
        ' The foundation spring arrays hold indices 0 to 600. nfond and every spring index filled
        ' by fe3_InserisciMolleInFondazione must stay within that range.
        Dim pfond(0 To 600) As Integer
        Dim pmolV(0 To 600) As Integer
        Dim pmolO(0 To 600) As Integer
        Dim kmol(0 To 600) As Double

        ' Inizializza in memoria
        MideVan2.FemUtl.Utili.ResettaTutto(f2d)

        ' Creazione punti FEM
        Call fe3_InserisciPunti(ritorno)
        ' Every set-up step follows the same rule: the first one that leaves ritorno = 0 ends the
        ' calculation immediately.
        If ritorno = 0 Then Exit Sub

        ' Creazione aste FEM
        Call fe3_InserisciAste(ritorno)
        If ritorno = 0 Then Exit Sub

        ' Assegna aste fittizie a sezioni di verifica dell'opera
        Call fe3_AssegnaSezioniVerifica(ritorno)
        If ritorno = 0 Then Exit Sub

        ' Creazione molle per vincoli esterni
        Call fe3_CreazioneMatriceIncidenza(ritorno)
        If ritorno = 0 Then Exit Sub

        ' Crea molle nodi fondazione
        Call fe3_InserisciMolleInFondazione(nfond, pfond, pmolV, pmolO, kmol, ritorno)
        If ritorno = 0 Then Exit Sub

        ' Aggiunge le molle dei vincoli esterni ai nodi
        Call fe3_InserisciMollaVincoloEsterno_Tirante(ritorno)
        If ritorno = 0 Then Exit Sub

        '------------------------------------------------------------
        ' Calcola beta m e beta s per ogni cls*****
        '------------------------------------------------------------
        Call CalcolaBetamBetas()

        '-------------------------------------------------------------
        ' Calcola le costanti elastiche dei terreni orizzontale
        ' e verticale
        '*************************************************************
        CalcolaKhKv()

        '------------------------------------------------------------
        ' Assegna dati FEM per ogni caso
        '************************************************************

        For PunCas = 0 To CAS1_num - 1

            ' Calcola spinte
            Call SpinTer.CalcolaForzePressioni(PunCas)
            ' Keeps the window responsive between cases. It also means user interface events can
            ' be handled while the calculation is running.
            Application.DoEvents()

            ' Azzera carichi agenti 
            MideVan2.FemUtl.Utili.ResettaCarichiAgenti(f2d)

            ' Aggiunge carichi di spinta distribuiti per modello
            Call fe3_InserisciCarichiAsteFusto(PunCas, ritorno)
            ' An error in any load insertion ends the whole calculation, including all later
            ' cases. A solver failure inside the loop only marks the current case.
            If ritorno = 0 Then Exit Sub

            ' Aggiunge carichi di spinta concentrati
            Call fe3_InserisciCarichiNodiFusto(PunCas, ritorno)
            If ritorno = 0 Then Exit Sub

            ' Aggiunge i carichi delle aste di fondazione
            Call fe3_InserisciCarichiAsteFondazione(PunCas, ritorno)
            If ritorno = 0 Then Exit Sub

            ' Aggiunge carichi di spinta concentrati in fondazione
            Call fe3_InserisciCarichiNodiFondazione(PunCas, ritorno)
            If ritorno = 0 Then Exit Sub

            ' ****************************************
            ' * Ottimizzazione moduli elastici molle *
            ' ****************************************
            If Not ESG1_pali_si OrElse (ESG1_pali_si AndAlso (g_dp.ParGlo(0).ParIndiceStringa(3) = 1 OrElse (ESG1_pali_si AndAlso FEM_temp_pali_mod = 2))) Then
                ' The iterative spring update runs when there are no piles, when
                ' ParIndiceStringa(3) = 1, or when FEM_temp_pali_mod = 2. Spring values are reset
                ' at the start of each case so one case does not inherit another's springs.
                Call fe3_ResettaValoreMolleInFondazione(nfond, pmolV, pmolO, kmol)

                '------------------------------------------------------
                ' CALCOLO SEMPLICE FEM (VERSIONE 1.30)
                '------------------------------------------------------
                test = 0
                Dim ok_verifica As Integer = 0
                ' Each load case gets at most 101 passes, for crn from 0 to 100. The case counts
                ' as converged (test = 1) only if a pass after the first reports verttmp = 0. If
                ' all 101 passes run out, test stays 0 and the case is treated as failed.
                For crn As Integer = 0 To 100 ' Conteggio ricalcoli per ottimizzazione moduli elastici molle verticali
                    ' **********************************************
                    ' * Azzera valore forze molle vincoli esterni
                    ' * ed Assegna forze come filo elastico per
                    ' * vincoli che Non specificatamente impediscono
                    ' * spostamenti in fondazione
                    ' **********************************************
                    ' LA FUNZIONE CONTIENE VARI CONTROLLI SUL CALCOLO DEL VALORE DELLE MOLLE NODI FONDAZIONE
                    Call fe3_AssegnaValoreMolleInFondazione(nfond, pmolV, pmolO, kmol, verttmp, closetmp, ritorno)
                    If ritorno = 0 Then Exit Sub
                    ' On the first pass nothing has been solved yet, so a zero verttmp is not
                    ' taken as convergence.
                    If verttmp = 0 And crn > 0 Then
                        test = 1
                        Exit For
                    End If

                    ' CALCOLO FEM
                    If closetmp >= 2 OrElse (ESG1_pali_si AndAlso FEM_temp_pali_mod = 2) Then
                        f2d.fem_risolvo_sistema_str(ritorno)
                        If ritorno = 0 Then Exit Sub

                        ' *****************************************************+
                        ' * Inserimento carichi del peso proprio e carichi
                        ' * sfavorevoli (per primo ciclo di calcolo)
                        ' *****************************************************+
                        If crn = 0 Then
                            ' Self-weight is inserted once per case, on the first pass, after the
                            ' load reset for that case. Later passes re-solve with the updated
                            ' spring values and the loads already in place.
                            Call fe3_InserisciPesoProprio(PunCas, ritorno)
                            If ritorno = 0 Then Exit Sub
                        End If

                        f2d.fem_risolvo_sistema_car(ritorno)
                        If ritorno = 0 Then Exit Sub
                    Else
                        ' If closetmp is below 2 and the FEM_temp_pali_mod = 2 pile mode is off,
                        ' the loop ends with test still 0. The case is then reported as
                        ' non-converging.
                        Exit For
                    End If

                    Application.DoEvents()

                Next

                '--------------------------------
                ' FINE VERSIONE 1.30
                '--------------------------------

            Else
                ' In this branch there is a single solve with no spring iteration. A failure in
                ' any step does not leave the sub: it only clears test, and the remaining steps
                ' still run.
                test = 1
                f2d.fem_risolvo_sistema_str(ritorno)
                If ritorno = 0 Then test = 0

                ' *****************************************************+
                ' * Inserimento carichi del peso proprio e carichi
                ' * sfavorevoli (per primo ciclo di calcolo)
                ' *****************************************************+
                Call fe3_InserisciPesoProprio(PunCas, ritorno)
                If ritorno = 0 Then test = 0

                f2d.fem_risolvo_sistema_car(ritorno)
                If ritorno = 0 Then test = 0
            End If

            ' A failed case has its results cleared and RIS_ER_fs set to -1, which puts it in the
            ' warning list built after the loop. None of the reaction or verification steps below
            ' run for it.
            If test = 0 Then
                Call AzzeraRisultati(PunCas)
                RIS_ER_fs(PunCas) = -1.0#
            Else
                RIS_ER_fs(PunCas) = 1.0#

                ' ****************************************************
                ' Memorizzazione diagrammi e valori nei punti principali
                ' ****************************************************
                fe3_memorizzarisultati(PunCas, TagliRaccordati, True, ritorno)
                If ritorno = 0 Then Exit Sub


                ' ****************************
                ' Calcolo reazioni vincolari
                ' ****************************
                fe3_CalcolaReazioniVincolari(PunCas, nfond, pfond, ritorno)
                If ritorno = 0 Then Exit Sub

                '***********************
                ' *Reazione vincoli*
                '***********************
                If VINC1_Si Then
                    For iv1 As Integer = 0 To VINC1_num - 1
                        Call fe3_CalcolaReazioneVincolo(PunCas, iv1, ritorno)
                        If ritorno = 0 Then Exit Sub
                    Next
                End If

                '***********************
                ' *Reazione tiranti*
                '***********************
                If ESG1_tirt_si Then
                    For ktir As Integer = 0 To ESG1_tirt_num - 1
                        Call fe3_CalcolaReazioneTirante(PunCas, ktir, ritorno)
                        If ritorno = 0 Then Exit Sub
                    Next
                End If

                '*********************
                ' *Reazione pali*
                '*********************
                If ESG1_pali_si Then
                    For kpal As Integer = 0 To ESG1_pali_num - 1
                        If FEM_temp_pali_mod = 2 Then
                            ' In pile mode 2 the pile actions come from the first station (index
                            ' 0) of the pile solution, sign-reversed and scaled by ESG1_intmod_val
                            ' / ESG1_pali_dst_P. For example, 100 / 250 gives a factor of 0.4. The
                            ' pile spacing must be non-zero.
                            RIS_Pal_N(kpal, PunCas) = -RIS_sol_pal_Nor(kpal, 0, PunCas) * ESG1_intmod_val / ESG1_pali_dst_P(kpal)
                            RIS_Pal_T(kpal, PunCas) = -RIS_sol_pal_Tag(kpal, 0, PunCas) * ESG1_intmod_val / ESG1_pali_dst_P(kpal)
                            RIS_Pal_M(kpal, PunCas) = -RIS_sol_pal_Mom(kpal, 0, PunCas) * ESG1_intmod_val / ESG1_pali_dst_P(kpal)
                        Else
                            Call fe3_CalcolaReazionePalo(PunCas, kpal, ritorno)
                            If ritorno = 0 Then Exit Sub
                        End If
                    Next
                End If

                '*************************
                ' *VERIFICA SEZIONI ARMATE*
                '*************************

                ' Verifica dente di fondo muro
                If ESG1_dent_si Then
                    Call VerificaDente(PunCas)
                End If
                ' Algoritmo per la verifica delle armature del lato terreno
                If fe_armT_si Then
                    Call VerificaAliCAP(PunCas)
                End If

                ' Verifica interfaccia tra fusto e fondazione
                If fe_stf_si AndAlso fe_stf_intcls_si Then
                    Call VerificaTaglioInterfaccia(PunCas)
                End If

                ' Verifica armatura di fissaggio
                If fe_armF_anccos_si Then
                    Call VerificaArmaturaFissaggio(PunCas)
                End If

                ' Verifica scivolamento muro
                Call VerificaCapPortanteScivolamento(PunCas)

                ' ****************************************************
                ' *Calcolo grado di sicurezza al ribaltamento
                ' ****************************************************
                Call CalcolaStabilitaRibaltamento(PunCas)

                ' ****************************************************
                ' *Calcolo stabilita' generale*
                ' ****************************************************
                Call CalcolaStabilitaPendio(PunCas)

            End If

            '-----------------------------------------------------------------
        Next

        '-----------------------------------------------------------------
        ' Elimina definitivamente dalla struttura tutte le sezioni con
        ' grado di instabilita' = 3
        Call fe3_EliminaSezioniInutili(ritorno)
        ' Sections are removed only after every case has run, because every case verifies against
        ' the same section set.
        If ritorno = 0 Then Exit Sub

        ' Aggiornamento computo
        Call AggiornaComputo()

        ' Lista casi di collasso non convergenti/instabilita'
        Dim res_cadutaMuro As String = String.Empty
        ' Failed cases are listed 1-based and joined with "-". For example, indices 0 and 2 give
        ' "1-3".
        For ri As Integer = 0 To CAS1_num - 1
            If RIS_ER_fs(ri) = -1.0# Then
                ' elemento in errore
                If Not String.IsNullOrEmpty(res_cadutaMuro) Then
                    res_cadutaMuro &= "-"
                End If
                res_cadutaMuro &= String.Format("{0}", ri + 1)
            End If
        Next
        If Not String.IsNullOrEmpty(res_cadutaMuro) Then
            Dim testo As String = String.Empty
            ' The language code is compared ignoring case. Any code other than "en" or "fr" gets
            ' the Italian text.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                testo = "WARNING: Convergence error, the wall overturns (case/s " & res_cadutaMuro & ")" & vbNewLine
                testo &= "Unable to proceed with the calculation" & vbNewLine
                testo &= "ALL RESULTS ARE INVALID" & vbNewLine
                testo &= "CHANGE GEOMETRY/LOADS AND RESTART THE CALCULATION!!"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                testo = "AVERTISSEMENT: erreur de convergence, le mur se renverse (cas " & res_cadutaMuro & ")" & vbNewLine
                testo &= "Impossible de procéder au calcul" & vbNewLine
                testo &= "TOUS LES RÉSULTATS SONT NULS" & vbNewLine
                testo &= "MODIFIER LA GEOMETRIE/LES CHARGES ET REDÉMARRER LE CALCUL!!"
            Else
                testo = "ATTENZIONE: Errore di convergenza, muro ribaltato (caso/i " & res_cadutaMuro & ")" & vbNewLine
                testo &= "Impossibile procedere col calcolo" & vbNewLine
                testo &= "TUTTI I RISULTATI VANNO SCARTATI" & vbNewLine
                testo &= "CAMBIARE GEOMETRIA/CARICHI E RIAVVIARE IL CALCOLO!!"
            End If
            ' This is a warning only. The values of every case stay in memory, and the failed
            ' cases have already been zeroed.
            MessageBox.Show(testo, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>Aggiorna computo metrico dell'opera sotto forma di variabili</summary>
    Public Sub AggiornaComputo()
        ' Pesi e lunghezze acciaio
        RIS_PesFondazAcc = 0.0#
        RIS_LunFondazAcc = 0.0#
        RIS_PesFustoAcc = 0.0#
        RIS_LunFustoAcc = 0.0#
        RIS_PesFustoAcc_stf = 0.0#
        RIS_LunFustoAcc_stf = 0.0#
        RIS_PesFustoAcc_trv = 0.0#
        RIS_LunFustoAcc_trv = 0.0#
        RIS_PesFondAcc_atf = 0.0#
        RIS_LunFondAcc_atf = 0.0#
        RIS_PesTotaleAcc = 0.0#
        RIS_LunTotaleAcc = 0.0#
        RIS_PesTotaleAcc_l = 0.0#
        RIS_LunTotaleAcc_l = 0.0#
        RIS_PesTotaleAcc_t = 0.0#
        RIS_LunTotaleAcc_t = 0.0#

        Dim lunghezza As Double = 0.0#
        Dim areaF As Double = 0.0#

        Dim diam As Double = 0.0#
        Dim nrofer As Double = 0.0#

        areaF = 0.0#

        ' ********************************************************************
        ' * FONDAZIONE (TUBOLARI E PESI) - Verghe/ferri di fondo e tallone *
        ' ********************************************************************
        ' E PESI DI FONDAZIONE
        For i As Integer = 0 To fe1_nrofor - 1
            diam = fe1_diamet(i)
            nrofer = fe1_nrofer(i)
            lunghezza = LunghezzaFormaFerro_(i)
            areaF = diam * diam * Math.PI / 4.0#

            ' Ferro in fondazione
            If fe1_tipfer(i).Contains("ferrifond") Then
                ' Types whose name contains "ferrifond" (compared case-sensitively) count as
                ' foundation steel; everything else goes to the stem. Weight is length × area ×
                ' 0.00785, which is kg for cm units (7850 kg/m³). For example, 4 bars of diameter
                ' 1.6 × 300 give 300 × 2.011 × 0.00785 × 4 ≈ 18.9 kg and 12 m of length.
                RIS_PesFondazAcc += lunghezza * areaF * 0.00785 * nrofer
                RIS_LunFondazAcc += lunghezza * nrofer / 100
            Else
                ' Ferro in fusto
                RIS_PesFustoAcc += lunghezza * areaF * 0.00785 * nrofer
                RIS_LunFustoAcc += lunghezza * nrofer / 100
            End If
        Next i

        '-------------------------------------------------------------
        ' FERRI DI FUSTO - ARMATURE TRAVE
        '----------------
        Dim nrs As Integer
        Dim A_str As Double
        Dim Dst As Double
        Dim nrs_mT As Integer
        Dim A_int As Double

        If fe_armT_si Then
            ' *******************************************************************
            ' * FUSTO - Armatura di trave verticale
            ' * "La lunghezza di trattamento nel fusto (isPali)" identiche
            ' * lunghezze
            ' *******************************************************************
            For k As Integer = 0 To fe_armT_numTratti - 1
                ' --------------------------------------------------------------
                ' - Armatura principale [Anime]
                '--------------------------------------------------------------
                nrs = CType(fe_armT_altTratti(k) / fe_armT_M_passoT(k), Integer)
                ' CType rounds the bar count to the nearest integer, with halves going to even,
                ' rather than truncating. For example, 250 / 20 = 12.5 gives 12, and 270 / 20 =
                ' 13.5 gives 14. The pitch must be positive. Each bar is counted with a length of
                ' ESG1_intmod_val.
                RIS_LunFustoAcc_trv += ESG1_intmod_val * (nrs)
                '--------------------------------------------------------------
                ' Aggiorna peso
                A_str = fe_armT_M_diamT(k) * fe_armT_M_diamT(k) * Math.PI / 4.0#
                RIS_PesFustoAcc_trv += ESG1_intmod_val * (A_str) * 0.00785 * (nrs)

                ' --------------------------------------------------------------
                ' - Armatura secondaria trasversale
                '--------------------------------------------------------------
                nrs_mT = CType(fe_armT_altTratti(k) / fe_armT_V_passoT(k), Integer)
                RIS_LunFustoAcc_trv += ESG1_intmod_val * (nrs_mT)
                ' Aggiorna peso
                A_int = fe_armT_V_diamT(k) * fe_armT_V_diamT(k) * Math.PI / 4.0#
                RIS_PesFustoAcc_trv += ESG1_intmod_val * (A_int) * 0.00785 * (nrs_mT)


            Next k
            ' Only the length is converted to metres here; the weight is already in kg.
            RIS_LunFustoAcc_trv /= 100.0
        End If

        ' *****************************************************************
        ' * FONDAZIONE (TUBOLARI E PESI) - Tiranti in fondazione (cls)
        ' * (solo lunghezza - calcolo delle aree minore)
        ' *****************************************************************
        If fe_atf_si Then
            Dim A As Double
            Dim Lpz As Double
            Dim Lpu As Double
            Dim dT As Double
            Dim B1 As Double
            Dim B2 As Double
            Dim B As Double
            Dim phi As Double
            Dim lak As Double


            Dim n As Double
            Dim DlppdST As Double

            ' ****************************************************************
            ' * Tirante in fondazione "lato terreno"
            ' ****************************************************************

            ' Calcolo incidenza tirante
            B = cp2_cx(2, 0) - cp2_cx(3, 0)

            ' Verifica se presente almeno 1 tiranti su fondazione
            If (fe_atf_numB(0) > 0 AndAlso fe_atf_pasS(0) > 0 AndAlso fe_atf_diam(0) > 0) Then

                ' Calcola le lunghezza
                B1 = cp2_cx(5, 0) - cp2_cx(3, 0)
                ' A side is counted only if its number of bars, pitch and diameter are all
                ' positive.
                Lpz = cp2_cz(4, 0) - cp2_cz(3, 0)
                ' Lpu subtracts from z of point 5 the z of the segment from point 3 to point 2,
                ' interpolated at offset B1. B is the x distance between those two points and must
                ' be non-zero.
                Lpu = cp2_cz(5, 0) - (cp2_cz(3, 0) + (cp2_cz(2, 0) - cp2_cz(3, 0)) * B1 / B)

                ' Lunghezza media della barra
                lak = 0.5# * (Lpz + Lpu)

                A = Math.PI / 4.0# * fe_atf_diam(0) * fe_atf_diam(0)

                DlppdST = B1 / fe_atf_pasS(0)
                ' The row count B1 / pitch is not rounded, so fractional rows are counted. Each
                ' bar is the mean length plus 20. For example, Lpz 60 and Lpu 40 give lak = 50 and
                ' a bar of 70. With B1 = 300, pitch 25 and 2 bars, that is 12 × 70 × 2 = 1680, or
                ' 16.8 m.
                n = DlppdST * (lak + 20.0#) * fe_atf_numB(0)
                RIS_LunFondAcc_atf += n

                ' Assegna il peso
                RIS_PesFondAcc_atf += n * A * 0.00785

            End If
            ' Verifica se presente almeno 1 tiranti su fondazione
            If fe_atf_numB(1) > 0 AndAlso fe_atf_pasS(1) > 0 AndAlso fe_atf_diam(1) > 0 Then

                ' Calcola le lunghezza
                B1 = cp2_cx(2, 0) - cp2_cx(0, 0)
                ' The second side repeats the same calculation, mirrored onto points 2, 0 and 1.
                Lpz = cp2_cz(1, 0) - cp2_cz(2, 0)
                Lpu = cp2_cz(1, 0) - (cp2_cz(2, 0) + (cp2_cz(3, 0) - cp2_cz(2, 0)) * B1 / B)

                ' Lunghezza media della barra
                lak = 0.5# * (Lpz + Lpu)

                A = Math.PI / 4.0# * fe_atf_diam(1) * fe_atf_diam(1)

                DlppdST = B1 / fe_atf_pasS(1)
                n = DlppdST * (lak + 20.0#) * fe_atf_numB(1)
                RIS_LunFondAcc_atf += n

                ' Assegna il peso
                RIS_PesFondAcc_atf += n * A * 0.00785

            End If

            ' Passa in metri
            RIS_LunFondAcc_atf /= 100.0
        End If

        ' **********************************************************
        ' * FUSTO - Staffe Fusto (verticali)
        ' **********************************************************
        If fe_stf_si Then
            Dim Dist As Double

            Dim Dst_elv As Double

            Dim ip As Integer
            Dim est_sup As Integer
            Dim est_inf As Integer
            Dim y_inf As Double
            Dim y_sup As Double
            Dim yn As Double
            Dim ha As Double
            Dim hb As Double
            Dim hf As Double

            ' Posizione dell'estradosso fusto (progressiva con 0 alla base)
            Dst_elv = 0.0#
            ' The stirrup position starts at minus the height of the last concio. Each later tract
            ' adds the heights of the tracts before it.
            Dst_elv = -ESG1_elev_conc_h(ESG1_elev_conc_num - 1)

            ' Ciclo sui tratti di staffatura del fusto
            For k As Integer = 0 To fe_stf_numTratti - 1

                ' Progressiva di inizio tratto
                If k > 0 Then
                    Dst_elv += fe_stf_altTratti(k - 1)
                End If

                ' Staffe 
                If fe_stf_pasS_T(k) > 0 Then
                    nrs = CType(fe_stf_altTratti(k) / fe_stf_pasS_T(k), Integer)
                    ' The stirrups are centred in the tract by splitting the leftover height
                    ' equally. For example, a height of 100 with pitch 15 gives 7 stirrups, Dist =
                    ' (100 − 6 × 15) / 2 = 5, and positions 5, 20, … 95.
                    Dist = (fe_stf_altTratti(k) - (nrs - 1) * fe_stf_pasS_T(k)) * 0.5
                Else
                    nrs = 0
                    Dist = 0
                End If
                For i As Integer = 0 To nrs - 1

                    ' Determina la progressiva della staffa
                    yn = Dst_elv + Dist + fe_stf_pasS_T(k) * i

                    ' Stabilisce altezza muro e sezione media
                    ip = co3_concio_da_z_(yn, 0)
                    ' A stirrup that falls outside every concio, or where no intermediate section
                    ' can be built, is left out of the totals.
                    If ip < 0 Then
                        Continue For
                    End If
                    Call co3_estremi_z(ip, y_sup, y_inf)
                    est_sup = ESG1_elev_punSez_sup(ip)
                    est_inf = ESG1_elev_punSez_inf(ip)
                    If Not se3_calcola_sezione_intermedia_(se2_nro, yn, est_sup, y_sup, est_inf, y_inf) Then
                        Continue For
                    End If

                    ' Stabilisce lunghezza di staffatura
                    lunghezza = 0.0#
                    If (se2_tipo(se2_nro) = FormaSezione.T_Doppia_Simmetrica) Then
                        ' The cover cp1_Cprf is taken off twice for each dimension. The sum is
                        ' halved, with a fixed 12 added for each end.
                        ha = se3_qs_tdosi_a_(se2_nro, 0) - 2 * cp1_Cprf
                        hb = se3_qs_tdosi_f_(se2_nro, 0) - 2 * cp1_Cprf
                        hf = se3_qs_tdosi_b_(se2_nro, 0) - 2 * cp1_Cprf
                        lunghezza = (2.0# * ha + hb + 12.0# + 12.0# + 2.0# * hf) * 0.5
                    ElseIf (se2_tipo(se2_nro) = FormaSezione.T_Simmetrica) Then
                        ha = se3_qs_tsi_c_(se2_nro, 0) - 2 * cp1_Cprf
                        hb = se3_qs_tsi_d_(se2_nro, 0) - 2 * cp1_Cprf
                        hf = se3_qs_tsi_a_(se2_nro, 0) - 2 * cp1_Cprf
                        lunghezza = (2.0# * ha + hb + 12 + 12 + 2.0# * hf) * 0.5
                    ElseIf (se2_tipo(se2_nro) = FormaSezione.T_Rovescia_Simmetrica) Then
                        ha = se3_qs_trosi_c_(se2_nro, 0) - 2 * cp1_Cprf
                        hb = se3_qs_trosi_d_(se2_nro, 0) - 2 * cp1_Cprf
                        hf = se3_qs_trosi_a_(se2_nro, 0) - 2 * cp1_Cprf
                        lunghezza = (2.0# * ha + hb + 12.0# + 12.0# + 2.0# * hf) * 0.5
                    ElseIf (se2_tipo(se2_nro) = FormaSezione.Rettangolare) Then
                        ha = se3_qs_rett_a_(se2_nro, 0) - 2 * cp1_Cprf
                        lunghezza = ha + 15.0# + 15.0#
                    End If

                    ' The length is multiplied by the number of bars set for the tract.
                    lunghezza = lunghezza * fe_stf_numB_T(k)
                    RIS_LunFustoAcc_stf += lunghezza
                    ' Determina area del ferro
                    areaF = fe_stf_diam_T(k) * fe_stf_diam_T(k) * Math.PI / 4.0#
                    RIS_PesFustoAcc_stf += lunghezza * areaF * 0.00785
                Next i

            Next k

            RIS_LunFustoAcc_stf /= 100.0
        End If

        ' Rounding to 0.1 happens before the totals are formed, so each total equals the sum of
        ' the rounded parts as shown.
        RIS_PesFondazAcc = Math.Round(RIS_PesFondazAcc, 1)
        RIS_LunFondazAcc = Math.Round(RIS_LunFondazAcc, 1)
        RIS_PesFustoAcc = Math.Round(RIS_PesFustoAcc, 1)
        RIS_LunFustoAcc = Math.Round(RIS_LunFustoAcc, 1)
        RIS_PesFustoAcc_trv = Math.Round(RIS_PesFustoAcc_trv, 1)
        RIS_LunFustoAcc_trv = Math.Round(RIS_LunFustoAcc_trv, 1)
        RIS_PesFustoAcc_stf = Math.Round(RIS_PesFustoAcc_stf, 1)
        RIS_LunFustoAcc_stf = Math.Round(RIS_LunFustoAcc_stf, 1)
        RIS_PesFondAcc_atf = Math.Round(RIS_PesFondAcc_atf, 1)
        RIS_LunFondAcc_atf = Math.Round(RIS_LunFondAcc_atf, 1)

        RIS_PesTotaleAcc_l = RIS_PesFondazAcc + RIS_PesFustoAcc
        RIS_LunTotaleAcc_l = RIS_LunFondazAcc + RIS_LunFustoAcc
        RIS_PesTotaleAcc_t = RIS_PesFustoAcc_stf + RIS_PesFustoAcc_trv + RIS_PesFondAcc_atf
        RIS_LunTotaleAcc_t = RIS_LunFustoAcc_stf + RIS_LunFustoAcc_trv + RIS_LunFondAcc_atf

        ' Cost uses the rounded total steel weight. The concrete cost is not computed here;
        ' whatever value RIS_C_t_cls already holds is used.
        RIS_PesTotaleAcc = RIS_PesTotaleAcc_l + RIS_PesTotaleAcc_t
        RIS_LunTotaleAcc = RIS_LunTotaleAcc_l + RIS_LunTotaleAcc_t
        ' Costo acciaio
        RIS_C_t_acc = RIS_C_u_acc * RIS_PesTotaleAcc
        ' Costo totale muro
        RIS_C_muro = RIS_C_t_acc + RIS_C_t_cls

    End Sub

    ''' <summary>Calcolo delle reazioni vincolari del muro nel piano 2D</summary>
    ''' <param name="PunCas">Indice del caso di sollecitazione</param>
    ''' <param name="nfond">Numero di molle fondazione</param>
    ''' <param name="pfond">Indice dell'elemento/nodo a cui e' riferita la molla</param>
    ''' <param name="ritorno">0=Errore, notifica messaggio / 1=Tutto ok / 2=Errore Segnalato / 3=Errore da non segnalare / 4=Errore e termina</param>
    Public Sub fe3_CalcolaReazioniVincolari(ByVal PunCas As Integer, ByVal nfond As Integer, ByVal pfond() As Integer, ByRef ritorno As Integer)
        Dim ir As Integer

        Dim sommaXRS As Double = 0.0#
        Dim sommaYRS As Double = 0.0#
        Dim reaz_n(0 To 3) As Double


        ' Ciclo su tutte le molle di fondazione
        RIS_ReazVert_F(PunCas) = 0.0#
        ' The totals are reset because the loop below adds to them for this case.
        RIS_ReazOriz_F(PunCas) = 0.0#
        For ir = 0 To nfond - 1

            ' The reaction array holds the moment at index 1, the vertical reaction at 2 and the
            ' horizontal reaction at 3.
            Call f2d.fem_reazioni(reaz_n, pfond(ir), 1)

            RIS_ReazVert_F(PunCas) += reaz_n(2)
            RIS_ReazOriz_F(PunCas) += reaz_n(3)

            ' Momenti per il punto di applicazione delle reazioni verticale ed orizzontale
            sommaXRS += reaz_n(1) + reaz_n(2) * f2d.fem_nod(pfond(ir), 0)
            ' Both moment sums include each spring's own moment. Dividing by the summed force
            ' gives the position of the resultant. For example, V = 10 at x = 0 and V = 30 at x =
            ' 2 with no moments give X = 60 / 40 = 1.5.
            sommaYRS += reaz_n(1) + reaz_n(3) * f2d.fem_nod(pfond(ir), 1)

        Next ir

        ' Reazione verticale
        If Math.Abs(RIS_ReazVert_F(PunCas)) < 0.000001 Then
            ' A near-zero resultant (below 1e-6) would make the division meaningless, so the
            ' position is reported as 0.
            RIS_ReazVert_X(PunCas) = 0.0#
        Else
            RIS_ReazVert_X(PunCas) = sommaXRS / RIS_ReazVert_F(PunCas)
        End If
        ' Reazione orizzontale
        If Math.Abs(RIS_ReazOriz_F(PunCas)) < 0.000001 Then
            RIS_ReazOriz_Y(PunCas) = 0.0#
        Else
            RIS_ReazOriz_Y(PunCas) = sommaYRS / RIS_ReazOriz_F(PunCas)
        End If

    End Sub

    ''' <summary>Calcolo della reazione dei vincoli esterni del muro</summary>
    ''' <param name="PunCas">Indice del caso di sollecitazione</param>
    ''' <param name="ivin">Indice della molla vincolo</param>
    ''' <param name="ritorno">0=Errore, notifica messaggio / 1=Tutto ok / 2=Errore Segnalato / 3=Errore da non segnalare / 4=Errore e termina</param>
    Public Sub fe3_CalcolaReazioneVincolo(ByVal PunCas As Integer, ByVal ivin As Integer, ByRef ritorno As Integer)
        Dim reazV(0 To 3) As Double

        ' *************************
        ' * Reazioni vincoli esterni*
        ' *************************
        RIS_Vin_reaz_h(ivin, PunCas) = 0.0#
        RIS_Vin_reaz_m(ivin, PunCas) = 0.0#

        f2d.fem_reazioni(reazV, FEM_pVin(ivin), 1)


        ' Memorizza la reazione del vincolo (sola molla oriz.per 1D e solo molla oriz/mom per 2D)
        RIS_Vin_reaz_h(ivin, PunCas) = Math.Round(reazV(3), 1)
        ' Only the horizontal force and the moment are stored, each rounded to 0.1.
        RIS_Vin_reaz_m(ivin, PunCas) = Math.Round(reazV(1), 1)

    End Sub

    ''' <summary>Calcolo della reazione dei tiranti di ancoraggio del muro</summary>
    ''' <param name="ic">Indice del caso di sollecitazione</param>
    ''' <param name="itir">Indice del tirante</param>
    ''' <param name="ritorno">0=Errore, notifica messaggio / 1=Tutto ok / 2=Errore Segnalato / 3=Errore da non segnalare / 4=Errore e termina</param>
    Public Sub fe3_CalcolaReazioneTirante(ByVal ic As Integer, ByVal itir As Integer, ByVal ritorno As Integer)
        Dim reaz(0 To 3) As Double
        Dim reazV As G2dVettore
        Dim versT As G2dVettore
        ' *****************
        ' * Tirante *
        ' *****************

        ' Calcolo la reazione assiale del tirante (reaz(2) è la reazione verticale, reaz(3) la reazione orizzontale)
        ' Positivo l'asse = compressione
        ' Negativo l'asse = trazione
        ' Proietto la reazione sul piano; considero positivo il verso della risultante sulla molla e lo assumo positivo in trazione
        '******************************************************
        ' IMPLEMENTAZIONE VETTORIALE
        '******************************************************
        ' Reazione tirante
        f2d.fem_reazioni(reaz, FEM_pTi2(itir), 1)
        ' The vector is built as (horizontal, vertical) so that it matches the x-z plane of the
        ' tie direction below.
        reazV = New G2dVettore(reaz(3), reaz(2))
        ' Direzione
        versT = New G2dVettore(1.0#, 0.0#)
        ' The unit vector along x is rotated by the tie inclination in radians. The dot product
        ' with the reaction gives the axial force; at zero inclination it equals the horizontal
        ' reaction.
        versT.Ruota(-ESG1_tirt_incl(itir) * Math.PI / 180.0#)
        ' Reazione assiale
        RIS_Tir_nor(itir, ic) = Math.Round(reazV * versT, 1)

    End Sub

    ''' <summary>Calcolo della reazione dei pali di ancoraggio del muro</summary>
    ''' <param name="ic">Indice del caso di sollecitazione</param>
    ''' <param name="ipal">Indice del palo</param>
    ''' <param name="ritorno">0=Errore, notifica messaggio / 1=Tutto ok / 2=Errore Segnalato / 3=Errore da non segnalare / 4=Errore e termina</param>
    Public Sub fe3_CalcolaReazionePalo(ByVal ic As Integer, ByVal ipal As Integer, ByVal ritorno As Integer)
        Dim pnt As G2dPunto
        Dim vet As G2dVettore

        Dim P_intt As New G2dPunto(0.0#, 0.0#)
        ' The pile head lies at offset ESG1_pali_dst_F from point 3. The intersection places it on
        ' the base line from point 3 to point 2.
        P_intt.x = cp2_cx(3, 0) + ESG1_pali_dst_F(ipal)

        ' *****************
        ' * Palo *
        ' *****************
        '******************************************************
        ' IMPLEMENTAZIONE VETTORIALE
        '******************************************************
        G2d.IntersecaRette(P_intt, New G2dVettore(0.0#, 1.0#), New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), New G2dVettore(New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))), P_intt)
        pnt = New G2dPunto()
        pnt = P_intt.Traslato(0.0#, -ESG1_pali_lung(ipal))

        ' Calcolo reazione palo
        Dim vC As G2dVettore = New G2dVettore(P_intt, pnt)
        ' The tip is first placed straight below the head at the pile length and then rotated by
        ' the inclination, so that vet follows the pile axis.
        vC.Ruota(-ESG1_pali_incl(ipal) * Math.PI / 180.0#)
        pnt = P_intt.Traslato(vC)
        ' Punto di calcolo della reazione
        Dim rVett(0 To 3) As Double
        f2d.fem_reazioni(rVett, FEM_pPal(ipal), 1)
        ' Reazione
        Dim vRea As G2dVettore = New G2dVettore(rVett(3), rVett(2))
        vet = New G2dVettore(P_intt, pnt)
        vet.Versore()
        ' Componente normale 
        RIS_Pal_N(ipal, ic) = -vet * vRea
        ' Componente tangenziale (positivo in verso sezione sinistra del palo)
        vet.Ruota90a()
        ' After the 90° rotation, the dot product gives the shear across the pile. The normal
        ' force above and the moment both have their sign reversed relative to the spring
        ' reaction.
        RIS_Pal_T(ipal, ic) = (vet * vRea)
        ' Momento in F
        RIS_Pal_M(ipal, ic) = -rVett(1)


    End Sub

End Module
