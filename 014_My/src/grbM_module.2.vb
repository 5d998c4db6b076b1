' Synchronises the style tables in the shared dqf structure with the style lists of a
' grbC_modello. The two "aggiungi" routines walk dqf's dimension or text style entries and look
' each one up by name in the model. They add any missing style through the model's own add methods
' and store the model index in dqf.pdpslq or dqf.pdpslt. The two "aggiorna" routines go the other
' way: they follow those stored indices back into the model and copy height, colours and other
' values into dqf. All four report through ritorno, which is 1 on success and 0 when they stop
' early.
Option Explicit On

Imports p_gest
Imports VarBan.VarieBanali
Imports VarBan.VarieBanDrawing

Partial Module grbM_module

    '' MODIFICA NOMI STILI E RELATIVA ASSOCIAZIONE ALLE ENTITà DEL MODELLO ATTIVO
    Public Sub gr7_aggiungi_stili_quota_assenti_in_modello(gbm As grbC_modello, stilequotaDP As String, ByRef ritorno As Integer)
        ' ritorno starts at 1 and becomes 0 only through the add call; on that failure the loop
        ' ends, and later entries keep their previous pdpslq pointers.
        ritorno = 1
        Dim i, stq1, s1, col1, colPla1 As Integer
        Dim stnuo, stFile As String

        For i = 0 To dqf.nroslq - 1
            ' Only entries of kind 2 in ddpslq are matched against the model's dimension styles;
            ' entries of other kinds are left untouched here.
            If dqf.ddpslq(i) = 2 Then
                stq1 = -1
                ' Names are compared with spaces removed, so "Quota A" in dqf matches a model
                ' style named "QuotaA"; the first match wins.
                stFile = stringaSenzaSpazi_(dqf.desslq(i))
                ' The search covers gr2_stq_numNew entries, so it also finds styles added earlier
                ' in this same loop, and a repeated name is not added twice.
                For s1 = 0 To gbm.gr2_stq_numNew - 1
                    stnuo = stringaSenzaSpazi_(gbm.gr2_stq_nome(s1))
                    If stFile = stnuo Then
                        stq1 = s1
                        Exit For
                    End If
                Next
                If stq1 = -1 Then
                    ' The text and line colours are converted separately from the dqf
                    ' representation to the model's before the style is created.
                    col1 = ColDolmenDaWin_(dqf.cotslq(i))
                    colPla1 = ColDolmenDaWin_(dqf.copslq(i))
                    ' The index returned for the new style becomes the pointer; dipslq is passed
                    ' in two adjacent parameter positions and the font is fixed.
                    stq1 = gbm.gr3_aggiungiStileQuota_(dqf.desslq(i), ritorno, stilequotaDP, 9999, dqf.altslq(i), 0, "Courier New",
                                                               dqf.decslq(i), dqf.ditslq(i), 1, -1, dqf.dipslq(i), dqf.dipslq(i), col1, colPla1)
                    If ritorno = 0 Then Exit Sub
                End If
                ' Whether the style was found or added, the entry now holds a model index, which
                ' the aggiorna routines later read back.
                dqf.pdpslq(i) = stq1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Applies the same matching and adding to text style entries of kind 1 in ddpslt, searching
    ''' the model's text style list up to gr2_stt_numNew.
    ''' </summary>
    Public Sub gr7_aggiungi_stili_testo_assenti_in_modello(gbm As grbC_modello, Optional ByRef ritorno As Integer = 1)
        Dim i, stq1, s1, s2, col1 As Integer
        Dim alt As Double
        Dim stnuo, stFile As String
        ritorno = 1
        For i = 0 To dqf.nroslt - 1
            If dqf.ddpslt(i) = 1 Then
                stq1 = -1
                stFile = stringaSenzaSpazi_(dqf.desslt(i))
                For s1 = 0 To gbm.gr2_stt_numNew - 1
                    stnuo = stringaSenzaSpazi_(gbm.gr2_stt_nome(s1))
                    If stFile = stnuo Then
                        stq1 = s1
                        Exit For
                    End If
                Next
                If stq1 = -1 Then
                    ' grsslt selects 2 or 0 for the argument that follows the height in the add
                    ' call; the aggiorna routine sets grsslt again from a slant greater than 1.
                    If dqf.grsslt(i) = True Then
                        s2 = 2
                    Else
                        s2 = 0
                    End If
                    col1 = ColDolmenDaWin_(dqf.colslt(i))
                    alt = dqf.altslt(i)
                    stq1 = gbm.gr3_aggiungiStileTesto_(dqf.desslt(i), ritorno, 9999, alt, s2, col1, "Courier New")
                    If ritorno = 0 Then Exit Sub
                End If
                dqf.pdpslt(i) = stq1
            End If
        Next
    End Sub
    '' AGGIORNA DQF DA DP3 A SEGUITO IMPORTAZIONE FILE DOLMENPLAN
    Public Sub gr7_aggiornaStiliTestoDaDolmenplan(gbm As grbC_modello, Optional ByRef ritorno As Integer = 1)
        '----- aggiorna numero degli stili testo ....
        Dim i, ii As Integer

        ' The kind in ddpslt picks the model table that the pointer indexes: 1 text styles, 2
        ' dimension styles, 3 and 4 the armature styles (desFe and quo fields). Kinds outside 1 to
        ' 4 are skipped.
        ritorno = 1

        For i = 0 To dqf.nroslt - 1
            ii = dqf.pdpslt(i)
            If dqf.ddpslt(i) = 1 Then
                ' The pointer is checked against gr2_stt_numero before it is used; a pointer of -1
                ' or past the end stops the whole update with ritorno 0. The message shows it
                ' 1-based, so pointer 4 is reported as style 5.
                If ii > (gbm.gr2_stt_numero - 1) Or ii < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile testo di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (ii + 1), MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslt(i) = gbm.gr2_stt_altez(ii)
                dqf.colslt(i) = ColInteroDaDolmen_(gbm.gr2_stt_colore(ii))
                ' grsslt becomes True only when the style is not named "1" and its slant exceeds
                ' 1; a slant of 2 gives True, a slant of 1 gives False.
                If gbm.gr2_stt_nome(ii) <> "1" And gbm.gr2_stt_slant(ii) > 1 Then
                    dqf.grsslt(i) = True
                Else
                    dqf.grsslt(i) = False
                End If

            ElseIf dqf.ddpslt(i) = 2 Then
                If ii > (gbm.gr2_stq_numero - 1) Or ii < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile quota di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (ii + 1), MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                ' For a dimension style pointer, the text height and the text colour (not the line
                ' colour) are copied.
                dqf.altslt(i) = gbm.gr2_stq_altez(ii)
                dqf.colslt(i) = ColInteroDaDolmen_(gbm.gr2_stq_colTes(ii))
                If gbm.gr2_stq_nome(ii) <> "1" And gbm.gr2_stq_slant(ii) > 1 Then
                    dqf.grsslt(i) = True
                Else
                    dqf.grsslt(i) = False
                End If
            ElseIf dqf.ddpslt(i) = 3 Then
                If ii > (gbm.gr2_sta_numero - 1) Or ii < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile armature di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (ii + 1), MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                ' Kinds 3 and 4 share the armature table bounds check but read different field
                ' groups: desFe for kind 3, quo for kind 4.
                dqf.altslt(i) = gbm.gr2_sta_desFe_alt(ii)
                dqf.colslt(i) = ColInteroDaDolmen_(gbm.gr2_sta_desFe_col(ii))
                If gbm.gr2_sta_nome(ii) <> "1" And gbm.gr2_sta_desFe_sla(ii) > 1 Then
                    dqf.grsslt(i) = True
                Else
                    dqf.grsslt(i) = False
                End If
            ElseIf dqf.ddpslt(i) = 4 Then
                If ii > (gbm.gr2_sta_numero - 1) Or ii < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile armature di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (ii + 1), MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslt(i) = gbm.gr2_sta_quo_alt(ii)
                dqf.colslt(i) = ColInteroDaDolmen_(gbm.gr2_sta_quo_col(ii))
                If gbm.gr2_sta_nome(ii) <> "1" And gbm.gr2_sta_quo_sla(ii) > 1 Then
                    dqf.grsslt(i) = True
                Else
                    dqf.grsslt(i) = False
                End If
            End If
        Next
    End Sub
    '' AGGIORNA DQF DA DP3 A SEGUITO IMPORTAZIONE FILE DOLMENPLAN
    Public Sub gr7_aggiornaStiliQuotaDaDolmenplan(gbm As grbC_modello, Optional ByRef ritorno As Integer = 1)
        Dim i, ii As Integer
        ' Mirrors the text style update for dqf's dimension style entries, but kind 2 copies a
        ' fuller set of values.
        ritorno = 1

        For i = 0 To dqf.nroslq - 1
            ii = dqf.pdpslq(i)
            If dqf.ddpslq(i) = 1 Then
                If ii > (gbm.gr2_stt_numero - 1) Or ii < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile testo di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (ii + 1), MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslq(i) = gbm.gr2_stt_altez(ii)
                dqf.cotslq(i) = ColInteroDaDolmen_(gbm.gr2_stt_colore(ii))
            ElseIf dqf.ddpslq(i) = 2 Then
                If ii > (gbm.gr2_stq_numero - 1) Or ii < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile quota di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (ii + 1), MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslq(i) = gbm.gr2_stq_altez(ii)
                dqf.cotslq(i) = ColInteroDaDolmen_(gbm.gr2_stq_colTes(ii))
                dqf.copslq(i) = ColInteroDaDolmen_(gbm.gr2_stq_colLin(ii))
                dqf.decslq(i) = gbm.gr2_stq_decima(ii)
                ' The text distance is stored as an absolute value, so a model value of -1.5
                ' becomes 1.5; kinds 3 and 4 do the same.
                dqf.ditslq(i) = Math.Abs(gbm.gr2_stq_disTes(ii))
                ' Style "C" doubles L1m, so L1m 1.5 gives dipslq 3.0; any other style copies L1m
                ' unchanged.
                If gbm.gr2_stq_stile(ii) = "C" Then
                    dqf.dipslq(i) = gbm.gr2_stq_L1m(ii) * 2
                Else
                    dqf.dipslq(i) = gbm.gr2_stq_L1m(ii)
                End If
            ElseIf dqf.ddpslq(i) = 3 Then
                If ii > (gbm.gr2_sta_numero - 1) Or ii < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile armature di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (ii + 1), MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                ' Armature kinds fill only height, text colour and text distance; decimals, line
                ' colour and dipslq keep their previous values.
                dqf.altslq(i) = gbm.gr2_sta_desFe_alt(ii)
                dqf.cotslq(i) = ColInteroDaDolmen_(gbm.gr2_sta_desFe_col(ii))
                dqf.ditslq(i) = Math.Abs(gbm.gr2_sta_desFe_dtl(ii))
            ElseIf dqf.ddpslq(i) = 4 Then
                If ii > (gbm.gr2_sta_numero - 1) Or ii < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile armature di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (ii + 1), MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If

                dqf.altslq(i) = gbm.gr2_sta_quo_alt(ii)
                dqf.cotslq(i) = ColInteroDaDolmen_(gbm.gr2_sta_quo_col(ii))
                dqf.ditslq(i) = Math.Abs(gbm.gr2_sta_quo_dtq(ii))

            End If
        Next
    End Sub


End Module
