Imports MideVan2.generali
Imports MideVan03

Module SchemiFerri
    ' --------------------------------------------------------------
    ' Archivio comandi per lettura schemi ferri

    Private Const SF1TITOLO As String = "Lettura schemi ferri"
    ''' <summary>
    ''' Tolerance used by every comparison in sf3_valutatest_.
    ''' </summary>
    Private Const SF1NULLO As Double = 0.0000001
    ''' <summary>
    ''' Decimals kept for bar coordinates at chiudi_ferro: 1.23456 becomes 1.235.
    ''' </summary>
    Private Const SF1_DECCOR As Integer = 3
    ''' <summary>
    ''' VB array bounds are inclusive, so arrays declared with these bounds have one more slot:
    ''' sf2_cod_testo holds 1001 lines.
    ''' </summary>
    Private Const SF1001 As Integer = 1000
    Private Const SF1002 As Integer = 100
    ''' <summary>
    ''' SF1003 bounds the reasons, the bars and the vertices per bar alike.
    ''' </summary>
    Private Const SF1003 As Integer = 20
    Private Const SF1004 As Integer = 20
    Private Const SF1005 As Integer = 6
    Private Const SF1006 As Integer = 6
    Private Const SF1007 As Integer = 20

    ' Definizione variabili globali modulo
    Private sf2_cod_testo(SF1001) As String ' contiene il codice letto dal file
    Private sf2_cod_nrorig As Integer ' numero di righe del codice letto
    Public sf2_var_nome(SF1002) As String ' nome della variabile utente
    ''' <summary>
    ''' 1 for const, 0 for dim.
    ''' </summary>
    Public sf2_var_lettur(SF1002) As Integer ' se uguale ad 1 e' di solo lettura, se uguale a 0 sia lettura che scrittura
    Public sf2_var_valore(SF1002) As Double ' contiene il valore della variabile utente
    Public sf2_var_numero As Integer ' contiene il numero attuale delle variabili utente
    ''' <summary>
    ''' Reset to 1 on each run. Once a condition fails, it stays 0 for the rest of that run.
    ''' </summary>
    Public sf2_applicabilita As Integer ' se 0 lo schema ferri non e' applicabile
    Public sf2_appNroRag As Integer ' conta le ragioni dell'NO applicabilita'
    Public sf2_nomsch As String = "non_definito" ' nome dello schema ferri
    Public sf2_appDesRag(SF1003) As String ' descrizione delle ragioni dell'NO di applicabilita'
    ''' <summary>
    ''' Written by sf3_funzione and read right after by its caller.
    ''' </summary>
    Public sf2_funzioneReturn As String ' per passare la stringa di ritorno da funzione

    ' Per la verifica della corretta lettura delle condizioni if
    Private sf3_righeOK(SF1001) As Integer

    ' Modulo che esegue la lettura dello schema ferri
    ' deve essere passato il nome del file con estensione
    Public Sub sf3_esegui(nomfil As String, ByRef ritorno As Integer, Optional solointroduzione As Integer = 0)
        ' Runs the script in nomfil. Counters and applicability are reset on every call, and lines
        ' run top to bottom unless sf3_righeOK marks them 0. "end" stops the run. With
        ' solointroduzione = 1 only the part before "fineintroduzione:" runs. The part after it is
        ' also skipped when the scheme has been found not applicable.
        Dim riga As Integer, mess As String
        Dim lun As Integer
        Dim codice As Integer
        ritorno = 1
        sf2_var_numero = 0
        sf2_appNroRag = 0
        sf2_applicabilita = 1
        ' Legge il file
        sf3_leggicodice(nomfil, ritorno)
        If ritorno = 0 Then Exit Sub
        ' elimina le parti di testo commentato dentro al record
        sf3_EliminaParteDiRecordCommentata()
        ' La variabile sf3_righeOK serve per poter poi togliere le righe
        ' nel caso si sia verificata una condizione di IF THEN errata
        For riga = 0 To sf2_cod_nrorig - 1
            sf3_righeOK(riga) = 1
        Next riga
        ' ------------------------------------------------------------
        For riga = 0 To sf2_cod_nrorig - 1
            If sf3_righeOK(riga) = 1 Then
                codice = 0
                ' Lines are lowercased and trimmed, so commands are case-insensitive. Error
                ' messages still show the line as written.
                mess = Trim(LCase(sf2_cod_testo(riga)))
                lun = Len(mess)
                If mess = "" Then
                    ' le righe vuote vengono ignorate
                    codice = 1
                ElseIf Left(mess, 1) = "'" Then
                    codice = 1
                ElseIf lun > 2 Then
                    ' codice 2 makes "rem" lines skip like comments.
                    If Left(mess, 3) = "rem" Then codice = 2
                End If

                If mess = "end" Then
                    ' Qui devo uscire e fare i controlli generali
                    Exit Sub
                End If

                If codice = 0 Then
                    ' per qualunque comando usato non solo quelli definiti
                    If Right(mess, 1) = ":" Then
                        If mess = "fineintroduzione:" Then
                            ' fineintroduzione: e' una label fittizia che chiude l'introduzione
                            ' se e' richiesta solo l'introduzione o lo schema non e' applicabile esce
                            If solointroduzione = 1 Or sf2_applicabilita = 0 Then
                                Exit Sub
                            End If
                            ' The bar counter restarts at 0 here, so bars built after the
                            ' introduction start at index 0.
                            Module1_mur.fe1_nrofor = 0
                        End If
                    Else
                        If lun > 5 Then
                            If Left(mess, 6) = "const " Then codice = 3
                        End If
                        If codice <> 3 And lun > 3 Then
                            If Left(mess, 4) = "dim " Then codice = 3
                        End If

                        ' Prefixes are tested in this order: const or dim, then if (line longer
                        ' than 11 characters), then call (longer than 7), then assignment.
                        ' Assignment must stay last because if and call lines may contain "=" too.
                        If codice = 3 Then
                            ' dimensionamento variabile dal testo (dim o const)
                            sf3_DimVariabiledatesto(mess, ritorno)
                            If ritorno = 0 Then Exit Sub
                        ElseIf lun > 11 AndAlso Left(mess, 3) = "if " Then
                            ' ciclo if then 
                            sf3_cicloifthen(riga, ritorno)
                            If ritorno = 0 Then Exit Sub
                        ElseIf lun > 7 AndAlso Left(mess, 5) = "call " Then
                            sf3_sub(mess, ritorno)
                            If ritorno = 0 Then Exit Sub
                        ElseIf InStr(mess, "=") > 0 Then
                            sf3_assegnazionevariabile(mess, ritorno)
                            ' Only assignment failures jump to the message with the line text. The
                            ' other handlers have already shown their own message.
                            If ritorno = 0 Then GoTo errore
                        Else
                            GoTo errore
                        End If
                    End If
                End If
            End If
        Next riga
        Exit Sub
errore:
        ritorno = 0
        ' riga is zero-based, so the first line of the file is reported as 0, and Str adds a
        ' leading space.
        mess = "Errore alla riga" & Str(riga) & " :" & Chr(13) & sf2_cod_testo(riga)
        MsgBox(mess, MsgBoxStyle.Exclamation, SF1TITOLO)
    End Sub
    ' Elimina le parti di record non presenti dentro alle stringhe
    Public Sub sf3_EliminaParteDiRecordCommentata()
        ' Cuts each line at the first apostrophe outside double quotes, each quote toggling the
        ' inside state. In call msgbox("it's", x) ' note, the apostrophe in the string stays and
        ' the trailing note goes. A line that starts with an apostrophe becomes empty.
        Dim riga As Integer
        Dim com As Integer
        Dim punt As Integer
        Dim mess As String
        For riga = 0 To sf2_cod_nrorig - 1
            mess = sf2_cod_testo(riga)
            com = 0
            For punt = 1 To mess.Length
                If Mid(mess, punt, 1) = Chr(34) Then
                    If com = 0 Then
                        com = 1
                    Else
                        com = 0
                    End If
                ElseIf Mid(mess, punt, 1) = "'" And com = 0 Then
                    sf2_cod_testo(riga) = Left(mess, punt - 1)
                    Exit For
                End If
            Next punt
        Next riga
    End Sub
    ' l ) Fe_011_sub
    ' Comandi come ad esempio call geopol_1(...)
    Public Sub sf3_sub(testo As String, ByRef ritorno As Integer)
        ' Runs "call name(args)". The name lies between "call " and the first "(", and the
        ' arguments lie between that and the last ")", so parentheses inside the arguments stay
        ' there. The whole text is lowercased first, so labels, tipfer values and msgbox text are
        ' stored in lowercase. Bar commands act on the open bar at index fe1_nrofor, which only
        ' advances at chiudi_ferro.
        Dim co1 As Integer
        Dim co2 As Integer
        Dim nomsub As String
        Dim numar As Integer
        Dim targ(6) As String
        Dim arg As String
        Dim valore1 As Double
        Dim valore2 As Double
        Dim nomest As String
        Dim estr As String
        nomest = LCase(Trim(testo))
        estr = ""
        ' "call x()", with 8 characters, is the shortest form accepted.
        If nomest.Length > 7 Then
            If Left(nomest, 5) <> "call " Then GoTo Errore
            ' Questa e' la call di una sub
            co1 = InStr(nomest, "(")
            co2 = ultimaricorrenza_(nomest, ")")
            ' "(" must come after "call " and ")" must come after "(".
            If co1 < 6 Or co2 <= co1 Then GoTo Errore
            nomsub = Trim(Mid(nomest, 6, co1 - 6))
            arg = Trim(Mid(nomest, co1 + 1, co2 - co1 - 1))
            If nomsub = "" Then GoTo Errore
            sf3_argomentiestrapola(arg, numar, targ, ritorno)
            If ritorno = 0 Then Exit Sub
            Select Case nomsub
                Case "nome_schema"
                    ' Definizione/assegnazione del nome dello schema
                    If numar <> 1 Then GoTo NumeroArgomentoErrato
                    If FunzioniBanali.EstraiStringaDaTesto(Trim(targ(0)), g_dp.CodiceLingua, estr, "=") = True Then
                        sf2_nomsch = estr
                    Else
                        sf2_nomsch = Trim(targ(0))
                    End If
                Case "condizione_applicabilita"
                    ' Definizione condizione di applicabilita'
                    ' argomento 1 condizione di applicabilita' es uni>20
                    ' argomento 2 descrizione della ragione della non applicabilita'
                    If numar <> 2 Then GoTo NumeroArgomentoErrato
                    ' Every failing condition is recorded, so up to SF1003 reasons can be listed.
                    co1 = sf3_valutatest_(targ(0), ritorno)
                    If co1 = 1 Then
                        ' condizione soddisfatta, lo schema resta applicabile
                    Else
                        If ritorno = 0 Then Exit Sub
                        ' e' stata individuata la ragione della NON applicabilita'
                        sf2_applicabilita = 0
                        ' aggiorna l'indice
                        agg_indice(sf2_appNroRag, SF1003, "numero ragioni di applicabilita'", ritorno, 1)
                        ' dimensionamento massimo raggiunto
                        If ritorno = 0 Then Exit Sub
                        ' The reason goes at count - 1, as in the other agg_indice uses here.
                        sf2_appDesRag(sf2_appNroRag - 1) = targ(1)
                    End If
                    ' ----------------------------------------------------------------------
                    ' Definizione inizio ferro
                Case "inizio_ferro"
                    If numar <> 0 Then GoTo NumeroArgomentoErrato
                    ' Room for one more bar is checked before the slot of the open bar is reset to
                    ' the defaults below.
                    ritorno = controllodimensionamentomassimo_(fe1_nrofor + 1, SF1003, "numero ferri", 1, 0)
                    If ritorno = 0 Then Exit Sub
                    fe1_nrover(fe1_nrofor) = 0
                    fe1_diamet(fe1_nrofor) = g_dp.ParGlo(0).ParDouble(13) / 10
                    fe1_nrofer(fe1_nrofor) = 1
                    fe1_regcaI(fe1_nrofor) = 2
                    fe1_regcaF(fe1_nrofor) = 2
                    fe1_contin(fe1_nrofor) = 0
                    fe1_gruppo(fe1_nrofor) = 1
                    fe1_etiche(fe1_nrofor) = "non_definito"
                    fe1_tipfer(fe1_nrofor) = "ferrimuro_XZ"
                    fe1_Xesp(fe1_nrofor) = 0
                    fe1_Zesp(fe1_nrofor) = 0
                Case "assegna_diametro"
                    ' Assegnazione del diametro del ferro
                    If numar <> 2 Then GoTo NumeroArgomentoErrato
                    ' co1 and co2 are Integer, so the arguments are rounded: "16.5" becomes 16.
                    co1 = Val(targ(0))
                    co2 = Val(targ(1))
                    ' A first argument of 0 makes the second an index from 0 to 3 into
                    ' ParDouble(12) to ParDouble(15). Otherwise the second is the diameter itself.
                    ' Both are divided by 10, so (1, 16) gives 1.6.
                    If co1 = 0 Then
                        If co2 >= 0 And co2 <= 3 Then
                            fe1_diamet(fe1_nrofor) = g_dp.ParGlo(0).ParDouble(12 + co2) / 10
                        Else
                            ritorno = 0
                            MsgBox("Puntatore al diametro non corretto." & Chr(13) & testo, MsgBoxStyle.Exclamation, SF1TITOLO)
                            Exit Sub
                        End If
                    Else
                        fe1_diamet(fe1_nrofor) = co2 / 10
                    End If
                Case "assegna_numero_ferri"
                    If numar <> 1 Then GoTo NumeroArgomentoErrato
                    ' CInt rounds the count. A count of 0 or less makes chiudi_ferro drop the bar,
                    ' and the next inizio_ferro reuses its slot.
                    fe1_nrofer(fe1_nrofor) = CInt(sf3_valutaespressione_(targ(0), ritorno))
                    If ritorno = 0 Then Exit Sub
                Case "aggiungi_vertice"
                    If numar <> 3 Then GoTo NumeroArgomentoErrato
                    ' Vertices per bar are limited to SF1003, and the new vertex goes at count -
                    ' 1.
                    agg_indice(fe1_nrover(fe1_nrofor), SF1003, "numero vertici-ferro", ritorno, 1)
                    If ritorno = 0 Then Exit Sub
                    fe1_Xfor(fe1_nrofor, fe1_nrover(fe1_nrofor) - 1) = sf3_valutaespressione_(targ(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    fe1_Yfor(fe1_nrofor, fe1_nrover(fe1_nrofor) - 1) = sf3_valutaespressione_(targ(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    fe1_Zfor(fe1_nrofor, fe1_nrover(fe1_nrofor) - 1) = sf3_valutaespressione_(targ(2), ritorno)
                    If ritorno = 0 Then Exit Sub
                Case "aggiungi_finale"
                    If numar <> 3 Then GoTo NumeroArgomentoErrato
                    fe1_Xfin(fe1_nrofor) = sf3_valutaespressione_(targ(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    fe1_Yfin(fe1_nrofor) = sf3_valutaespressione_(targ(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    fe1_Zfin(fe1_nrofor) = sf3_valutaespressione_(targ(2), ritorno)
                    If ritorno = 0 Then Exit Sub
                Case "assegna_regole"
                    If numar <> 3 Then GoTo NumeroArgomentoErrato
                    fe1_regcaI(fe1_nrofor) = Val(targ(0))
                    fe1_regcaF(fe1_nrofor) = Val(targ(1))
                    fe1_contin(fe1_nrofor) = Val(targ(2))
                Case "assegna_gruppo"
                    If numar <> 1 Then GoTo NumeroArgomentoErrato
                    fe1_gruppo(fe1_nrofor) = Val(targ(0))
                Case "assegna_etichetta"
                    If numar <> 1 Then GoTo NumeroArgomentoErrato
                    fe1_etiche(fe1_nrofor) = targ(0)
                Case "assegna_tipfer"
                    If numar <> 1 Then GoTo NumeroArgomentoErrato
                    fe1_tipfer(fe1_nrofor) = targ(0)
                Case "aggiungi_tratto_da_rotazione_relativa_xz"
                    If numar <> 2 Then GoTo NumeroArgomentoErrato
                    valore1 = sf3_valutaespressione_(targ(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    valore2 = sf3_valutaespressione_(targ(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    fe2_aggiungi_tratto_da_rotazione_relativa_xz(fe1_nrofor, valore1, valore2, ritorno)
                    If ritorno <> 0 Then Exit Sub
                Case "aggiungi_tratto_da_angolo_assoluto_xz"
                    If numar <> 2 Then GoTo NumeroArgomentoErrato
                    valore1 = sf3_valutaespressione_(targ(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    valore2 = sf3_valutaespressione_(targ(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    fe2_aggiungi_tratto_da_angolo_assoluto_xz(fe1_nrofor, valore1, valore2, ritorno)
                    If ritorno <> 0 Then Exit Sub
                Case "msgbox"
                    If numar <> 2 Then GoTo NumeroArgomentoErrato
                    valore2 = sf3_valutaespressione_(targ(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    MsgBox(targ(0) & Chr(13) & Str(valore2), MsgBoxStyle.Information, "SCHEMA FERRI")
                Case "chiudi_ferro"
                    If numar <> 0 Then GoTo NumeroArgomentoErrato
                    ' Bars with no pieces are not kept. Once the counter moves on, the closed bar
                    ' is at fe1_nrofor - 1 and its coordinates are rounded to SF1_DECCOR decimals.
                    If fe1_nrofer(fe1_nrofor) > 0 Then
                        fe1_nrofor = fe1_nrofor + 1
                        For co1 = 0 To fe1_nrover(fe1_nrofor - 1) - 1
                            fe1_Xfor(fe1_nrofor - 1, co1) = Math.Round(fe1_Xfor(fe1_nrofor - 1, co1), SF1_DECCOR)
                            fe1_Yfor(fe1_nrofor - 1, co1) = Math.Round(fe1_Yfor(fe1_nrofor - 1, co1), SF1_DECCOR)
                            fe1_Zfor(fe1_nrofor - 1, co1) = Math.Round(fe1_Zfor(fe1_nrofor - 1, co1), SF1_DECCOR)
                        Next co1
                        fe1_Xfin(fe1_nrofor - 1) = Math.Round(fe1_Xfin(fe1_nrofor - 1), SF1_DECCOR)
                        fe1_Yfin(fe1_nrofor - 1) = Math.Round(fe1_Yfin(fe1_nrofor - 1), SF1_DECCOR)
                        fe1_Zfin(fe1_nrofor - 1) = Math.Round(fe1_Zfin(fe1_nrofor - 1), SF1_DECCOR)
                    End If
                Case Else
                    GoTo Errore
            End Select
            Exit Sub
        End If
Errore:
        ritorno = 0
        MsgBox("Funzione CALL non riconosciuta:" & Chr(13) & testo, MsgBoxStyle.Exclamation, SF1TITOLO)
        Exit Sub
NumeroArgomentoErrato:
        ritorno = 0
        MsgBox("Funzione CALL - numero argomenti errato :" & Chr(13) & testo, MsgBoxStyle.Exclamation, SF1TITOLO)
        Exit Sub
    End Sub
    ' m) Fe_012_sf3_funzione
    ' Funzione che puo' essere utilizzata all'interno di un assegnazione sf3_variabile
    Public Sub sf3_funzione(testo As String, nind As Integer, vind() As Integer, ByRef ritorno As Integer)
        ' Maps a function call to its value using the indices sf3_CercaMatrice has already read
        ' into vind. The name is the text before the first "(". The result goes to
        ' sf2_funzioneReturn because this is a Sub.
        Dim co1 As Integer
        Dim co2 As Integer
        Dim mess As String
        Dim nomfun As String
        ritorno = 1
        mess = LCase(Trim(testo))
        co1 = InStr(mess, "(")
        co2 = ultimaricorrenza_(mess, ")")
        If co1 < 2 Or co2 <= co1 Then GoTo Errore
        nomfun = Trim(Left(mess, co1 - 1))
        If nomfun = "" Then GoTo Errore
        Select Case nomfun
            Case "cp3_fx_"
                ' prendi il valore da cp3_fx(numerosezione, indicepunto, indicepunto, indicexyz):=valore
                sf2_funzioneReturn = Str(cp3_fx_(vind(0), vind(1), vind(2), vind(3)))
            Case "cp4_fx_"
                ' prendi il valore da cp4_fx(numerosezione, indicepunto, indicepunto, indicexyz):=valore
                sf2_funzioneReturn = Str(cp4_fx_(vind(0), vind(1), vind(2), vind(3)))
            Case "cp4_fz_"
                ' prendi il valore da cp4_fz(numerosezione, indicepunto, indicepunto, indicexyz):=valore
                sf2_funzioneReturn = Str(cp4_fz_(vind(0), vind(1), vind(2), vind(3)))
            Case Else
                GoTo Errore
        End Select
        Exit Sub
Errore:
        ritorno = 0
        MsgBox("Funzione non riconosciuta:" & Chr(13) & testo, MsgBoxStyle.Exclamation, SF1TITOLO)
    End Sub
    ' ( g ) Fe_007_ifthen  comandi di tipo if (test) then ...else ... end if
    ' identifica la riga dell'eventuale else e quella dell'end if
    ' ed esclude le righe che non devono essere eseguite
    Public Sub sf3_cicloifthen(riga As Integer, ByRef ritorno As Integer)
        ' Blocks do not nest: the search stops at the first "end if" or "endif" after the if, and
        ' the last "else" before it is used. The lines of the branch not taken, plus the else and
        ' end if lines, get 0 in sf3_righeOK so sf3_esegui skips them. The branch taken runs where
        ' it stands.
        Dim i As Integer
        Dim chiave As String
        Dim lun As Integer
        Dim rigaelse As Integer
        Dim rigaendif As Integer
        Dim valodet As Integer
        Dim condiz As String
        ritorno = 1
        chiave = Trim(LCase(sf2_cod_testo(riga)))
        lun = Len(chiave)
        If lun > 11 Then
            If Left(chiave, 3) <> "if " Then GoTo Errore
            ' Questo e' un ciclo if then
            rigaelse = InStr(chiave, "then")
            If rigaelse < 8 Then GoTo Errore
            condiz = Mid(chiave, 4, rigaelse - 4)
            rigaelse = 0
            rigaendif = 0
            ' Ricerca dell'else e dell'end if di riga in riga
            For i = riga + 1 To sf2_cod_nrorig - 1
                If Trim(LCase(sf2_cod_testo(i))) = "else" Then
                    rigaelse = i
                ElseIf Trim(LCase(sf2_cod_testo(i))) = "end if" Then
                    rigaendif = i
                    Exit For
                ElseIf Trim(LCase(sf2_cod_testo(i))) = "endif" Then
                    rigaendif = i
                    Exit For
                End If
            Next i
            If rigaendif = 0 Then
                MsgBox("Ciclo IF THEN: non e' stato trovato l'ENDIF di chiusura..", MsgBoxStyle.Exclamation, SF1TITOLO)
                GoTo EsciDaVedi
            End If
            ' else and end if are never commands, so they are always marked as skipped.
            sf3_righeOK(rigaelse) = 0
            sf3_righeOK(rigaendif) = 0
            valodet = sf3_valutatest_(condiz, ritorno)
            If ritorno = 0 Then Exit Sub
            If valodet = 1 Then
                ' condizione True
                If rigaelse > 0 Then
                    ' bisogna cancellare l'else endif
                    ' e tutto quello che c'e al suo interno
                    For i = rigaelse To rigaendif
                        ' When the test is true, everything from the else through the end if is
                        ' skipped.
                        sf3_righeOK(i) = 0
                    Next i
                End If
            Else
                ' condizione False
                ' se c'e' l'else considero solo l'endif
                If rigaelse > 0 Then
                    ' With an else, the false branch ends at the else. Lines from the if through
                    ' it are skipped and the else part runs.
                    rigaendif = rigaelse
                End If
                For i = riga To rigaendif
                    sf3_righeOK(i) = 0
                Next i
            End If
            Exit Sub
        End If
Errore:
        ritorno = 0
        MsgBox("Ciclo IF THEN non riconosciuto.", MsgBoxStyle.Exclamation, SF1TITOLO)
        Exit Sub
EsciDaVedi:
        ritorno = 0
    End Sub
    ' Fe_004_sf3_valutatest_
    ' Questa funzione serve per valutare test del tipo a1 > a2
    Public Function sf3_valutatest_(testo As String, ByRef ritorno As Integer) As Integer
        ' Returns 1 when the test holds, and 0 both when it fails and on error; ritorno tells the
        ' two 0 cases apart.
        Dim co1 As Integer
        Dim codice As Integer
        Dim punfin As Integer
        Dim valo1 As Double
        Dim valo2 As Double
        ritorno = 1
        ' Ricerca dell' operatore di test
        codice = 0
        co1 = 0
        ' Two-character operators are searched first, otherwise ">=" would be read as ">" with
        ' "=b" on the right. Only the first operator found is used.
        co1 = InStr(testo, ">=")
        If co1 > 0 Then
            punfin = co1 + 1
            codice = 1
        Else
            co1 = InStr(testo, "<=")
            If co1 > 0 Then
                punfin = co1 + 1
                codice = 2
            Else
                co1 = InStr(testo, ">")
                If co1 > 0 Then
                    punfin = co1
                    codice = 3
                Else
                    co1 = InStr(testo, "<")
                    If co1 > 0 Then
                        punfin = co1
                        codice = 4
                    Else
                        co1 = InStr(testo, "=")
                        If co1 > 0 Then
                            punfin = co1
                            codice = 5
                        End If
                    End If
                End If
            End If
        End If
        ' co1 < 2 means nothing stands left of the operator, and punfin > Len - 1 means nothing
        ' stands right of it. A test with no operator is an error too.
        If codice = 0 Or punfin > Len(testo) - 1 Or co1 < 2 Then
            MsgBox("Errore:" & Chr(13) & testo, MsgBoxStyle.Exclamation, "Valutazione test")
            ritorno = 0
            Return 0
        End If
        valo1 = sf3_valutaespressione_(Left(testo, co1 - 1), ritorno)
        If ritorno = 0 Then Return 0
        valo2 = sf3_valutaespressione_(Right(testo, Len(testo) - punfin), ritorno)
        ' Every comparison allows SF1NULLO of slack. With uni = 20.00000005, "uni>=20" and
        ' "uni=20" give 1, while "uni>20" gives 0.
        If codice = 1 Then
            ' stiamo valutando >=
            If valo1 > valo2 - SF1NULLO Then
                Return 1
            Else
                Return 0
            End If
        ElseIf codice = 2 Then
            ' stiamo valutando <=
            If valo1 < valo2 + SF1NULLO Then
                Return 1
            Else
                Return 0
            End If
        ElseIf codice = 3 Then
            ' stiamo valutando >
            If valo1 > valo2 + SF1NULLO Then
                Return 1
            Else
                Return 0
            End If
        ElseIf codice = 4 Then
            ' stiamo valutando <
            If valo1 < valo2 - SF1NULLO Then
                Return 1
            Else
                Return 0
            End If
        ElseIf codice = 5 Then
            ' Stiamo valutando il test di uguaglianza =
            If Math.Abs(valo1 - valo2) < SF1NULLO Then
                Return 1
            Else
                Return 0
            End If
        End If
    End Function
    ' ( h) Fe_008_assegnazioni :=
    ' Assegna una variabile utente
    Public Sub sf3_assegnazionevariabile(testo As String, ByRef ritorno As Integer)
        ' Assigns "name = expression". The name is everything before the first "=", lowercased
        ' with all spaces removed. It must have been declared with dim, and const names are
        ' refused.
        Dim varnom As String ' contiene il nome della variabile presa da testo
        Dim pos As Integer ' indice della variabile nell'elenco delle variabili
        Dim puntfin As Integer ' punto del uguale all'interno di testo
        Dim valore As Double
        ritorno = 1
        puntfin = InStr(testo, "=")
        ' puntfin < 2 means no name, and puntfin beyond Len - 1 means nothing on the right.
        If puntfin < 2 Or puntfin > Len(testo) - 1 Then GoTo Errore
        varnom = Left(testo, puntfin - 1)
        sf3_OrdinaVariabile_(varnom)
        pos = sf3_punvar_(varnom)
        If pos = -1 Then
            MsgBox("Errore: variabile non trovata (" & varnom & ")", MsgBoxStyle.Exclamation, "Assegnazione variabile")
            ritorno = 0
            Exit Sub
        End If
        If sf2_var_lettur(pos) = 1 Then
            MsgBox("Errore: variabile di sola lettura (" & varnom & ")", MsgBoxStyle.Exclamation, "Assegnazione variabile")
            ritorno = 0
            Exit Sub
        End If
        valore = sf3_valutaespressione_(Right(testo, Len(testo) - puntfin), ritorno)
        sf2_var_valore(pos) = valore
        Exit Sub
Errore:
        MsgBox("Errore: formato non corretto.", MsgBoxStyle.Exclamation, "Assegnazione variabile")
        ritorno = 0
        Exit Sub

    End Sub
    ' j ) Fe_009_efunz
    ' Serve a valutare un espressione restituendo un valore numerico
    Public Function sf3_valutaespressione_(testo As String, ByRef ritorno As Integer) As Double
        ' Evaluates a script expression: names become numbers, groups are reduced from the inside
        ' out, then the flat rest is computed. Any error returns 0 with ritorno 0.
        Dim mess As String
        Dim ptini As Integer
        Dim ptfin As Integer
        Dim testopar As String
        Dim pun As Integer
        Dim codice As Integer
        Dim ricer As String
        Dim sosti As String
        Dim valoreparentesi As Double

        ritorno = 1
        mess = Trim(LCase(testo))
        ' elimina math.pi ne sostituisce il valore
        ricer = "math.pi"
        sosti = Str(Math.PI)
        Call sostituisci_stringa(mess, ricer, sosti, 0, 0, 0)
        ' Aggiunge le variabili utente prima di quelle di sistema
        sf3_SostituzioneVariabiliUtente(mess, ritorno)
        If ritorno = 0 Then Return (0)
        sf3_SostituzioneVariabiliSistema(mess, ritorno)
        If ritorno = 0 Then Return (0)

        ' Each pass takes the last "(" and the first ")" after it, which is always an innermost
        ' group; at most 21 groups are resolved. Worked: in "2*(3+(1+1))", "(1+1)" gives 2, then
        ' "(3+2)" gives 5, then "2*5" gives 10.
        For pun = 0 To 20
            ptini = 0
            ptini = ultimaricorrenza_(mess, "(")
            If ptini = 0 Then
                codice = 1
            Else
                codice = ptini
            End If
            ptfin = InStr(codice, mess, ")")
            ' A ")" with no "(" left, or a "(" with no ")" after it, means the parentheses do not
            ' balance.
            If ptini = 0 And ptfin <> 0 Then GoTo Errore
            If ptini <> 0 And ptfin = 0 Then GoTo Errore
            If ptini = 0 Then
                Exit For
            End If
            ' An empty "()" is rejected.
            If ptfin <= ptini + 1 Then GoTo Errore
            testopar = Mid(mess, ptini + 1, ptfin - ptini - 1)
            ' la valutazione della parentesi genera testo privo di parentesi
            valoreparentesi = sf3_valutaEsprNumerisecchi_(testopar, ritorno)
            If ritorno = 0 Then Return (0)
            ' When a math function name comes before the group, ptini moves back to the start of
            ' the name and the function is applied. The splice below then replaces name and group
            ' together, so "math.sqrt(16)" becomes "4".
            Call sf3_risolvifunzione(mess, ptini, valoreparentesi, ritorno)
            If ritorno = 0 Then Return (0)
            ' Str, like every value put back into the text here, writes the point that Val reads,
            ' whatever the system's decimal separator.
            mess = Left(mess, ptini - 1) & Str(valoreparentesi) & Right(mess, Len(mess) - ptfin)
        Next pun

        ' ora dovrebbe aver trattato tutte le parentesi e valutare cio' che rimane

        ritorno = controllodimensionamentomassimo_(pun + 1, 20, "numero massimo di parentesi ( " & mess & " )", 1, 0)
        ' dimensionamento massimo raggiunto
        If ritorno = 0 Then Return (0)
        valoreparentesi = sf3_valutaEsprNumerisecchi_(mess, ritorno)
        If ritorno = 0 Then Return (0)
        Return (valoreparentesi)
Errore:
        ritorno = 0
        MsgBox("Errore sulle parentesi:" & Chr(13) & mess, MsgBoxStyle.Exclamation, "Valuta espressione")
    End Function
    ' Fe_009_SostituzioneVariabiliUtente
    ' Sostituisce nel testo i valori delle variabili utente
    Public Sub sf3_SostituzioneVariabiliUtente(ByRef testo As String, ByRef ritorno As Integer)
        Dim pun As Integer
        For pun = 0 To sf2_var_numero - 1
            sf3_SostituzioneSingolaVariabileSecca(testo, sf2_var_nome(pun), Str(sf2_var_valore(pun)))
        Next pun
    End Sub
    ' Fe_009_SostituzioneSingolaVariabileSecca
    ' Sostituisce nel testo il nome della variabile con il suo valore
    Public Sub sf3_SostituzioneSingolaVariabileSecca(ByRef testo As String, nomvar As String, valvar As String)
        ' Replaces whole-name occurrences of nomvar with valvar. A match counts only when the
        ' characters on both sides are not ASCII letters or digits. So "a" is not replaced inside
        ' "ab" or "a1", but it is replaced inside "b_a".
        Dim fine As Integer
        Dim pun As Integer
        nomvar = LCase(nomvar)
        pun = InStr(testo, nomvar)
        Do While pun > 0 And pun <= testo.Length
            fine = pun + nomvar.Length - 1
            If Mid(testo, pun, nomvar.Length) = nomvar Then
                ' The OrElse checks keep Mid from reading before the first or past the last
                ' character.
                If pun = 1 OrElse sf3_SeparVarCarCompatibile_(Mid(testo, pun - 1, 1)) = 1 Then
                    If testo.Length = fine OrElse sf3_SeparVarCarCompatibile_(Mid(testo, fine + 1, 1)) = 1 Then
                        ' si puo' sostituire la stringa
                        testo = Left(testo, pun - 1) & valvar & Right(testo, testo.Length - fine)
                        ' Scanning resumes after the inserted value, so the value's own text is
                        ' not searched again.
                        pun = pun + valvar.Length
                        Continue Do
                    End If
                End If
            End If
            pun = InStr(pun + 1, testo, nomvar)
        Loop
    End Sub
    '   Sostitusce un testo partendo dagli indici e cambiandoli col nuovo valore
    Public Sub sf3_SostituisciTestoDaIndici(ByRef testo As String, ini As Integer, fin As Integer, nuovo As String)
        ' ini and fin are 1-based and inclusive: "ab(1)c" with ini 1, fin 5 and nuovo "7" gives
        ' "7c".
        testo = Left(testo, ini - 1) & nuovo & Right(testo, testo.Length - fin)
    End Sub
    '   sf3_CercaMatrice
    '   Cerca gli estremi di una matrice con gli indici dentro e restituisce gli estremi ini e fin
    '   se viene trovata beccata=1 e trovata=1
    '   se non viene trovata beccata=0
    Public Sub sf3_CercaMatrice(testo As String, ir As Integer, nommat As String, nid As Integer, ByRef nit As Integer, vit As Integer(), ByRef beccata As Integer, ByRef trovata As Integer, ByRef ini As Integer, ByRef fin As Integer, ByRef ritorno As Integer)
        ' Finds the first nommat from position ir and reads the indices between the next "(" and
        ' ")" into vit. beccata tells whether the name was found. trovata is only ever set to 1,
        ' so a find earlier in the same pass is not lost. The number of indices read must equal
        ' nid.
        Dim mtx As String
        Dim col As Integer
        Dim per As Integer
        Dim i As Integer
        Dim arg As String
        Dim narg As Integer
        Dim targ(6) As String
        ritorno = 1
        beccata = 0 ' comunica se ha trovato la matrice
        ini = InStr(ir, testo, LCase(nommat))
        If ini = 0 Then
            ' non ha trovato il nome della matrice
            Exit Sub
        End If
        beccata = 1 ' significa che ha beccato l'inizio del nome della matrice
        trovata = 1
        fin = ini + nommat.Length - 1
        ' At least three characters must follow the name, as in "(1)".
        If fin > testo.Length - 3 Then
            GoTo Errore
        End If
        col = InStr(fin + 1, testo, "(")
        per = InStr(fin + 1, testo, ")")
        ' At least one character must stand between "(" and ")".
        If col = 0 Or per < col + 2 Then
            ' se la prima parentesi tonda aperta non c'e'
            ' oppure la parentesi tonda chiusa e' prima
            ' o troppo vicina allora non sono indici
            GoTo Errore
        End If
        nit = 0
        arg = Mid(testo, col + 1, per - col - 1)
        sf3_argomentiestrapola(arg, narg, targ, ritorno)
        If ritorno = 0 Then Exit Sub
        nit = narg
        For i = 0 To nit - 1
            ' Indices are read with Val into Integer, so fractional values are rounded.
            vit(i) = Val(targ(i))
        Next i
        fin = per
        ' vediamo se gli indici letti coincidono con quelli dichiarati
        If nit <> nid Then
            GoTo numeroerrato
        Else
            Exit Sub
        End If
Errore:
        ritorno = 0
        MsgBox("Lettura matrice: errore nella ricerca degli indici." & Chr(13) & nommat, MsgBoxStyle.Exclamation, SF1TITOLO)
        Exit Sub
numeroerrato:
        ritorno = 0
        mtx = "Numero indici errato." & Chr(13) & "Matrice: " & arg & Chr(13) & "Testo: " & testo
        mtx = mtx & Chr(13) & "N. indici dichiarati: " & nid
        mtx = mtx & Chr(13) & "N. indici trovati   : " & nit
        MsgBox(mtx, MsgBoxStyle.Exclamation, SF1TITOLO)
        Exit Sub
    End Sub
    ' sf3_argomentiestrapola
    ' restituisce in targ() i valori estratti da testo
    ' narg il numero degli argomenti separati da ,
    Public Sub sf3_argomentiestrapola(testo As String, ByRef narg As Integer, targ() As String, ByRef ritorno As Integer)
        ' The count is checked against UBound(targ) before any slot is filled.
        Dim mess As String
        Dim i As Integer
        mess = Trim(testo)
        ritorno = 1
        ' la chiamata restituisce in narg il numero degli argomenti
        ValoreDaTestoDati_(mess, 0, narg, ",", 0)
        ritorno = controllodimensionamentomassimo_(narg, UBound(targ), "numero argomenti di funzione ( " & testo & " )", 1, 0)
        If ritorno = 0 Then Exit Sub
        For i = 0 To narg - 1
            targ(i) = ValoreDaTestoDati_(mess, i, 0, ",", 0)
        Next i
    End Sub
    '  sf3_leggicodice
    '     legge dal file scelto il codice da eseguire
    Public Sub sf3_leggicodice(nomfil As String, Optional ByRef ritorno As Integer = 1)
        ' Reads every line into sf2_cod_testo and sets sf2_cod_nrorig. When agg_indice reports the
        ' limit, reading stops and ritorno stays 0. Open or read errors are shown and return
        ' ritorno 0, and Using closes the reader in every case.
        Dim linea As String
        linea = ""
        ritorno = 1
        sf2_cod_nrorig = 0
        Try
            Using ricod As IO.StreamReader = New IO.StreamReader(nomfil)
                Do
                    linea = ricod.ReadLine()
                    ' aggiorna l'indice
                    agg_indice(sf2_cod_nrorig, UBound(sf2_cod_testo), "numero righe del file " & nomfil, ritorno, 1)
                    ' dimensionamento massimo raggiunto
                    If ritorno = 0 Then Exit Do
                    sf2_cod_testo(sf2_cod_nrorig - 1) = linea
                Loop Until ricod.EndOfStream = True
                ricod.Close()
            End Using
        Catch ex As Exception
            ritorno = 0
            MsgBox("Errore in lettura del file " & nomfil & Chr(13) & "Try: " & ex.Message, MsgBoxStyle.Information, SF1TITOLO)
            Exit Sub
        End Try
    End Sub
    ' sf3_SostituzioneVariabiliSistema
    ' Sostituisce nel testo le variabili e le matrici di sistema con il loro valore
    ' usa le funzioni  
    '   sf3_funzione(funzione,nind,vind,ritorno)
    '   sf3_SostituisciTestoDaIndici(testo,ini,fin,nuovo)
    '   sf3_SostituzioneSingolaVariabileSecca(testo,nomevar,valorevar)
    Public Sub sf3_SostituzioneVariabiliSistema(ByRef testo As String, ByRef ritorno As Integer)
        ' Scalar names are replaced first. Then each pass replaces the first occurrence of every
        ' array and function name, and passes repeat until one finds none, so a name used twice is
        ' replaced over two passes.
        Dim co2 As Integer ' contatore e puntatore generico
        Dim puninizio As Integer
        Dim punfine As Integer
        Dim nit As Integer
        Dim vit(6) As Integer
        Dim trovatomat As Integer
        sf3_SostituzioneSingolaVariabileSecca(testo, "numeroconci", ESG1_elev_conc_num)
        sf3_SostituzioneSingolaVariabileSecca(testo, "interassemodulo", Str(ESG1_intmod_val))
        ' diametrocorrente is the diameter of the open bar, at index fe1_nrofor.
        sf3_SostituzioneSingolaVariabileSecca(testo, "diametrocorrente", Str(fe1_diamet(fe1_nrofor)))
        '------------------------------------------------------------------------------------
        ' Forma e larghezza della sezione superiore e inferiore
        ' Continua la ricerca fino a che non esistono piu' variabili da sostituire
        trovatomat = 1
        Do While trovatomat = 1
            ' The flag is cleared at the start of each pass, and any name found sets it back to 1
            ' through sf3_CercaMatrice.
            trovatomat = 0 ' funzione da ripetere fino a che ci sono ancora valori
            sf3_CercaMatrice(testo, 1, "FormaSezioneSuperiore", 1, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, CStr(CInt(se2_tipo(ESG1_elev_punSez_sup(vit(0))))))
            End If
            '
            sf3_CercaMatrice(testo, 1, "FormaSezioneInferiore", 1, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, CStr(CInt(se2_tipo(ESG1_elev_punSez_inf(vit(0))))))
            End If
            ' -----------------
            sf3_CercaMatrice(testo, 1, "LarghezzaMuroSuperiore", 1, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(se3_qs_rett_b_(ESG1_elev_punSez_sup(vit(0)), 0)))
            End If
            '
            sf3_CercaMatrice(testo, 1, "LarghezzaMuroInferiore", 1, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(se3_qs_rett_b_(ESG1_elev_punSez_inf(vit(0)), 0)))
            End If
            '------------------------
            ' sostituisce le matrici cp1 con il valore corrispondente
            sf3_CercaMatrice(testo, 1, "cp1_cx", 4, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp1_cx(vit(0), vit(1), vit(2), vit(3))))
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp1_cy", 4, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp1_cy(vit(0), vit(1), vit(2), vit(3))))
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp1_cz", 4, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp1_cz(vit(0), vit(1), vit(2), vit(3))))
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp1_fx", 4, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp1_fx(vit(0), vit(1), vit(2), vit(3))))
            End If

            sf3_CercaMatrice(testo, 1, "cp1_fy", 4, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp1_fy(vit(0), vit(1), vit(2), vit(3))))
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp1_fz", 4, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp1_fz(vit(0), vit(1), vit(2), vit(3))))
            End If
            ' -------------------------------------------------------------------
            sf3_CercaMatrice(testo, 1, "cp2_cx", 2, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp2_cx(vit(0), vit(1))))
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp2_cy", 2, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp2_cy(vit(0), vit(1))))
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp2_cz", 2, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp2_cz(vit(0), vit(1))))
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp2_fx", 2, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp2_fx(vit(0), vit(1))))
            End If

            sf3_CercaMatrice(testo, 1, "cp2_fy", 2, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp2_fy(vit(0), vit(1))))
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp2_fz", 2, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, Str(cp2_fz(vit(0), vit(1))))
            End If
            '  --------------------------------------------------------------------------------
            ' Gestione delle funzioni che ritornano un valore, essendo probabile il loop
            ' ne fa una funzione a parte
            sf3_CercaMatrice(testo, 1, "cp3_fx_", 4, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                ' si e' trovata la funzione cp3_fx_('1', '3', '2', '1')
                sf3_funzione(Mid(testo, puninizio, punfine - puninizio + 1), nit, vit, ritorno)
                If ritorno = 0 Then Exit Sub
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, sf2_funzioneReturn)
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp4_fx_", 4, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                ' si e' trovata la funzione cp4_fx_('1', '3', '2', '1')
                sf3_funzione(Mid(testo, puninizio, punfine - puninizio + 1), nit, vit, ritorno)
                If ritorno = 0 Then Exit Sub
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, sf2_funzioneReturn)
            End If
            '
            sf3_CercaMatrice(testo, 1, "cp4_fz_", 4, nit, vit, co2, trovatomat, puninizio, punfine, ritorno)
            If ritorno = 0 Then Exit Sub
            If co2 = 1 Then
                ' si e' trovata la funzione cp4_fz_('1', '3', '2', '1')
                sf3_funzione(Mid(testo, puninizio, punfine - puninizio + 1), nit, vit, ritorno)
                If ritorno = 0 Then Exit Sub
                sf3_SostituisciTestoDaIndici(testo, puninizio, punfine, sf2_funzioneReturn)
            End If
        Loop
        ' Fine della sostituzione delle funzioni annidate
    End Sub
    ' sf3_SeparVarCarCompatibile_(car)
    ' Indica se il carattere car e' di separazione della variabile
    Public Function sf3_SeparVarCarCompatibile_(car As String) As Integer
        ' Returns 0 for ASCII digits and letters and 1 for any other character. Asc fails on an
        ' empty string, so callers must pass exactly one character.
        Dim codasc As Integer
        codasc = Asc(car)
        ' verifico che non sia un numero
        If codasc >= 48 And codasc <= 57 Then Return (0)
        ' verifico che non sia una lettera maiuscola
        If codasc >= 65 And codasc <= 90 Then Return (0)
        ' verifico che non sia una lettera minuscola
        If codasc >= 97 And codasc <= 122 Then Return (0)
        ' tutti gli altri caratteri sono di separazione
        Return (1)
    End Function
    ' sf3_risolvifunzione
    ' Funzione che esegue una funzione matematica su un numero contenuto in una stringa
    ' delimitato da parentesi tonde
    '
    Public Sub sf3_risolvifunzione(testo As String, ByRef PunCar As Integer, ByRef valore As Double, ByRef ritorno As Integer)
        ' PunCar is the position of "(" in testo, and the 8, 9 or 10 characters right before it
        ' are compared with the function names. On a match, valore becomes the function result and
        ' PunCar moves to the first character of the name. Otherwise both stay unchanged and the
        ' group only groups.
        Dim len As Integer
        ritorno = 1
        ' PunCar must exceed the name length so the whole name fits before "(". In "math.sin(" the
        ' "(" is at 9.
        If PunCar > 8 Then
            len = 8
            ' The trigonometric functions take and return radians, as Math.Sin and the others do.
            If Mid(testo, PunCar - len, len) = "math.sin" Then
                valore = Math.Sin(valore)
                PunCar = PunCar - len
                Exit Sub
            ElseIf Mid(testo, PunCar - len, len) = "math.cos" Then
                valore = Math.Cos(valore)
                PunCar = PunCar - len
                Exit Sub
            ElseIf Mid(testo, PunCar - len, len) = "math.tan" Then
                valore = Math.Tan(valore)
                PunCar = PunCar - len
                Exit Sub
            ElseIf Mid(testo, PunCar - len, len) = "math.abs" Then
                valore = Math.Abs(valore)
                PunCar = PunCar - len
                Exit Sub
            End If
        End If
        If PunCar > 9 Then
            len = 9
            If Mid(testo, PunCar - len, len) = "math.asin" Then
                valore = Math.Asin(valore)
                PunCar = PunCar - len
                Exit Sub
            ElseIf Mid(testo, PunCar - len, len) = "math.acos" Then
                valore = Math.Acos(valore)
                PunCar = PunCar - len
                Exit Sub
            ElseIf Mid(testo, PunCar - len, len) = "math.atan" Then
                valore = Math.Atan(valore)
                PunCar = PunCar - len
                Exit Sub
            ElseIf Mid(testo, PunCar - len, len) = "math.sqrt" Then
                valore = Math.Sqrt(valore)
                PunCar = PunCar - len
                Exit Sub
            End If
        End If
        If PunCar > 10 Then
            len = 10
            ' Math.Round without digits rounds halves to even: 2.5 gives 2 and 3.5 gives 4.
            If Mid(testo, PunCar - len, len) = "math.round" Then
                valore = Math.Round(valore)
                PunCar = PunCar - len
                Exit Sub
            End If
        End If
    End Sub
    '  
    '    sf3_valutaEsprNumerisecchi_(testo,ritorno)
    '    Restituisce il risultato della valutazione di un'espressione di soli numeri
    '    senza parentesi, con i segni matematici +-/* ad esempio 1/2-3*2
    Public Function sf3_valutaEsprNumerisecchi_(testo As String, ByRef ritorno As Integer) As Double
        Dim pun As Integer ' puntatore generico
        Dim ini As Integer ' puntatore generico
        Dim lung As Integer
        Dim npunti As Integer = 0 ' numero di operatori trovati nel testo
        ' Ogni operatore trovato indica un diverso valore collegato in valore(punop)
        ' operatore (punop) e valore(punop) verso il successivo
        Dim opesuc() As Integer ' indica l'operazione da fare con il valore successivo
        ' o=opesuc(pun) indica l'operatore che va fatto tra il valore attuale e il successivo
        ' o=1 * moltiplicazione
        ' o=2 / divisione
        ' o=0 + somma 
        Dim valpuntini() As Integer ' contiene i punti iniziali della stringa fra i due operatori
        Dim valore() As Double ' contiene il valore trovato in corispondenza di punop
        Dim testsenzaparentesi As String
        ReDim valore(20), valpuntini(20), opesuc(20)
        ritorno = 1
        testsenzaparentesi = Trim(LCase(testo))
        ' Folding "+-" and "--" first lets every subtraction become the addition of a negative
        ' value, which is why the second pass below only adds.
        Call sostituisci_stringa(testsenzaparentesi, "+-", "-", 0, 0, 0)
        Call sostituisci_stringa(testsenzaparentesi, "--", "+", 0, 0, 0)
        If testsenzaparentesi = "" Then
            ' ingnora testi vuoti
            Return 0
        End If
        ' A leading "+" puts an operator before every number, so the first value gets its position
        ' in valpuntini like the others.
        If Left(testsenzaparentesi, 1) <> "+" And Left(testsenzaparentesi, 1) <> "-" Then
            testsenzaparentesi = "+" & testsenzaparentesi
        End If
        For pun = 1 To Len(testsenzaparentesi)
            If Mid(testsenzaparentesi, pun, 1) = "*" Or Mid(testsenzaparentesi, pun, 1) = "/" Or Mid(testsenzaparentesi, pun, 1) = "+" Or Mid(testsenzaparentesi, pun, 1) = "-" Then
                If pun = 1 OrElse Mid(testsenzaparentesi, pun - 1, 1) <> "e" Then
                    ' l'operatore non e' la parte di un esponenziale come 1.430e-03
                    If npunti <= 1 OrElse valpuntini(npunti - 1) <> pun - 1 Then
                        ' esclude il secondo di due operatori consecutivi
                        agg_indice(npunti, 20, "numero massimo di operatori ( " & testsenzaparentesi & " )", ritorno, 1)
                        ' dimensionamento massimo raggiunto
                        If ritorno = 0 Then Return 0
                        valpuntini(npunti - 1) = pun
                    End If
                End If
            End If
        Next pun
        ' This sentinel sits one past the end of the text, so the last value's length is computed
        ' like the rest.
        valpuntini(npunti) = Len(testsenzaparentesi) + 1
        ' Values are the texts between consecutive operator positions, each signed by its own
        ' operator, and opesuc(pun) holds the operator after value pun. Worked: "1/2-3*2" becomes
        ' "+1/2-3*2", with operators at 1, 3, 5 and 7 and values 1, 2, -3 and 2. Then 1/2 = 0.5,
        ' -3*2 = -6, and 0.5 + -6 = -5.5.
        For pun = 0 To npunti - 1
            ini = valpuntini(pun) + 1
            lung = valpuntini(pun + 1) - valpuntini(pun) - 1
            If Mid(testsenzaparentesi, valpuntini(pun), 1) = "-" Then
                ' Val reads only "." as a decimal point and stops at the first character it cannot
                ' read. A segment with no number in it counts as 0.
                valore(pun) = -1 * Val(Mid(testsenzaparentesi, ini, lung))
            Else
                valore(pun) = Val(Mid(testsenzaparentesi, ini, lung))
            End If
            If pun < npunti - 1 Then
                If Mid(testsenzaparentesi, valpuntini(pun + 1), 1) = "+" Then
                    ' la somma e' l'ultima delle operazioni e non fa nascere priorita'
                    opesuc(pun) = 0
                ElseIf Mid(testsenzaparentesi, valpuntini(pun + 1), 1) = "-" Then
                    ' la sottrazione e' l'ultima delle operazioni e non fa nascere priorita'
                    opesuc(pun) = 0
                ElseIf Mid(testsenzaparentesi, valpuntini(pun + 1), 1) = "*" Then
                    ' priorita' della moltiplicazione su somma e sottrazione
                    opesuc(pun) = 1
                ElseIf Mid(testsenzaparentesi, valpuntini(pun + 1), 1) = "/" Then
                    ' idem sopra
                    opesuc(pun) = 2
                End If
            End If
        Next pun
        ' Ha decodificato le operazioni che uniscono i valori
        ' Ora esegue le operazioni a priorita'
        ' 1 = moltiplicazione
        ' 2 = divisione
        pun = 0
        ' Products and quotients are folded left to right before any addition, which gives * and /
        ' their priority. pun only advances when nothing is folded, because the folded value may
        ' meet another * or /.
        Do While pun < npunti - 1
            If opesuc(pun) = 1 Then
                ' se trova una moltiplicazione fa il prodotto dei valori
                valore(pun) *= valore(pun + 1)
                ' elimina il valore piu' recente facendo scalare tutti gli altri
                Call sf3_eliminavalore(pun + 1, npunti, opesuc, valore)
            ElseIf opesuc(pun) = 2 Then
                ' se trova una divisione fa un rapporto tra valori
                valore(pun) /= valore(pun + 1)
                ' The quotient above is a Double division, so a zero divisor gives Infinity or
                ' NaN, not an error.
                Call sf3_eliminavalore(pun + 1, npunti, opesuc, valore)
            Else
                pun = pun + 1
            End If
        Loop
        ' Ora dovrebbe aver risolto tutte le moltiplicazioni e divisioni
        ' ora iniziano le somme e sottrazione
        pun = 0
        ' Only additions remain here, since the signs were moved into the values.
        Do While pun < npunti - 1
            If opesuc(pun) = 0 Then
                ' se trova una somma fa la somma dei valori
                valore(pun) += valore(pun + 1)
                ' elimina il valore piu' recente facendo scalare tutti gli altri
                Call sf3_eliminavalore(pun + 1, npunti, opesuc, valore)
            Else
                pun = pun + 1
            End If
        Loop
        ' After both passes exactly one value must remain. Any other count is reported and 0 is
        ' returned.
        If npunti <> 1 Then
            ' qualcosa non ha funzionato e non c'e' piu' un valore unico risultato
            ritorno = 0
            MsgBox("Errore:" & Chr(13) & testsenzaparentesi, MsgBoxStyle.Exclamation, "valuta espressione di soli numeri")
            Return 0
        End If
        Return valore(0)
    End Function
    '
    ' sf3_eliminavalore(punval,nroval,opesuc,valore)
    '   Elimina il valore di indice punval
    '   gli altri si scalano di uno in avanti
    Public Sub sf3_eliminavalore(punval As Integer, ByRef nroval As Integer, opesuc() As Integer, valore As Double())
        ' Removes entry punval by shifting later values and operators down. The removed value's
        ' outgoing operator first moves to the previous entry, so the chain stays linked. Worked:
        ' values 2, 3, 4 with operators *, + become 6, 4 with operator + after 2*3 at slot 0, and
        ' nroval goes from 3 to 2. With nroval 1 nothing changes.
        Dim pun As Integer ' puntatore generico
        If nroval > 1 Then
            ' copio l'operatore del valore eliminato sul precedente
            opesuc(punval - 1) = opesuc(punval)
            For pun = punval To nroval - 2
                opesuc(pun) = opesuc(pun + 1)
                valore(pun) = valore(pun + 1)
            Next pun
            nroval = nroval - 1
        End If
    End Sub
    '
    '  sf3_punvar_(nomvar)
    '    restituisce il puntatore alla var globale sf2_var_nome
    Public Function sf3_punvar_(nomvar As String) As Integer
        ' Uses an exact, case-sensitive match and returns -1 when the name is absent. Names are
        ' stored lowercase without spaces, so callers normalize first, as sf3_OrdinaVariabile_
        ' does.
        Dim punvar As Integer
        For punvar = 0 To sf2_var_numero - 1
            If sf2_var_nome(punvar) = nomvar Then
                Return punvar
            End If
        Next punvar
        Return -1
    End Function
    ' sf3_OrdinaVariabile_(testo,ritorno)
    '     abbassa le lettere e toglie i blank
    Public Sub sf3_OrdinaVariabile_(ByRef testo As String, Optional ByRef ritorno As Integer = 1)
        ritorno = 1
        ' All spaces are removed, not only the outer ones: "my var" becomes "myvar".
        testo = LCase(Trim(testo))
        Call sostituisci_stringa(testo, " ", "", 0, 0, 0)
        Exit Sub
    End Sub
    ' sf3_DimVariabiledatesto(testo,ritorno)
    '       Qui mette il nome della variabile, chiama la sf3_OrdinaVariabile_ e ne verifica la presenza
    Public Sub sf3_DimVariabiledatesto(testo As String, ByRef ritorno As Integer)
        ' Declares each comma-separated name, starting at 0. A name that is already declared stops
        ' the run with an error.
        Dim tip As String
        Dim var As String
        Dim cod As Integer
        Dim varordinato As String
        ritorno = 1
        var = LCase(Trim(testo))
        tip = Valore_(var, " ")
        If tip = "const" Then
            cod = 1
        ElseIf tip = "dim" Then
            cod = 0
        Else
            MsgBox("Errore in dimensionamento variabile:" & Chr(13) & testo, MsgBoxStyle.Exclamation, SF1TITOLO)
            ritorno = 0
            Exit Sub
        End If
        ' a questo punto si trova uno o piu variabili sepratate da virgole
        varordinato = Valore_(var, ",")
        Do While varordinato <> ""
            Call sf3_OrdinaVariabile_(varordinato)
            If sf3_punvar_(varordinato) <> -1 Then
                MsgBox("Si e' tentato di dimesionare una variabile gia' esistente.", MsgBoxStyle.Exclamation, SF1TITOLO)
                ritorno = 0
                Exit Sub
            End If
            agg_indice(sf2_var_numero, SF1002, "numero di variabili utente", ritorno, 1)
            ' dimensionamento massimo raggiunto
            If ritorno = 0 Then Exit Sub
            ' cod 1 marks const names as read-only for sf3_assegnazionevariabile.
            sf2_var_lettur(sf2_var_numero - 1) = cod
            sf2_var_nome(sf2_var_numero - 1) = varordinato
            sf2_var_valore(sf2_var_numero - 1) = 0
            varordinato = Valore_(var, ",")
        Loop
    End Sub
End Module
