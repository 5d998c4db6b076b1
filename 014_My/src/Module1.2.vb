Imports System.Math

Imports VB = Microsoft.VisualBasic
Imports p_calsez.materialiCA08_funzioniedati
Imports p_calsez
Imports p_leggi3D
Imports p_genPar
Imports p_gest
Imports VarBan.VarieBanali

Partial Module Module1

    ' strutture


    ' tabelle


    ' materiali

    ' tabella con gli informativi associati ai casi successivi

    '== Tabelle dei risultati governati da punsol

    ' tabella dei risultati illimitatamente elastici

    'define R2_fessurazione_sigmamaxperspaziatura
    Public Function nr2_fessurazione_sigmamaxperspaziatura_(ByVal spaziatura As Double, ByVal apertura As Double) As Double

        ' A zero spacing returns 0 before apertura is examined.
        If spaziatura = 0 Then
            nr2_fessurazione_sigmamaxperspaziatura_ = 0
            Exit Function
        End If

        ' apertura is compared for exact equality with 0.4, 0.3 and 0.2, so it must arrive as
        ' those same literals. Any other value, e.g. 0.25, returns 0.
        If apertura = 0.4 Then
            ' Spacings above the largest tabulated value return 0. Spacings below the smallest
            ' return 9999. In between, each branch passes its spacing pair with the matching
            ' stress pair. Neighbouring branches share endpoint stresses, e.g. 250 pairs with 2400
            ' on both sides.
            If spaziatura > 300 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = 0
            ElseIf spaziatura > 250 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(300, 250, 2000, 2400, spaziatura, 0.000001)
            ElseIf spaziatura > 200 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(250, 200, 2400, 2800, spaziatura, 0.000001)
            ElseIf spaziatura > 150 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(200, 150, 2800, 3200, spaziatura, 0.000001)
            ElseIf spaziatura >= 100 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(150, 100, 3200, 3600, spaziatura, 0.000001)
            Else
                nr2_fessurazione_sigmamaxperspaziatura_ = 9999
            End If
        ElseIf apertura = 0.3 Then
            If spaziatura > 300 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = 0
            ElseIf spaziatura > 250 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(300, 250, 1600, 2000, spaziatura, 0.000001)
            ElseIf spaziatura > 200 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(250, 200, 2000, 2400, spaziatura, 0.000001)
            ElseIf spaziatura > 150 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(200, 150, 2400, 2800, spaziatura, 0.000001)
            ElseIf spaziatura > 100 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(150, 100, 2800, 3200, spaziatura, 0.000001)
            ElseIf spaziatura >= 50 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(100, 50, 3200, 3600, spaziatura, 0.000001)
            Else
                nr2_fessurazione_sigmamaxperspaziatura_ = 9999
            End If
        ElseIf apertura = 0.2 Then
            If spaziatura > 200 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = 0
            ElseIf spaziatura > 150 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(200, 150, 1600, 2000, spaziatura, 0.000001)
            ElseIf spaziatura > 100 Then
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(150, 100, 2000, 2400, spaziatura, 0.000001)
            ElseIf spaziatura > 50 Then
                ' For width 0.2 a spacing of exactly 50 falls to the 9999 branch. For width 0.3
                ' the 50 endpoint is inside the table.
                nr2_fessurazione_sigmamaxperspaziatura_ = interpola_valore_linearmente_(100, 50, 2400, 2800, spaziatura, 0.000001)
            Else
                nr2_fessurazione_sigmamaxperspaziatura_ = 9999
            End If
        Else : nr2_fessurazione_sigmamaxperspaziatura_ = 0
        End If
    End Function

    'define R2_fessurazione_sigmamaxperdiametro
    Public Function nr2_fessurazione_sigmamaxperdiametro_(ByVal diametro As Double, ByVal apertura As Double) As Double

        ' Same layout as the spacing table, but there is no zero guard: diameters of 0 or below
        ' reach the 9999 branch. Above the largest tabulated diameter the result is 0.
        If apertura = 0.4 Then
            If diametro > 40 Then
                nr2_fessurazione_sigmamaxperdiametro_ = 0
            ElseIf diametro > 32 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(40, 32, 1600, 2000, diametro, 0.000001)
            ElseIf diametro > 20 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(32, 20, 2000, 2400, diametro, 0.000001)
            ElseIf diametro > 16 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(20, 16, 2400, 2800, diametro, 0.000001)
            ElseIf diametro > 12 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(16, 12, 2800, 3200, diametro, 0.000001)
            ElseIf diametro >= 10 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(12, 10, 3200, 3600, diametro, 0.000001)
            Else
                nr2_fessurazione_sigmamaxperdiametro_ = 9999
            End If
        ElseIf apertura = 0.3 Then
            If diametro > 32 Then
                nr2_fessurazione_sigmamaxperdiametro_ = 0
            ElseIf diametro > 25 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(32, 25, 1600, 2000, diametro, 0.000001)
            ElseIf diametro > 16 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(25, 16, 2000, 2400, diametro, 0.000001)
            ElseIf diametro > 12 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(16, 12, 2400, 2800, diametro, 0.000001)
            ElseIf diametro > 10 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(12, 10, 2800, 3200, diametro, 0.000001)
            ElseIf diametro >= 8 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(10, 8, 3200, 3600, diametro, 0.000001)
            Else
                nr2_fessurazione_sigmamaxperdiametro_ = 9999
            End If
        ElseIf apertura = 0.2 Then
            If diametro > 25 Then
                nr2_fessurazione_sigmamaxperdiametro_ = 0
            ElseIf diametro > 16 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(25, 16, 1600, 2000, diametro, 0.000001)
            ElseIf diametro > 12 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(16, 12, 2000, 2400, diametro, 0.000001)
            ElseIf diametro > 8 Then
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(12, 8, 2400, 2800, diametro, 0.000001)
            ElseIf diametro > 6 Then
                ' For width 0.2 a diameter of exactly 6 returns 9999, because the last band
                ' excludes its lower end.
                nr2_fessurazione_sigmamaxperdiametro_ = interpola_valore_linearmente_(8, 6, 2800, 3200, diametro, 0.000001)
            Else
                nr2_fessurazione_sigmamaxperdiametro_ = 9999
            End If
        Else : nr2_fessurazione_sigmamaxperdiametro_ = 0
        End If
    End Function

    'define pcs_casoInstabilita
    Public Function pc2_casoInstabilita_(ByVal puncas As Integer) As Integer
        ' This returns 1 only for static "slu" cases; seismic and "slu_ger" cases give 0.
        Return pc2_tipslu_(puncas, 1, 1, 0)
    End Function

    Public Function pc2_casoConMult_(ByVal puncas As Integer) As Integer
        ' "freq" must start the type. The second test is true only for "slu_ger" cases, which are
        ' also excluded.
        If InStr(LCase(pcs_tipver(puncas)), "freq") = 1 Then Return 0
        If pc2_tipslu_(puncas, 0, 0, 1) = 1 Then Return 0
        Return 1
    End Function

    Public Function pc2_descas_(ByVal puncas As Integer) As String
        'define descas
        If pcs_slusis(puncas) = 1 Then
            Return "SLU (sismico)"
        ElseIf pc2_tipslu_(puncas, 1, 0, 0) = 1 Then
            Return "SLU (statico)"
        ElseIf InStr(LCase(pcs_tipver(puncas)), "rara") = 1 Then
            Return "RARA"
        ElseIf InStr(LCase(pcs_tipver(puncas)), "freq") = 1 Then
            Return "FREQUENTE"
        ElseIf InStr(LCase(pcs_tipver(puncas)), "qper") = 1 Then
            Return "QUASI PERMAN."
        Else : Return "INDEFINITA"
        End If
    End Function

    Public Sub pc2_splitta_infagg()
        Dim pcs_pc1 As Integer, c As String
        Dim ptemp As Integer
        'define splittainfagg

        For pcs_pc1 = 0 To pcs_nrocas - 1
            ' This fills pcs_tipver and pcs_slusis for every case. pc2_tipslu_, pc2_descas_,
            ' pc2_casoConMult_ and the force lookups read both arrays, so it must run after
            ' pcs_infagg is loaded and the arrays are sized to pcs_nrocas.
            pcs_tipver(pcs_pc1) = estraistringadiretto_(pcs_infagg(pcs_pc1), "TIPOVER", "", 0, 0)
            ' Reset on every pass, so a case is seismic only if its own "contenuto" field contains
            ' "(SISMA" and its type starts with "SLU".
            pcs_slusis(pcs_pc1) = 0
            If Len(pcs_tipver(pcs_pc1)) > 2 Then
                '== Restringo il tipo di verifica solo alla definizione del SLU
                If Left(pcs_tipver(pcs_pc1), 3) = "SLU" Then
                    '== Verifico la sismicita'
                    c = estraistringadiretto_(pcs_infagg(pcs_pc1), "contenuto", "", 0, 0)
                    ptemp = InStr(c, "(SISMA")
                    If ptemp > 0 Then
                        pcs_slusis(pcs_pc1) = 1
                    End If
                End If
            End If
        Next pcs_pc1
    End Sub

    Public Function pc2_tipslu_(ByVal puncas As Integer, Optional sluStatico As Integer = 1, _
    Optional sluSismico As Integer = 1, Optional sluGerarchia As Integer = 1) As Integer
        '== Indica se i parametri del caso possiedano i requisiti per considerarli come SLU 
        If LCase(pcs_tipver(puncas)) = "slu" AndAlso sluStatico = 1 AndAlso pcs_slusis(puncas) = 0 Then
            Return 1
        ElseIf LCase(pcs_tipver(puncas)) = "slu" AndAlso sluSismico = 1 AndAlso pcs_slusis(puncas) = 1 Then
            Return 1
        ElseIf LCase(pcs_tipver(puncas)) = "slu_ger" AndAlso sluGerarchia = 1 Then
            Return 1
        End If
        Return 0
    End Function

    Public Sub po2_Rult_annulla()
        Dim d, punsol, pospos As Integer

        ' Both sign layers, all results and puncam 0 to 2 are cleared, so both Rult tables must be
        ' dimensioned at least (1, po1_nrosol - 1, 2).
        For pospos = 0 To 1
            For punsol = 0 To po1_nrosol - 1
                For d = 0 To 2
                    po1_RultZ(pospos, punsol, d) = 0
                    po1_RultY(pospos, punsol, d) = 0
                Next d
            Next punsol
        Next pospos
    End Sub

    ''' <summary>
    ''' Returns the first force index linked with the cross section identifier of the beam element (excluding the force indexs linked with auxiliary cross sections), the pointer of load case identifier and the pointer of type named load case
    ''' </summary>
    ''' <param name="punast">pointer to beam element (model geometry data)</param>
    ''' <param name="puncas">pointer to load case identifier (load case data)</param>
    ''' <param name="tver">type named load case</param>
    ''' <param name="slusis">equal zero or more to consider or not seismic actions (Norm 2008)</param>
    ''' <returns>Returns the force index (results list)</returns>
    Public Function po2_primoPunsol_(Optional ByVal punast As Integer = -1, Optional ByVal puncas As Integer = -1, _
    Optional ByVal tver As String = "", Optional ByVal slusis As Integer = -1) As Integer
        Dim punsol As Integer

        For punsol = 0 To po1_nrosol - 1
            If punast = -1 OrElse po1_punast(punsol) = punast Then
                If puncas = -1 OrElse po1_puncas(punsol) = puncas Then
                    ' tver is a case-insensitive substring test, so "slu" also matches "slu_ger"
                    ' cases. A value of -1 or "" disables a filter.
                    If tver = "" OrElse InStr(pcs_tipver(po1_puncas(punsol)).ToLower, tver.ToLower) > 0 Then
                        ' The seismic filter needs tver to contain "slu". If slusis is given
                        ' without such a tver, no result matches and -1 is returned.
                        If (slusis = -1) OrElse (InStr(tver.ToLower, "slu") > 0 AndAlso pcs_slusis(po1_puncas(punsol)) = slusis) Then
                            Return punsol
                        End If
                    End If
                End If
            End If
        Next punsol
        Return -1
    End Function

    ''' <summary>
    ''' Il rapporto tra gradini di carico del caso secondo ordine/primo ordine
    ''' </summary>
    ''' <param name="punsol">identificativo pointer incrementale al tipo forza "generalizzata" riferibile al solutore</param>
    ''' <param name="puncam">identificativo pointer incrementale al campo di trazione nel rettangolo</param>
    ''' <param name="asse">Valore intero identificativo dell'asse 0, 1 per Y, Z</param>
    Public Function po2_rapportoSecondoOrdine_(ByVal punsol As Integer, _
                                               ByVal puncam As Integer, _
                                               ByVal asse As Integer, _
                                               Optional conimperfezioni As Integer = 1) As Double
        Dim ris As Double
        ' The numerator is the moment with second-order effects and, if conimperfezioni = 1,
        ' imperfections. The denominator is the plain first-order moment. punsfo 4 + asse selects
        ' Ry for asse 0 and Rz for asse 1. Example: 130 over 100 gives 1.3.
        ris = po2_sollecDaIndice_(punsol, puncam, 4 + asse, conimperfezioni, 1)
        Dim ris2 As Double
        ris2 = po2_sollecDaIndice_(punsol, puncam, 4 + asse, 0, 0)
        ' A first-order moment below 1e-7 in magnitude returns 999 instead of dividing by near
        ' zero.
        If Abs(ris2) < 1.0E-07 Then
            ris = 999
        Else
            ris = ris / ris2
        End If
        po2_rapportoSecondoOrdine_ = ris
    End Function

    ''' <summary>
    ''' Ritorna il valore del sollecitante
    ''' </summary>
    ''' <param name="punsol">identificativo del pointer incrementale al tipo forza "generalizzata" riferibile al solutore</param>
    ''' <param name="puncam">identificativo del pointer incrementale al campo di trazione nel rettangolo</param>
    ''' <param name="punsfo">identificativo della componente di forza generalizzata nel sistema di assi locale associato alla sezione resistente</param>
    Public Function po2_sollecDaIndice_(ByVal punsol As Integer, _
                                        ByVal puncam As Integer, _
                                        ByVal punsfo As Integer, _
                                        Optional aggImperfGeo As Integer = 1, _
                                        Optional aggInstab As Integer = 1) As Double
        Dim imp As Double
        Dim imp1 As Double
        Dim imp2 As Double

        If punsfo >= 4 AndAlso punsol <> -1 Then
            'esamina le imperfezione geometriche
            If aggImperfGeo = 1 AndAlso puncam <> 1 AndAlso attivaimperfezioni_(po1_puncas(punsol)) = 1 Then
                aggImperfGeo = 1
            Else : aggImperfGeo = 0
            End If
            If aggInstab = 1 AndAlso attivaSecondOrdine_(po1_puncas(punsol)) = 1 Then
                aggInstab = 1
            Else : aggInstab = 0
            End If
        End If

        If punsol = -1 Then
            po2_sollecDaIndice_ = 0
        Else
            If punsfo = 0 Then
                po2_sollecDaIndice_ = po1_Fx(punsol, puncam)
            ElseIf punsfo = 1 Then
                po2_sollecDaIndice_ = po1_Fy(punsol, puncam)
            ElseIf punsfo = 2 Then
                po2_sollecDaIndice_ = po1_Fz(punsol, puncam)
            ElseIf punsfo = 3 Then
                po2_sollecDaIndice_ = po1_Rx(punsol, puncam)

            ElseIf punsfo = 4 Then 'rigid Y
                If aggImperfGeo = 0 Then
                    imp = 0.0
                    imp1 = po1_Ry(punsol, puncam)
                Else
                    ' Imperfection moments are magnitudes, |N × eccentricity|, taken both from
                    ' pi2_eccimp_sez and from pi2_eccimp_ret, row 0 for the Y axis. With
                    ' pr1.VuteI(110) = 1 the moment is first raised to at least the section value
                    ' and then the other value is added. Otherwise only the larger of the two is
                    ' used, as a floor. Example: Ry = -50, Fx = 1000, eccentricities 0.02 and 0.03
                    ' give 20 and 30. Flag 1 gives -50 and then -80; the other path gives max 30
                    ' and keeps -50.
                    imp = Abs(po1_Fx(punsol, puncam) * pi2_eccimp_sez(0, po1_punast(punsol)))
                    imp2 = Abs(po1_Fx(punsol, puncam) * pi2_eccimp_ret(0, po1_punast(punsol)))
                    imp1 = po1_Ry(punsol, puncam)
                    If pr1.VuteI(110) = 1 Then
                        imp1 = po2_assegnaMomentoConSegno_(imp1, imp)
                        imp1 = po2_sommaMomentoConSegno_(imp1, imp2)
                    Else
                        imp = Math.Max(imp, imp2)
                        imp1 = po2_assegnaMomentoConSegno_(imp1, imp)
                    End If
                End If
                ' Second-order effects are applied after the imperfections, so they act on the
                ' increased moment. Method 1 multiplies by sn2_moltMom for the axis. Any other
                ' method adds sn3_M2 away from zero, keeping the sign of the moment.
                If aggInstab = 1 Then
                    If nr1_metInstabilita = 1 Then
                        imp1 *= sn2_moltMom(0, punsol)    'sn2_moltMom è già indicizzato con asse 
                    Else
                        imp1 = po2_sommaMomentoConSegno_(imp1, sn3_M2(0, punsol))
                    End If
                End If
                po2_sollecDaIndice_ = imp1

            ElseIf punsfo = 5 Then
                If aggImperfGeo = 0 Then
                    imp = 0.0
                    imp1 = po1_Rz(punsol, puncam)
                Else
                    imp = Abs(po1_Fx(punsol, puncam) * pi2_eccimp_sez(1, po1_punast(punsol)))
                    imp2 = Abs(po1_Fx(punsol, puncam) * pi2_eccimp_ret(1, po1_punast(punsol)))
                    imp1 = po1_Rz(punsol, puncam)
                    If pr1.VuteI(110) = 1 Then
                        imp1 = po2_assegnaMomentoConSegno_(imp1, imp)
                        imp1 = po2_sommaMomentoConSegno_(imp1, imp2)
                    Else
                        imp = Math.Max(imp, imp2)
                        imp1 = po2_assegnaMomentoConSegno_(imp1, imp)
                    End If
                End If
                'esamina l'instabilità
                If aggInstab = 1 Then
                    If nr1_metInstabilita = 1 Then
                        imp1 *= sn2_moltMom(1, punsol)    'sn2_moltMom è già indicizzato con asse 
                    Else
                        imp1 = po2_sommaMomentoConSegno_(imp1, sn3_M2(1, punsol))
                    End If
                End If
                po2_sollecDaIndice_ = imp1
            End If
        End If

        '== Scoperto falso errore conversione storage 
        po2_sollecDaIndice_ = Math.Round(po2_sollecDaIndice_, 8)
    End Function


    ''' <summary>
    ''' Assegna il segno che e' quello del momento originale a quello maggiorato direttamente proporzionale
    ''' </summary>
    ''' <param name="MomIni">Momento iniziale difettato del segno</param>
    ''' <param name="MomDaSommare">Se positico e' la quota da sommare al Momento Iniziale</param>
    Public Function po2_sommaMomentoConSegno_(ByVal MomIni As Double, ByVal MomDaSommare As Double) As Double
        ' The amount is added away from zero, so the magnitude grows and the sign is kept. Values
        ' between -1e-7 and 0 count as positive. Example: (-50, 30) gives -80 and (50, 30) gives
        ' 80.
        If MomIni < -0.0000001 Then
            Return MomIni - MomDaSommare
        Else
            Return MomIni + MomDaSommare
        End If
    End Function

    ''' <summary>
    ''' Assegna il segno che e' quello del momento originale a quello maggiorato direttamente proporzionale
    ''' </summary>
    ''' <param name="MomIni">Momento iniziale difettato del segno</param>
    ''' <param name="MomFin">Momento finale da assegnare</param>
    Public Function po2_assegnaMomentoConSegno_(ByVal MomIni As Double, ByVal MomFin As Double) As Double
        ' MomIni is kept if its magnitude already reaches MomFin. Otherwise MomFin is returned
        ' with MomIni's sign. MomFin is expected to be non-negative, as the callers pass
        ' magnitudes. Example: (-5, 20) gives -20, and (-50, 20) gives -50.
        If System.Math.Abs(MomIni) < MomFin Then
            If MomIni < -0.0000001 Then
                Return -MomFin
            Else
                Return MomFin
            End If
        Else
            Return MomIni
        End If
    End Function

    '--- output
    ''' <param name="punsol">pointer to solutor force data</param>
    Public Function po2_sollecDaCampo_(ByVal punast As Integer, _
                                       ByVal puncam As Integer, _
                                       ByVal puncas As Integer, _
                                       ByVal punses As Integer, _
                                       ByVal punsfo As Integer, _
                                       Optional ByRef punsol As Integer = 0, _
                                       Optional ByRef imperfgeo As Integer = 1, _
                                       Optional ByRef rignomin As Integer = 1) As Double

        ' punsol is handed back to the caller. When no result exists it is -1 and the force is 0.
        punsol = po2_punsolCerca_(punast, puncas, punses)
        If punsol = -1 Then
            Return 0
        Else
            Return po2_sollecDaIndice_(punsol, puncam, punsfo, imperfgeo, rignomin)
        End If
    End Function

    ''' <summary>
    ''' Rende il valore minimo tra i tre assi della forza generalizzato
    ''' </summary>
    ''' <param name="punast">pointer to beam element (geometric data)</param>
    ''' <param name="puncas">pointer to load case identifier (load case data)</param>
    ''' <param name="punsfo">pointer to generalized force</param>
    Public Function po2_sollecMinAsta_(ByVal punast As Integer, ByVal puncas As Integer, ByVal punsfo As Integer) As Double
        ' Minimo valore del sollecitante sull'asta
        Dim punsol, p As Integer

        ' Each candidate's minimum is recomputed on every comparison. With no result for the
        ' element and case, 0 is returned, the same as a real zero.
        p = -1
        For punsol = 0 To po1_nrosol - 1
            If punast = po1_punast(punsol) AndAlso puncas = po1_puncas(punsol) Then
                If p = -1 OrElse po2_sollecMinpunsol_(p, punsfo) > po2_sollecMinpunsol_(punsol, punsfo) Then p = punsol
            End If
        Next punsol
        If p = -1 Then
            Return 0
        Else
            Return po2_sollecMinpunsol_(p, punsfo)
        End If
    End Function

    ''' <summary>
    ''' Rende il valore massimo tra i tre assi della forza generalizzato
    ''' </summary>
    Public Function po2_sollecMaxAsta_(ByVal punast As Integer, ByVal puncas As Integer, ByVal punsfo As Integer) As Double
        ' Massimo valore del sollecitante sull'asta
        Dim punsol, p As Integer

        p = -1
        For punsol = 0 To po1_nrosol - 1
            If punast = po1_punast(punsol) AndAlso puncas = po1_puncas(punsol) Then
                If p = -1 OrElse po2_sollecMaxpunsol_(p, punsfo) < po2_sollecMaxpunsol_(punsol, punsfo) Then p = punsol
            End If
        Next punsol
        If p = -1 Then
            Return 0
        Else
            Return po2_sollecMaxpunsol_(p, punsfo)
        End If
    End Function

    '-- input
    Public Function po2_sollecMinpunsol_(ByVal punsol As Integer, ByVal punsfo As Integer) As Double
        ' Minimo valore del sollecitante di assegnato identificativo di forza nel solutore 
        Dim puncam As Integer
        Dim res As Double
        ' taglio-direzione 
        res = po2_sollecDaIndice_(punsol, 0, punsfo)
        For puncam = 1 To 2
            res = Math.Min(res, po2_sollecDaIndice_(punsol, puncam, punsfo))
        Next puncam
        Return res
    End Function

    Public Function po2_sollecMaxpunsol_(ByVal punsol As Integer, ByVal punsfo As Integer) As Double
        ' Massimo valore del sollecitante di assegnato identificativo di forza nel solutore 
        Dim puncam As Integer
        Dim res As Double
        res = po2_sollecDaIndice_(punsol, 0, punsfo)
        For puncam = 1 To 2
            res = Math.Max(res, po2_sollecDaIndice_(punsol, puncam, punsfo))
        Next
        Return res
    End Function

    Public Function po2_deformDaCampo_(ByVal punast As Integer, _
                                       ByVal puncam As Integer, _
                                       ByVal puncas As Integer, _
                                       ByVal punses As Integer, _
                                       ByVal pundef As Integer, _
                                       Optional ByRef punsol As Integer = 0) As Double
        '--- input
        'punast, puncam, puncas, punses : puntatore ai risultati.
        '--- output
        'punsol exr : puntatore al solutore per avere le forze
        'po2_deformDaCampo exr : valore delle MAGGIORATE

        punsol = po2_punsolCerca_(punast, puncas, punses)
        If punsol = -1 Then
            Return 0
        Else
            Return po2_epsilonMaxDaIndice_(punsol, puncam, pundef)
        End If
    End Function

    ''' <summary>
    ''' Return the maximum axial value of the beam element.  
    ''' </summary>
    ''' <param name="punast">pointer to beam element (model geometry data)</param>
    ''' <param name="tipovercas">type named load case</param>
    ''' <returns>Return a numerical value</returns>
    Public Function po2_N_Max_AstaEsercizio_(ByVal punast As Integer, ByVal tipovercas As String) As Double
        Dim punsol, start As Integer
        Dim val, Ntemp As Double
        val = 0
        start = 0

        For punsol = 0 To po1_nrosol - 1
            ' The type must match exactly, ignoring case, unlike the substring test in
            ' po2_primoPunsol_. With no match the result is 0.
            If po1_punast(punsol) = punast AndAlso LCase(tipovercas) = LCase(pcs_tipver(po1_puncas(punsol))) Then
                Ntemp = po2_NmaxPunsol_(punsol)
                If start = 0 Or val < Ntemp Then
                    start = 1
                    val = Ntemp
                End If
            End If
        Next punsol

        Return val
    End Function

    Public Function po2_Tz_Min_modulo_BaseSLU_(ByVal punast As Integer, Optional ByVal sluStatico As Integer = 1, _
    Optional ByVal sluSismico As Integer = 1, Optional ByVal sluGerarchia As Integer = 1) As Double
        ' Return the minimum value of the axial base shear for the beam element  
        Dim Tz As Double, punsol As Integer, start As Integer, val As Double
        val = 0
        start = 0

        For punsol = 0 To po1_nrosol - 1
            If po1_punast(punsol) = punast AndAlso pc2_tipslu_(po1_puncas(punsol), sluStatico, sluSismico, sluGerarchia) = 1 Then
                ' Only puncam 0 is read. The shear of smallest magnitude is returned with its
                ' sign. Example: -3 and 5 give -3. With no SLU result the value is 0.
                Tz = po1_Fz(punsol, 0)            'solo per il primo campo (taglio)
                If start = 0 Or Abs(val) > Abs(Tz) Then
                    start = 1
                    val = Tz
                End If
            End If
        Next punsol

        Return val
    End Function

    Public Function po2_Ty_Min_modulo_BaseSLU_(ByVal punast As Integer, Optional ByVal sluStatico As Integer = 1, _
    Optional ByVal sluSismico As Integer = 1, Optional ByVal sluGerarchia As Integer = 1) As Double
        ' Return the minimum value of the vertical base shear for the beam element  
        Dim Ty As Double, punsol As Integer, start As Integer, val As Double
        val = 0
        start = 0

        For punsol = 0 To po1_nrosol - 1
            If po1_punast(punsol) = punast AndAlso pc2_tipslu_(po1_puncas(punsol), sluStatico, sluSismico, sluGerarchia) = 1 Then
                Ty = po1_Fy(punsol, 0)            'solo per il primo campo (taglio)
                If start = 0 Or Abs(val) > Abs(Ty) Then
                    start = 1
                    val = Ty
                End If
            End If
        Next punsol

        Return val
    End Function

    Public Function po2_N_Min_AstaSLU_(ByVal punast As Integer, Optional ByVal sluStatico As Integer = 1, _
    Optional ByVal sluSismico As Integer = 1, Optional ByVal sluGerarchia As Integer = 1) As Double

        Dim N As Double, punsol As Integer, start As Integer, val As Double

        val = 0
        start = 0

        For punsol = 0 To po1_nrosol - 1
            If po1_punast(punsol) = punast AndAlso pc2_tipslu_(po1_puncas(punsol), sluStatico, sluSismico, sluGerarchia) = 1 Then
                N = po2_NminPunsol_(punsol)
                ' With no matching SLU result the value is 0.
                If start = 0 Or val > N Then
                    start = 1
                    val = N
                End If
            End If
        Next punsol

        'Valore di ritorno
        Return val

    End Function

    ''' <summary>
    ''' Return the maximum axial value of the beam element.  
    ''' </summary>
    ''' <param name="punast">pointer to beam element (model geometry data)</param>
    ''' <param name="sluStatico">[Optional] equal zero or more to consider or not static actions (Norm 2008) </param>
    ''' <param name="sluSismico">[Optional] equal zero or more to consider or not seismic analysis (Norm 2008)</param>
    ''' <param name="sluGerarchia">[Optional] equal zero or more to consider or not capacity design (Norm 2008)</param>
    ''' <returns>Return a numerical value</returns>
    Public Function po2_N_Max_AstaSLU_(ByVal punast As Integer, Optional ByVal sluStatico As Integer = 1, _
                             Optional ByVal sluSismico As Integer = 1, Optional ByVal sluGerarchia As Integer = 1) As Double


        Dim N As Double, punsol As Integer, start As Integer, val As Double

        val = 0
        start = 0

        For punsol = 0 To po1_nrosol - 1
            If po1_punast(punsol) = punast AndAlso pc2_tipslu_(po1_puncas(punsol), sluStatico, sluSismico, sluGerarchia) = 1 Then
                N = po2_NmaxPunsol_(punsol)
                If start = 0 Or val < N Then
                    start = 1
                    val = N
                End If
            End If
        Next punsol

        'Valore di ritorno
        Return val

    End Function

    ''' <summary>
    ''' Calculates the minimum value of the first three internal forces in the works (with seismic action) 
    ''' </summary>
    ''' <param name="punsol">pointer to solutor force data</param>
    ''' <returns>Return a numerical value</returns>
    Public Function po2_NminPunsol_(ByVal punsol As Integer) As Double
        Dim puncam As Integer, val As Double

        ' sforzo normale 
        val = po1_Fx(punsol, 0)
        For puncam = 1 To 2
            val = Math.Min(val, po1_Fx(punsol, puncam))
        Next puncam

        Return val

    End Function

    ''' <summary>
    ''' Calculates the maximum value of the first three internal forces in the works (with seismic action) 
    ''' </summary>
    ''' <param name="punsol">pointer to solutor force data</param>
    ''' <returns>Return a numerical value</returns>
    Public Function po2_NmaxPunsol_(ByVal punsol As Integer) As Double
        Dim puncam As Integer, val As Double

        ' sforzo normale 
        val = po1_Fx(punsol, 0)
        For puncam = 1 To 2
            val = Math.Max(val, po1_Fx(punsol, puncam))
        Next puncam

        Return val

    End Function

    ''' <summary>
    ''' Returns the first force index linked with the cross section identifier of the beam element (excluding the force indexs linked with auxiliary cross sections),
    ''' the pointer of load case identifier and  the pointer of section type
    ''' </summary>
    ''' <param name="punast">pointer to beam element (model geometry data)</param>
    ''' <param name="puncas">pointer to load case identifier (load case data)</param>
    ''' <param name="punses">pointer to section type</param>
    ''' <returns>Returns the force index, -1 if is not available (results list)</returns>
    Public Function po2_punsolCerca_(ByVal punast As Integer, _
                                            ByVal puncas As Integer, _
                                            ByVal punses As Integer) As Integer
        Dim punsol As Integer
        ' The first result matching element, case and section type is returned; later duplicates
        ' are ignored.
        For punsol = 0 To po1_nrosol - 1
            If punast = po1_punast(punsol) AndAlso puncas = po1_puncas(punsol) AndAlso _
               punses = po1_punses(punsol) Then
                Return punsol
            End If
        Next punsol
        Return -1
    End Function

    ''' <summary>
    ''' Returns the force index linked with the cross section identifier of the beam element (excluding the force indexs linked with auxiliary cross sections),
    ''' the pointer of load case identifier, the loading sense and the axis X, Y, Z. 
    ''' </summary>
    ''' <param name="punast">pointer to beam element (model geometry data)</param>
    ''' <param name="puncam">pointer to loading point data</param>
    ''' <param name="positivo">validity range of the material [ positive=0 / negative=1 ]</param>
    ''' <param name="punass">axis X, Y or Z [ X=0 / Y=1 / Z=2 ]</param>
    ''' <param name="punsol">[Optional] pointer to solutor force data</param>
    ''' <returns>Returns the force index solutor, -1 if is not available (results list)</returns>
    Public Function po2_RultMinimo_(ByVal punast As Integer, _
                                    ByVal puncam As Integer, _
                                    ByVal positivo As Integer, _
                                    ByVal punass As Integer, _
                                    Optional ByRef punsol As Integer = 0) As Double
        Dim rul_ As Double
        Dim pospo As Integer
        '--- output
        'punsol : inizializza con il puntatore al solutore.
        punsol = -1
        rul_ = 0
        For pospo = 0 To po1_nrosol - 1
            ' Only seismic cases that pc2_casoConMult_ accepts are scanned. The value of smallest
            ' magnitude is kept with its sign, and on ties the first one stays. With no match,
            ' punsol stays -1 and 0 is returned.
            If punast = po1_punast(pospo) AndAlso pcs_slusis(po1_puncas(pospo)) = 1 AndAlso pc2_casoConMult_(po1_puncas(pospo)) = 1 Then
                If punsol = -1 Or System.Math.Abs(rul_) > System.Math.Abs(po2_RultDaIndici_(pospo, puncam, punass, positivo)) Then
                    punsol = pospo
                    rul_ = po2_RultDaIndici_(pospo, puncam, punass, positivo)
                End If
            End If
        Next pospo
        Return rul_
    End Function

    ''' <summary>
    ''' Returns the value of the ultimate internal force of the assigned index.  
    ''' </summary>
    ''' <param name="punsol">pointer to solutor force data</param>
    ''' <param name="puncam">pointer to loading point data</param>
    ''' <param name="punass">axis X, Y or Z [ X=0 / Y=1 / Z=2 ]</param>
    ''' <param name="positivo">validity range of the material [ positive=0 / negative=1 ]</param>
    ''' <returns>Returns a numerical value</returns>
    Public Function po2_RultDaIndici_(ByVal punsol As Integer, _
                                      ByVal puncam As Integer, _
                                      ByVal punass As Integer, _
                                      ByVal positivo As Integer) As Double
        '--- input
        'punsol : puntatore ai risultati.
        'puncam : puntatore al punto di campionamento.
        'punass : puntatore al lato di zona in cui ho la posizione tagliata
        'positivo : 0 se i campi di rottura sono maggiorati rispetto a quelli di lavoro.
        '           1 in caso contrario.

        If punsol = -1 Then
            po2_RultDaIndici_ = 0
        ElseIf punass = 0 Then
            po2_RultDaIndici_ = po1_RultY(positivo, punsol, puncam)
        ElseIf punass = 1 Then
            po2_RultDaIndici_ = po1_RultZ(positivo, punsol, puncam)
        Else : MsgBox("Errore interno 02mar11") : po2_RultDaIndici_ = 0
        End If
    End Function

    '-- calcola la deformazione nelle barre estreme del contorno della sezione.
    Public Function po2_epsVerCls_(ByVal punsol As Integer, _
                                   ByVal puncam As Integer, _
                                   ByVal puncon As Integer, _
                                   ByVal punver As Integer) As Double
        Dim punSez, punast As Integer
        punast = po1_punast(punsol)
        punSez = pi2_punsez(punast)
        ' This is a plane-section strain: defo slot 1 times the vertex Y, plus slot 2 times Z,
        ' plus slot 3. Slot 0 is not read here. Example: slots 0.001, 0 and -0.0005 at Y = 0.2
        ' give -0.0003.
        po2_epsVerCls_ = po1_defo(punsol, puncam, 1) * pi3(punSez).se2_Yver(puncon, punver) + _
                        po1_defo(punsol, puncam, 2) * pi3(punSez).se2_Zver(puncon, punver) + _
                        po1_defo(punsol, puncam, 3)
    End Function

    '-- calcola la deformazione nelle barre estreme dei ferri.
    Public Function po2_epsFerro_(ByVal punsol As Integer, _
                                  ByVal puncam As Integer, _
                                  ByVal punfSe As Integer) As Double
        Dim punast As Integer
        punast = po1_punast(punsol)
        po2_epsFerro_ = po1_defo(punsol, puncam, 1) * fse(punast).Yfer(punfSe) + _
        po1_defo(punsol, puncam, 2) * fse(punast).Zfer(punfSe) + _
        po1_defo(punsol, puncam, 3)
    End Function

    '-- calcola la deformazione massima nelle barre estreme del contorno della sezione.
    Public Function po2_epsMaxCls_(ByVal punsol As Integer, _
                                  ByVal puncam As Integer) As Double
        Dim puncon, punver, punast, punSez As Integer
        Dim res As Double
        punast = po1_punast(punsol)
        punSez = pi2_punsez(punast)
        ' The search starts from contour 0, vertex 0, so the section needs at least one contour
        ' with one vertex.
        res = po2_epsVerCls_(punsol, puncam, 0, 0)
        For puncon = 0 To pi3(punSez).se2_nroCon - 1
            For punver = 0 To pi3(punSez).se2_NroVer(puncon) - 1
                res = System.Math.Max(res, po2_epsVerCls_(punsol, puncam, puncon, punver))
            Next punver
        Next puncon
        Return res
    End Function

    '-- calcola la max dipendentem delle deformazioni nelle barre estreme del contorno della sezione.
    Public Function po2_epsRapportoMaxAsta_(ByVal punast As Integer, _
                                            Optional ByRef puncam As Integer = 0, _
                                            Optional ByRef punsol As Integer = 0, _
                                            Optional ByVal tver As String = "slu|slu_ger") As Double
        'Max rapporto dipendentem deformazioni-tensioni per le sezioni in cls
        'Punsol mi restituisce l'identificativo per cercare le tensioni nel solutore
        Dim p1, p2 As Integer
        Dim Vmax, Vfer As Double
        ' All three puncam values are scanned and the largest ratio is kept. puncam and punsol are
        ' handed back to say where it occurs.
        For p1 = 0 To 2
            Vmax = po2_epsRapportoMaxCampo_(punast, p1, p2, tver)
            If p1 = 0 OrElse Vfer < Vmax Then
                Vfer = Vmax
                puncam = p1
                punsol = p2
            End If
        Next p1
        Return Vfer
    End Function

    '-- calcola la max dipendentem delle deformazioni nelle barre estreme del contorno della sezione.
    Public Function po2_epsRapportoMaxCampo_(ByVal punast As Integer, _
                                             ByVal puncam As Integer, _
                                             ByRef punsol As Integer, _
                                             Optional ByVal tver As String = "slu|slu_ger") As Double
        'Max rapporto dipendentem deformazioni-tensioni per le sezioni in cls
        'Punsol mi restituisce l'identificativo per cercare le tensioni nel solutore
        Dim p2 As Integer
        Dim Vmax, Vfer As Double
        ' Each strain is divided by its material limit, and the larger ratio wins. The concrete
        ' minimum is negated, so a negative minimum gives a positive ratio. Example: -0.0021 over
        ' 0.0035 gives 0.6. A ratio of 1 means the strain equals its limit.
        Vfer = -po2_epsMinClsCampo_(punast, puncam, punsol, tver) / mt1.m82_ecu_
        Vmax = po2_epsMaxAccCampo_(punast, puncam, p2, tver) / mt1.m82_eudacc_
        If (Vfer < Vmax) Then
            Vfer = Vmax
            ' punsol changes only when the steel ratio is larger. With no bars the steel term is 0
            ' and p2 is -1, so a concrete term below 0 hands back punsol -1.
            punsol = p2
        End If
        Return Vfer
    End Function

    '-- calcola la deformazione minima nelle barre estreme del contorno della sezione.
    Public Function po2_epsMinClsCampo_(ByVal punast As Integer, _
                                        ByVal puncam As Integer, _
                                        ByRef punsol As Integer, _
                                        Optional ByVal tver As String = "slu|slu_ger") As Double
        'Max rapporto dipendentem deformazioni-tensioni per le sezioni in cls
        'Punsol mi restituisce l'identificativo per cercare le tensioni nel solutore
        Dim p1 As Integer
        Dim Vmin, Vfer As Double
        Dim s As String
        Dim ntv, p As Integer
        Dim v(5) As String
        ntv = 0
        ' tver lists result types separated by "|". At most six entries fit in v. Each case type
        ' must match one entry exactly, ignoring case.
        s = Valore_(tver, "|")
        Do While s <> ""
            ntv += 1
            v(ntv - 1) = s
            s = Valore_(tver, "|")
        Loop

        ' If no result matches the element and types, 0 is returned with punsol -1.
        punsol = -1
        Vmin = 0
        For p1 = 0 To po1_nrosol - 1
            If po1_punast(p1) = punast Then
                For p = 0 To ntv - 1
                    If pcs_tipver(po1_puncas(p1)).ToLower = v(p).ToLower Then
                        Vfer = po2_epsMinCls_(p1, puncam)
                        If punsol = -1 Or Vmin > Vfer Then
                            Vmin = Vfer
                            punsol = p1
                        End If
                        Exit For
                    End If
                Next p
            End If
        Next p1
        Return Vmin
    End Function

    '-- calcola la deformazione minima nelle barre estreme del contorno della sezione.
    Public Function po2_epsMinCls_(ByVal punsol As Integer, _
                                  ByVal puncam As Integer) As Double
        Dim puncon, punver, punast, punSez As Integer
        Dim res As Double
        punast = po1_punast(punsol)
        punSez = pi2_punsez(punast)
        res = po2_epsVerCls_(punsol, puncam, 0, 0)
        For puncon = 0 To pi3(punSez).se2_nroCon - 1
            For punver = 0 To pi3(punSez).se2_NroVer(puncon) - 1
                res = System.Math.Min(res, po2_epsVerCls_(punsol, puncam, puncon, punver))
            Next punver
        Next puncon
        Return res
    End Function

    '-- calcola la deformazione massima nelle barre estreme degli ACCIAI.
    Public Function po2_epsMaxAccCampo_(ByVal punast As Integer, _
                                        ByVal puncam As Integer, _
                                        ByRef punsol As Integer, _
                                        Optional ByVal tver As String = "slu|slu_ger") As Double
        'Max rapporto dipendentem deformazioni-tensioni per le sezioni in cls
        'Punsol mi restituisce l'identificativo per cercare le tensioni nel solutore
        Dim p1 As Integer
        Dim Vmax, Vfer As Double
        Dim s As String
        Dim ntv, p As Integer
        Dim v(5) As String
        ntv = 0
        s = Valore_(tver, "|")
        Do While s <> ""
            ntv += 1
            v(ntv - 1) = s
            s = Valore_(tver, "|")
        Loop


        punsol = -1
        Vfer = 0
        ' An element without bars returns 0 and punsol -1 without scanning the results.
        If fse(punast).nroFer > 0 Then
            For p1 = 0 To po1_nrosol - 1
                If po1_punast(p1) = punast Then
                    For p = 0 To ntv - 1
                        If pcs_tipver(po1_puncas(p1)).ToLower = v(p).ToLower Then
                            Vmax = po2_epsMaxAcc_(p1, puncam)
                            If punsol = -1 Or Vfer < Vmax Then
                                Vfer = Vmax
                                punsol = p1
                            End If
                            Exit For
                        End If
                    Next p
                End If
            Next p1
        End If
        Return Vfer
    End Function

    '-- calcola la deformazione massima nelle barre estreme dei ferri.
    Public Function po2_epsMaxAcc_(ByVal punsol As Integer, _
                                  ByVal puncam As Integer) As Double
        Dim punfSe, punast As Integer
        Dim res As Double
        punast = po1_punast(punsol)
        ' This guard is needed because the search is seeded with bar 0.
        If fse(punast).nroFer = 0 Then
            Return 0
        End If
        res = po2_epsFerro_(punsol, puncam, 0)
        For punfSe = 0 To fse(punast).nroFer - 1
            res = System.Math.Max(res, po2_epsFerro_(punsol, puncam, punfSe))
        Next punfSe
        Return res
    End Function

    '-- calcola la deformazione minima nelle barre estreme dei ferri.
    Public Function po2_epsMinAcc_(ByVal punsol As Integer, _
                                  ByVal puncam As Integer) As Double
        Dim punfSe, punast As Integer
        Dim res As Double
        punast = po1_punast(punsol)
        If fse(punast).nroFer = 0 Then
            Return 0
        End If
        res = po2_epsFerro_(punsol, puncam, 0)
        For punfSe = 0 To fse(punast).nroFer - 1
            res = System.Math.Min(res, po2_epsFerro_(punsol, puncam, punfSe))
        Next punfSe
        Return res
    End Function

    '--- output
    '-- calcola la deformazione minima o massima nelle barre estreme del contorno della sezione
    '-- o nel filo ferro.
    '-- la variabile pundef indica se trattasi di ferro (1) o cls (0)
    Public Function po2_epsilonMaxDaIndice_(ByVal punsol As Integer, _
                                            ByVal puncam As Integer, _
                                            ByVal pundef As Integer) As Double
        ' pundef 0 returns the minimum concrete strain and 1 the maximum steel strain. Any other
        ' value returns 0.
        If pundef = 0 Then
            po2_epsilonMaxDaIndice_ = po2_epsMinCls_(punsol, puncam)
        ElseIf pundef = 1 Then
            po2_epsilonMaxDaIndice_ = po2_epsMaxAcc_(punsol, puncam)
        End If
    End Function

    Public Function po2_verTAGLIOasta_(ByVal punast As Integer) As Boolean
        ' True se valori tagliati
        Dim puncas, punsol, d As Integer
        For puncas = 0 To pi2_nroast - 1
            For punsol = 0 To po1_nrosol - 1
                d = 0
                Do While d <= 2
                    ' This returns False at the first result of the element where
                    ' po2_verTAGLIOpunsol_ is False for any of components 0 to 2. An element with
                    ' no results gives True.
                    If (po1_punast(punsol) = punast AndAlso po2_verTAGLIOpunsol_(punsol, d) = False) Then Return False
                    d = d + 1
                Loop
            Next punsol
        Next puncas
        Return True
    End Function

End Module
