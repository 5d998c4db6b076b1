' Runs pass/fail checks on stored analysis results and sets up drawing styles. The shear checks
' work on each solution that belongs to a member index (po1_punast) at a point index puncam. They
' compare the absolute shear demand against the resistance in vr1_rd. When nr2_gerarchiaSI_
' returns 1 and the load case is flagged in pcs_slusis, they also check the capacity-design values
' in vg1_ger. The PFD and crack checks only read flags and values already stored in the po1_
' arrays, so those arrays must be filled before any of these functions is called. The remaining
' routines ask the user before overwriting existing files and register named text and dimension
' styles on dqf.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports pannelloDB
Imports p_genPar.VB
Imports VarBan.VarieBanDrawing
Partial Module Module1
    'NUMERO ASTE
    'NUMERO SOLTUZIONI
    'VARIABILE PARAMETRI
    ' tipo di verifica (freq, rara o qper)
    ' come vine fatto il sollecitamento 0=caso proprio 1=caso accidentale
    ' definiamo il vettore dimensionale dei punti in cui viene effettuato il sollecitamento
    ' prevede se esegure o meno le verifiche di deformazione a chiusura (si o no)
    ' verifiche con riferimento sempre alle sole sollecitazioni istantanee (si o no)
    '************************************************************************************************************
    Public Function po2_verTAGLIOcampo_(punast As Integer, puncam As Integer) As Boolean
        '************************************************************************************************************
        'Si usa nella determinazione delle quantità ferri
        'Si determina se sono verificate le condizioni di taglio per tutti i punti solleciatni relativi ad uno pilastro
        Dim p, s As Integer
        For p = 0 To pi2_nroast - 1
            For s = 0 To po1_nrosol - 1
                '   Si calcolano gli estremi per ogni punto del soliciamtneo
                If po1_punast(s) = punast Then
                    ' Returns False at the first matching solution whose point check fails.
                    If Not po2_verTAGLIOpunsol_(s, puncam) Then
                        po2_verTAGLIOcampo_ = False
                        Exit Function
                    End If
                End If
            Next s
        Next p
        ' Reached only when no matching solution failed, which includes a member with no solutions
        ' at all or po1_nrosol equal to 0.
        po2_verTAGLIOcampo_ = True
    End Function
    '************************************************************************************************************
    Public Function po2_verTAGLIOpunsol_(punsol As Integer, puncam As Integer) As Boolean
        '************************************************************************************************************
        Dim i, j As Integer
        'Si vede se la soluzione deve essere sotto verifica
        If pc2_tipslu_(po1_puncas(punsol), 1, 1, 1) = 1 Then
            ' Only load cases for which pc2_tipslu_ returns 1 get this direct check. j runs over
            ' the two shear components, passed to po2_sollecDaIndice_ as the 1-based index j+1 and
            ' to vr1_rd as the 0-based j. Example: a demand of -80 against a resistance of 75
            ' gives 80 > 75 and fails.
            For j = 0 To 1
                If Math.Abs(po2_sollecDaIndice_(punsol, puncam, (j + 1), 1, 1)) > vr1_rd(j, punsol, puncam) Then
                    po2_verTAGLIOpunsol_ = False : Exit Function
                End If
            Next j
        End If
        ' This capacity-design check runs independently of the first one, so a case can fail here
        ' even when pc2_tipslu_ excluded it above. Each direction i has two values, vg1_ger(i,0)
        ' and vg1_ger(i,1), and both are compared with the same resistance of direction i.
        If nr2_gerarchiaSI_() = 1 And pcs_slusis(po1_puncas(punsol)) = 1 Then
            For i = 0 To 1
                For j = 0 To 1
                    If Math.Abs(vg1_ger(i, j, punsol)) > vr1_rd(i, punsol, puncam) Then
                        po2_verTAGLIOpunsol_ = False : Exit Function
                    End If
                Next j
            Next i
        End If
        ' True means no enabled check exceeded its resistance; a case with both checks disabled
        ' passes.
        po2_verTAGLIOpunsol_ = True

    End Function
    '************************************************************************************************************
    Function po2_taglioRapportoMaxCampo_(punast As Integer, puncam As Integer, punass As Integer, ByRef punsol As Integer) As Double
        '************************************************************************************************************
        'PROCEDURA CHE DETERMINA IL RAPPORTO MASSIMO TA SOLLECITAZIONE E RESISTENZA DI TAGLIO PER UTTO IL CAMPO (QUESTO TAGLIO POTREBBE ESSERE DIVERSO DAL MASSIMO DETERMINATO IN TERMINE DI SOLO MODULO
        Dim p As Integer
        Dim mod1 As Double
        Dim mod2 As Double
        ' -1 marks that no ratio has been stored yet. If it is still -1 on return, no solution
        ' qualified and the function returns 0, its default value.
        punsol = -1
        For p = 0 To po1_nrosol - 1
            If po1_punast(p) = punast Then
                If pc2_tipslu_(po1_puncas(p), 1, 1, 1) = 1 Then
                    mod1 = Math.Abs(po2_sollecDaIndice_(p, puncam, (punass + 1), 1, 1))
                    ' With capacity design active, the demand is the larger of the analysis shear
                    ' and vg1_maxTraPosEneg_. The winning ratio can therefore come from a value
                    ' that is not the largest analysis shear.
                    If nr2_gerarchiaSI_() = 1 And pcs_slusis(po1_puncas(p)) = 1 Then
                        mod2 = Math.Abs(vg1_maxTraPosEneg_(p, punass))
                        mod1 = Math.Max(mod1, mod2)
                    End If
                    ' Resistances with a magnitude under 1e-7 are skipped to avoid dividing by
                    ' zero, so such a solution never becomes punsol. Example: demand 120 and
                    ' resistance 150 give 0.8, which replaces a stored 0.6.
                    If Math.Abs(vr1_rd(punass, p, puncam)) > 0.0000001 Then
                        mod1 /= Math.Abs(vr1_rd(punass, p, puncam))
                        ' Strict less-than keeps the earlier solution when two ratios are equal.
                        If punsol = -1 Or po2_taglioRapportoMaxCampo_ < mod1 Then
                            po2_taglioRapportoMaxCampo_ = mod1
                            punsol = p
                        End If
                    End If
                End If
            End If
        Next p
    End Function
    '************************************************************************************************************
    Public Function po2_vertuttopfd_() As Boolean
        '************************************************************************************************************
        'SI VERIFICAS CHE PER TUTTE LE CONDIZIONI ELLO STATO LIMITE ESERCIZIO SIANO STATE VERIFICATTE LE CONDIZIONI DI PRESSOFLESSIONE DEVIATA

        Dim punsol, puncam As Integer
        For punsol = 0 To po1_nrosol - 1
            ' puncam from 0 to 2 covers three points per solution, the same range used by
            ' po2_verPFDasta_.
            For puncam = 0 To 2
                ' This fails when either flag is false for a point, as in po2_verPFDasta_ and
                ' po2_verPFDpunsol_.
                If Not po1_veri_defocls(punsol, puncam) Or Not po1_veri_defoacc(punsol, puncam) Then
                    po2_vertuttopfd_ = False : Exit Function
                End If
            Next puncam
        Next punsol

        po2_vertuttopfd_ = True
    End Function
    '************************************************************************************************************
    Public Function po2_verPFDasta_(punast As Integer) As Boolean
        '************************************************************************************************************
        Dim punsol, puncam As Integer
        ' Same test as po2_vertuttopfd_, restricted to solutions whose member index equals punast;
        ' a member with no such solution gives True.
        For punsol = 0 To po1_nrosol - 1
            If po1_punast(punsol) = punast Then
                For puncam = 0 To 2
                    If Not po1_veri_defocls(punsol, puncam) Or Not po1_veri_defoacc(punsol, puncam) Then
                        po2_verPFDasta_ = False : Exit Function
                    End If
                Next puncam
            End If
        Next punsol
        po2_verPFDasta_ = True
    End Function
    '************************************************************************************************************
    Public Function po2_verPFDpunsol_(punsol As Integer, puncam As Integer) As Boolean
        '************************************************************************************************************

        If po1_veri_defocls(punsol, puncam) And po1_veri_defoacc(punsol, puncam) Then
            ' The point passes only when both flags are True.
            po2_verPFDpunsol_ = True : Exit Function
        End If
        po2_verPFDpunsol_ = False

    End Function
    '************************************************************************************************************
    Public Function po2_verfessurazione_(punsol As Integer, puncam As Integer) As Boolean
        '************************************************************************************************************

        '**************************************************************************************************************************************
        '    i = 0 ==> Rara
        '    i = 1 ==> Freq
        '    i = 2 ==> QPER
        '**************************************************************************************************************************************
        Dim i As Integer
        ' i keeps -1 only on paths that exit before it is used as an index.
        i = -1

        ' When setting 111 of pr1.VuteI is 0, the crack check is switched off and every point
        ' passes.
        If pr1.VuteI(111) = 0 Then
            po2_verfessurazione_ = True : Exit Function
        End If
        ' InStr returning 1 means the lower-cased verification type starts with the keyword. So
        ' "Frequente" selects i = 1, while a type that contains "freq" only later in the text does
        ' not. A type matching none of the three keywords passes.
        If InStr(LCase(pcs_tipver(po1_puncas(punsol))), "rara") = 1 Then
            i = 0
        ElseIf InStr(LCase(pcs_tipver(po1_puncas(punsol))), "freq") = 1 Then
            i = 1
        ElseIf InStr(LCase(pcs_tipver(po1_puncas(punsol))), "qper") = 1 Then
            i = 2
        Else
            po2_verfessurazione_ = True
            Exit Function
        End If
        ' The maximum value stored for this solution and point is compared with the limit stored
        ' for the member and combination type i; an exactly equal value passes.
        If po1_fes_St_max(punsol, puncam) > po1_fes_St_amm(po1_punast(punsol), i) Then
            po2_verfessurazione_ = False : Exit Function
        End If
        po2_verfessurazione_ = True
    End Function
    '**************************************************************************************
    Public Function filesovrascrivibili_(nrofil As Integer, nomfil() As String) As Integer
        '**************************************************************************************
        Dim i, j As Integer, perc As Integer
        Dim strpla As String
        Dim Msg As String
        ' jesis gets at least three elements, so the declaration is valid for any nrofil,
        ' including 0 or 1.
        Dim jesis(Math.Max(nrofil - 1, 2)) As Integer
        Dim nomtit As String
        '*********************************************************************************************************************
        filesovrascrivibili_ = 1
        perc = 0
        ' No names means there is nothing to check, so the result stays 1.
        If nrofil = 0 Then Exit Function
        ' An error raised by Dir, for example on a malformed name, jumps to errfil with j still
        ' pointing at that name.
        On Error GoTo errfil
        For j = 0 To nrofil - 1
            If Dir(nomfil(j), FileAttribute.Normal) <> "" Then
                jesis(j) = 1
                ' perc records whether at least one listed file already exists.
                perc = 1
            Else
                jesis(j) = 0
            End If
        Next
        On Error GoTo 0
        ' The user is asked only when some file exists; otherwise 1 is returned without a prompt.
        If perc = 1 Then
            If nrofil = 1 Then
                nomtit = "FILE ESISTENTE"
                Msg = "Vuoi sovrascriverlo ?"
            Else
                nomtit = "FILE ESISTENTI"
                Msg = "Vuoi sovrascriverli ?"
            End If
            strpla = ""
            For j = 0 To nrofil - 1
                strpla = strpla + nomfil(j)
                ' Every name is listed, and the names of files that already exist are followed by
                ' " .".
                If jesis(j) = 1 Then strpla = strpla + " ."
                strpla = strpla + vbCrLf
            Next j
            strpla += vbCrLf & Msg
            i = MsgBox(strpla, MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomtit)
            ' Any answer other than Yes returns 0.
            If i <> vbYes Then filesovrascrivibili_ = False : Exit Function
        End If

        Exit Function
' Any error during the existence scan lands here: error handling is reset, 0 is returned and the
' name at index j is shown.
errfil:
        On Error GoTo 0
        filesovrascrivibili_ = False
        MsgBox("Errore generico in nome file: " & vbCr & nomfil(j), MsgBoxStyle.Exclamation, "filesovrascrivibili_")
    End Function

    Public Sub riempiStiliTesto(ByRef ritorno As Integer)
        ' nroslt is set to 0 before the styles are added in this order. The sequence stops at the
        ' first aggiungiStileTesto call that leaves ritorno at 0, so the later styles are not
        ' added.
        dqf.nroslt = 0
        dqf.aggiungiStileTesto("courier new", 4, vbMagenta, "PIL-titoloPil", False, 1, 1, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        dqf.aggiungiStileTesto("courier new", 2.5, ColInteroDaWin_(Color.White), "PIL-normale", False, 1, 0, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        dqf.aggiungiStileTesto("courier new", 2.5, ColInteroDaWin_(Color.White), "PIL-DesStafEsplose", False, 3, 1, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        dqf.aggiungiStileTesto("courier new", 6, ColInteroDaWin_(Color.Blue), "PIL-vertici", False, 0, 0, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        dqf.aggiungiStileTesto("courier new", 3, ColInteroDaDolmen_(7), "PIL-testoDiametroFerroDX", False, 0, 0, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        dqf.aggiungiStileTesto("courier new", 3, ColInteroDaWin_(Color.Cyan), "PIL-infoVolDX", False, 0, 0, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        dqf.aggiungiStileTesto("courier new", 5, ColInteroDaWin_(Color.GreenYellow), "PIL-indiceAntSez", False, 0, 0, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        dqf.aggiungiStileTesto("courier new", 3, ColInteroDaWin_(Color.White), "PIL-titoloSez", False, 1, 2, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        dqf.aggiungiStileTesto("courier new", 2.5, ColInteroDaDolmen_(4), "PIL-titoloDiag", False, 0, 0, 0, ritorno)
        If ritorno = 0 Then Exit Sub
        dqf.aggiungiStileTesto("courier new", 3, ColInteroDaWin_(Color.White), "PIL-tabellaRisult", False, 0, 0, 0, ritorno)
        If ritorno = 0 Then Exit Sub

    End Sub

    Public Sub riempiStiliQuota(ByRef ritorno As Integer)
        ' Unlike riempiStiliTesto, ritorno is not tested between calls here, so every dimension
        ' style is attempted whatever the earlier calls returned.
        dqf.nroslq = 0

        dqf.aggiungiTipoQuota("courier new", 2.5, -1, -1, 1.5, 1, 1, "PIL-interpiani", 2, 8, ritorno)
        dqf.aggiungiTipoQuota("courier new", 4, -1, -1, 1.5, 2, 1, "PIL-sezioniGenerico", 0, 0, ritorno)


        dqf.aggiungiTipoQuota("courier new", 2, -1, -1, 1, 1, 1, "PIL-sezioEsecutivo", 2, 2, ritorno)
        dqf.aggiungiTipoQuota("courier new", 2, -1, -1, 1, 1, 1, "PIL-sezEsecTotali", 2, 9, ritorno)

        dqf.aggiungiTipoQuota("courier new", 2, -1, -1, 1.5, 1.5, 1, "PIL-staffeTesto", 1, 5, ritorno)
        dqf.aggiungiTipoQuota("courier new", 2.5, -1, -1, 1.5, 1, 1, "PIL-staffeNumero", 2, 7, ritorno)
        dqf.aggiungiTipoQuota("courier new", 2, ColInteroDaWin_(Color.Green), -1, 1.5, 1, 1, "PIL-staffeEsplose", 4, 1, ritorno)
        dqf.aggiungiTipoQuota("courier new", 2.5, -1, -1, 0.8, 1, 0, "PIL-sollecitazioni", 0, 0, ritorno)
        dqf.aggiungiTipoQuota("courier new", 2.5, ColInteroDaWin_(Color.White), -1, 1.5, 1, 1, "PIL-ferriEsplTot", 3, 0, ritorno)
        dqf.aggiungiTipoQuota("courier new", 2, ColInteroDaWin_(Color.White), -1, 1.5, 0.5, 0, "PIL-ferriEsplParz", 4, 0, ritorno)

    End Sub
End Module
