' Reads the structure file struttur.str from a working folder and returns, through caller-supplied
' arrays, one kind of data chosen by tags in oggetto: node, member or shell names, member section
' info, load-condition descriptions, or element loads as pipe-delimited strings. LeggiStrParziale
' walks the file section by section and skips sections that were not requested by their line
' counts. For loads it combines struttur.str records with car_aste and three .tmp files read by
' the helper routines. Load collection expects nomEle to already hold nroEle element names on
' entry, because only loads on those elements are kept. The three .tmp readers append to strEle by
' advancing the shared nroEle counter, and errors close the reader and set ritorno to 0.
Imports System.IO
Imports VarBan

Friend Module LeggiElemStr_cond
    Const TITOLOLOC As String = "LETTURA DATI STR"

    'CARICHI ASTE,CARICHI SOLAI,CARICHI LINEARI E VARIABILI,CARICHI SU AREE
    Sub LeggiStrParziale(ByVal dLav As String,
                         ByRef nroEle As Int32,
                         ByVal nomEle() As Int32,
                         ByVal strEle() As String,
                         ByVal oggetto As String,
                         ByRef ritorno As Integer)
        ' oggetto selects the output by substring tags. (NODI), (ASTE_...), (GUSCI) and
        ' (CONDIZIONI) each return right after their own section, so only the first matching one
        ' in file order takes effect, while (CARICHIASTE) reads on to the end. nroEle returns the
        ' number of filled entries, -1 on overflow and 0 on other errors, and ritorno is 1 on
        ' success and 0 on failure.
        Dim i As Int32, ii As Int32, j As Int32, CondizLoc As Int32
        Dim IK1 As Int32, ik2 As Int32, isez As Int32, troveccasta As Int32, nEle As Int32
        Dim linPia As String, linTmp As String

        Dim nf As StreamReader

        Dim nomeAsta As Int32, ncondizLoc As Int32
        Dim tipo As String, val1 As Double, val2 As Double, dist1 As Double, dist2 As Double, direz As Int32, rif As Int32
        Dim carAsta As String = ""
        ritorno = 1
        ' With (CARICHIASTE) the incoming nroEle is kept, because it is the number of names in
        ' nomEle that loads are matched against; it is saved in nEle further down.
        If InStr(1, oggetto, "(CARICHIASTE)") = 0 Then nroEle = 0
        Try
            nf = New StreamReader(dLav & "\struttur.str")
            'rel 4.01
            linTmp = nf.ReadLine
            ' The first line must contain "release" in any letter case, and files without it are
            ' rejected before any section is parsed.
            If InStr(LCase(linTmp), "release") = 0 Then
                ritorno = 0
                nroEle = 0
                nf.Close()
                MsgBox("Rilevata release precedente alla 4.01 :" & vbCr &
                        "occorre aprire e risalvare la struttura dall'AMBIENTE GRAFICO (DOL3D).", vbExclamation, TITOLOLOC)
                Exit Sub
            End If
            ' Every section starts with a count line; repeated Valore_ calls on one line are used
            ' to read its fields in order.
            linTmp = nf.ReadLine
            i = VarieBanali.Valore_(linTmp, " ")
            servizioSaltaRighe(nf, i) 'titolo

            'nodi
            j = InStr(1, oggetto, "(NODI)")
            linTmp = nf.ReadLine
            i = VarieBanali.Valore_(linTmp, " ")
            ' Each node takes two lines, so skipping needs 2*i reads.
            If j = 0 Then 'salta nodi
                servizioSaltaRighe(nf, 2 * i)
            Else
                For ii = 0 To i - 1
                    linTmp = nf.ReadLine
                    IK1 = VarieBanali.Valore_(linTmp, " ")
                    ik2 = VarieBanali.Valore_(linTmp, " ")
                    CondizLoc = VarieBanali.Valore_(linTmp, " ")
                    linTmp = nf.ReadLine
                    IK1 = VarieBanali.Valore_(linTmp, " ")
                    ik2 = VarieBanali.Valore_(linTmp, " ")
                    ' Only the first field of the second node line is kept as the node name, and a
                    ' name of 0 or less is ignored. The test comes before the increment, so at
                    ' most UBound(nomEle) names are stored.
                    If IK1 > 0 Then
                        If nroEle >= UBound(nomEle) Then GoTo uscitaE 'si sono dimensionate le fibre
                        nroEle += 1
                        nomEle(nroEle - 1) = IK1  ' conserva il nome del nodo
                    End If
                Next ii
                GoTo avantiLetC
            End If

            'aste
            j = InStr(1, oggetto, "(ASTE_NUMERO)")
            Dim K1 = InStr(1, oggetto, "(ASTE_NOMI)")
            Dim K2 = InStr(1, oggetto, "(ASTE_INFO)")

            linTmp = nf.ReadLine
            i = VarieBanali.Valore_(linTmp, " ")
            ' (ASTE_NUMERO) alone only counts positive-named members in nroEle; (ASTE_NOMI) fills
            ' nomEle and (ASTE_INFO) fills strEle with name and section.
            If j = 0 And K1 = 0 And K2 = 0 Then 'salta aste
                servizioSaltaRighe(nf, 2 * i)
            Else
                For ii = 0 To i - 1
                    linTmp = nf.ReadLine
                    linTmp = nf.ReadLine
                    IK1 = VarieBanali.Valore_(linTmp, " ")
                    isez = VarieBanali.Valore_(linTmp, " ")
                    ' The counter advances before the bound test, so with names or info at most
                    ' UBound entries are written. Example: with UBound 9, the tenth member makes
                    ' nroEle 10, which is greater than 9, and the call ends with overflow.
                    If IK1 > 0 Then
                        nroEle += 1
                        If K1 > 0 Then
                            If nroEle > UBound(nomEle) Then GoTo uscitaE 'si sono dimensionate le fibre
                            nomEle(nroEle - 1) = IK1  ' conserva il nome dell'asta
                        End If
                        If K2 > 0 Then
                            If nroEle > UBound(strEle) Then GoTo uscitaE 'si sono dimensionate le fibre
                            strEle(nroEle - 1) = "|nome=" & IK1 & "|sezione=" & isez & "|"
                        End If

                    End If
                Next ii
                GoTo avantiLetC
            End If

            'gusci
            j = InStr(1, oggetto, "(GUSCI)")
            linTmp = nf.ReadLine
            i = VarieBanali.Valore_(linTmp, " ")
            If j = 0 Then 'salta gusci
                servizioSaltaRighe(nf, 2 * i)
            Else
                ' Shells also use two lines each, and the second field of the second line
                ' overwrites the first to become the shell name.
                For ii = 0 To i - 1
                    linTmp = nf.ReadLine
                    linTmp = nf.ReadLine
                    IK1 = VarieBanali.Valore_(linTmp, " ")
                    IK1 = VarieBanali.Valore_(linTmp, " ")
                    If IK1 > 0 Then
                        If nroEle >= UBound(nomEle) Then GoTo uscitaE 'si sono dimensionate le fibre
                        nroEle += 1
                        nomEle(nroEle - 1) = IK1  ' conserva il nome del guscio
                    End If
                Next ii
                GoTo avantiLetC
            End If

            'titoli
            linTmp = nf.ReadLine
            i = VarieBanali.Valore_(linTmp, " ")
            servizioSaltaRighe(nf, i)

            'carichi asta
            j = InStr(1, oggetto, "(CARICHIASTE)")
            linTmp = nf.ReadLine
            i = VarieBanali.Valore_(linTmp, " ")
            If j = 0 Then 'salta carAsta
                servizioSaltaRighe(nf, i)
            Else
                ' nEle freezes the incoming name count for matching, and nroEle restarts at 0
                ' because strEle is refilled from index 0 with load strings.
                nEle = nroEle
                nroEle = 0
                ' The outer limit i - 1 is evaluated once when the For starts, so reusing i as the
                ' inner counter does not change how many load lines are read.
                For ii = 0 To i - 1
                    ' Each member load line holds the member name, a zero-based record index into
                    ' car_aste, the load condition and a fourth field.
                    linTmp = nf.ReadLine
                    IK1 = VarieBanali.Valore_(linTmp, " ")
                    ik2 = VarieBanali.Valore_(linTmp, " ")
                    CondizLoc = VarieBanali.Valore_(linTmp, " ")
                    isez = VarieBanali.Valore_(linTmp, " ")
                    For i = 0 To nEle - 1
                        ' Loads on members not among the first nEle names are dropped. A matched
                        ' load reopens and scans car_aste, and a missing record fails the whole
                        ' call.
                        If nomEle(i) = IK1 Then
                            servizioLeggiCarAste(dLav, ik2, carAsta, nomeAsta, ncondizLoc, val1, val2, dist1, dist2, ritorno)
                            If ritorno = 0 Then GoTo uscitaErr 'manca carico su asta
                            If nroEle >= UBound(nomEle) Then GoTo uscitaE 'si sono dimensionate le fibre
                            ' AR and LV loads are not written here; area and linear-variable loads
                            ' are added later from CarAree.tmp and CarLinAs.tmp.
                            If carAsta <> "AR" And carAsta <> "LV" Then
                                ' nomeAsta and ncondizLoc here carry the car_aste direction and
                                ' reference, which become DIR and RIF; CONDIZ comes from this
                                ' line's CondizLoc.
                                strEle(nroEle) = servizioStringaDaCarAsta_(IK1, carAsta, nomeAsta, ncondizLoc, val1, val2, dist1, dist2, CondizLoc)
                                nroEle += 1
                            End If
                            Exit For
                        End If
                    Next i
                Next ii
            End If

            'nodi caricati
            linTmp = nf.ReadLine
            i = VarieBanali.Valore_(linTmp, " ")
            servizioSaltaRighe(nf, i)


            'condizioni
            j = InStr(1, oggetto, "(CONDIZIONI)")
            linTmp = nf.ReadLine
            i = VarieBanali.Valore_(linTmp, " ")
            If j = 0 Then 'salta condizioni
                servizioSaltaRighe(nf, 2 * i)
            Else
                nroEle = i
                If i > UBound(nomEle) Then GoTo uscitaE 'si sono dimensionate le fibre
                For ii = 0 To i - 1
                    linTmp = nf.ReadLine
                    linPia = nf.ReadLine
                    ' Example: a description line "  PERM  " and a line "1 4" give
                    ' "descrizione=PERM|moltiplicatore=1|numerocarici=4|".
                    strEle(ii) = "descrizione=" & Trim(linTmp) & "|" &
                                  "moltiplicatore=" & VarieBanali.Valore_(linPia, " ") & "|" &
                                  "numerocarici=" & VarieBanali.Valore_(linPia, " ") & "|"
                Next ii
                GoTo avantiLetC
            End If

            'carichi nodali
            j = InStr(1, oggetto, "(CARICHIASTE)")
            linTmp = nf.ReadLine
            i = VarieBanali.Valore_(linTmp, " ")
            If j = 0 Then 'salta carico nodale
                servizioSaltaRighe(nf, i)
            Else
                For ii = 0 To i - 1
                    linTmp = nf.ReadLine
                    IK1 = VarieBanali.Valore_(linTmp, " ")
                    CondizLoc = VarieBanali.Valore_(linTmp, " ")
                    ' The value is kept as Double, fractional part included.
                    val1 = VarieBanali.Valore_(linTmp, " ")
                    For i = 0 To nEle - 1
                        If nomEle(i) = IK1 Then
                            If nroEle >= UBound(nomEle) Then GoTo uscitaE 'si sono dimensionate le fibre
                            strEle(nroEle) = servizioStringaDaCarAsta_(IK1, "FD", 3, 1, -val1, 0, 0, 0, CondizLoc)
                            nroEle += 1
                            Exit For
                        End If
                    Next i

                Next ii
            End If
            '
            'carichi asta,area,linVar,Solai
            '
            j = InStr(1, oggetto, "(CARICHIASTE)")
            ' The three readers run only for (CARICHIASTE). Each one appends after the entries
            ' already in strEle and matches against the first nEle names, and the first one that
            ' fails stops the rest.
            If j > 0 Then
                servizioLeggiCarLinVar(dLav, nEle, strEle, nroEle, nomEle, ritorno)
                If ritorno = 0 Then GoTo uscitaErr  'manca file carico lineare variabile
                servizioLeggiCarSuArea(dLav, nEle, strEle, nroEle, nomEle, ritorno)
                If ritorno = 0 Then GoTo uscitaErr  'manca file carichi aree
                servizioLeggiCarSolai(dLav, nEle, strEle, nroEle, nomEle, ritorno)
                If ritorno = 0 Then GoTo uscitaErr  'manca file carico solai

            End If
' Normal exit for each section that returns early and for the full load path.
avantiLetC:
            nf.Close()
            Exit Sub
' Setting nroEle to -1 tells overflow apart from other failures, which return 0.
uscitaE: 'errore dimensionamento 
            nf.Close()
            nroEle = -1
            ritorno = 0
            MsgBox("Superato il dimensionamento massimo nella lettura degli elementi 3D.", vbExclamation, TITOLOLOC)
            Exit Sub
' Failures reported by helpers end here without another message from this routine.
uscitaErr:
            nf.Close()
            nroEle = 0
            ritorno = 0
        Catch ex As Exception
            ' nf is Nothing if opening the file itself failed.
            If nf IsNot Nothing Then nf.Close()
            ritorno = 0
            nroEle = 0
            MsgBox("nomef file : " + dLav & "\struttur.str" & vbCr &
                    "Try: " + ex.Message,
                    MsgBoxStyle.Information, "ERRORE IN LETTURA FILE")
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Reads CarSolai.tmp: a count, then two-line records. The first line holds the condition; on
    ''' the second, the second field is the element name and the third and fourth are value and
    ''' distance. Each match becomes an FT string with direction 3, reference 1, the value in VAL1
    ''' and the distance in VAL2.
    ''' </summary>
    Private Sub servizioLeggiCarSolai(ByVal dlav As String, ByVal numAst As Int32, ByVal strele() As String, ByRef NroEle As Int32, ByVal NomEle() As Int32, ByRef ritorno As Integer)
        'carico solai
        Dim ai As Int32, j As Int32, i As Int32, r1 As Int32, Nst As Int32, CondLoc As Int32
        Dim pval1 As Double, pdist1 As Double
        Dim nf As StreamReader, linTmp As String
        ritorno = 1
        Try
            nf = New StreamReader(dlav & "\CarSolai.tmp")
            linTmp = nf.ReadLine
            ' nst and Nst are the same variable, because VB names are case-insensitive.
            nst = VarieBanali.Valore_(linTmp, " ")
            For j = 0 To nst - 1
                linTmp = nf.ReadLine
                CondLoc = VarieBanali.Valore_(linTmp, " ")
                linTmp = nf.ReadLine
                r1 = VarieBanali.Valore_(linTmp, " ")
                ai = VarieBanali.Valore_(linTmp, " ")
                pval1 = VarieBanali.Valore_(linTmp, " ")
                pdist1 = VarieBanali.Valore_(linTmp, " ")
                For i = 0 To numAst - 1
                    If ai = NomEle(i) Then
                        'metti valori
                        If VarieBanali.incrIndice_(NroEle, UBound(NomEle), "numero elementi 3D (1)", 1, False) = False Then
                            GoTo uscitaErr
                        End If
                        strele(NroEle - 1) = servizioStringaDaCarAsta_(NomEle(i), "FT", 3, 1, pval1, pdist1, 0, 0, CondLoc)
                        Exit For
                    End If
                Next i
            Next j

            nf.Close()
            Exit Sub
uscitaErr:
            nf.Close()
            ritorno = 0
        Catch ex As Exception
            If nf IsNot Nothing Then nf.Close()
            ritorno = 0
            MsgBox("nomef file : " + dlav & "\CarSolai.tmp" & vbCr &
                    "Try: " + ex.Message,
                    MsgBoxStyle.Information, "ERRORE IN LETTURA FILE")
        End Try

    End Sub
    ''' <summary>
    ''' Reads CarAree.tmp in two-line records: the first gives a pointer and the element name, the
    ''' second gives direction, reference and value. Each match becomes an FD string whose CONDIZ
    ''' field is that pointer.
    ''' </summary>
    Private Sub servizioLeggiCarSuArea(ByVal dlav As String, ByVal numAst As Int32, ByVal strele() As String, ByRef nroEle As Int32, ByVal nomEle() As Int32, ByRef ritorno As Integer)
        Dim ElePtr As Int32, ai As Int32, r1 As Int32, r2 As Int32, Nst As Int32
        Dim pval1 As Double, j As Int32, i As Int32, CondLoc As Int32
        Dim linTmp As String
        Dim nf As StreamReader
        ritorno = 1
        Try
            nf = New StreamReader(dlav & "\CarAree.tmp")
            linTmp = nf.ReadLine
            nst = VarieBanali.Valore_(linTmp, " ")
            For j = 0 To nst - 1
                linTmp = nf.ReadLine
                ElePtr = VarieBanali.Valore_(linTmp, " ")
                ai = VarieBanali.Valore_(linTmp, " ")
                linTmp = nf.ReadLine
                r1 = VarieBanali.Valore_(linTmp, " ")
                r2 = VarieBanali.Valore_(linTmp, " ")
                pval1 = VarieBanali.Valore_(linTmp, " ")
                For i = 0 To numAst - 1
                    If ai = nomEle(i) Then
                        'metti valori
                        If VarieBanali.incrIndice_(nroele, UBound(NomEle), "numero elementi 3D (2)", 1, False) = 0 Then
                            GoTo uscitaErr
                        End If
                        strele(nroEle - 1) = servizioStringaDaCarAsta_(NomEle(i), "FD", r1, r2, pval1, 0, 0, 0, ElePtr)
                        Exit For
                    End If
                Next i
            Next j

            nf.Close()
            Exit Sub
uscitaErr:
            nf.Close()
            ritorno = 0
        Catch ex As Exception
            If nf IsNot Nothing Then nf.Close()
            ritorno = 0
            MsgBox("nomef file : " + dlav & "\CarAree.tmp" & vbCr &
                    "Try: " + ex.Message,
                    MsgBoxStyle.Information, "ERRORE IN LETTURA FILE")
        End Try
    End Sub
    ''' <summary>
    ''' Reads CarLinAs.tmp in three-line records. The first line gives a name, later overwritten,
    ''' and the condition; the second gives the element name and the start and end values passed as
    ''' DIR and RIF; the third gives four numbers mapped to VAL1, VAL2, DIST1 and DIST2 of an FT
    ''' string.
    ''' </summary>
    Private Sub servizioLeggiCarLinVar(ByVal dLav As String, ByVal numAst As Int32, ByVal strele() As String, ByRef nroEle As Int32, ByVal nomEle() As Int32, ByRef ritorno As Integer)
        Dim ik1 As Int32, Nst As Int32, i As Int32, CondLoc As Int32
        Dim Naste As Int32, pini As Int32, pfin As Int32, di1 As Double, di2 As Double, dd1 As Double, dd2 As Double, j As Int32
        Dim linTmp As String
        Dim nf As StreamReader
        ritorno = 1
        Try
            nf = New StreamReader(dLav & "\CarLinAs.tmp")
            linTmp = nf.ReadLine
            nst = VarieBanali.Valore_(linTmp, " ")
            For j = 0 To nst - 1
                linTmp = nf.ReadLine
                Naste = VarieBanali.Valore_(linTmp, " ")
                CondLoc = VarieBanali.Valore_(linTmp, " ")
                linTmp = nf.ReadLine
                Naste = VarieBanali.Valore_(linTmp, " ")
                pini = VarieBanali.Valore_(linTmp, " ")
                pfin = VarieBanali.Valore_(linTmp, " ")
                linTmp = nf.ReadLine
                di1 = VarieBanali.Valore_(linTmp, " ")
                di2 = VarieBanali.Valore_(linTmp, " ")
                dd1 = VarieBanali.Valore_(linTmp, " ")
                dd2 = VarieBanali.Valore_(linTmp, " ")
                For i = 0 To numAst - 1
                    If NAste = NomEle(i) Then
                        'metti valori
                        If VarieBanali.incrIndice_(nroele, UBound(NomEle), "numero elementi 3D (3)", 1, False) = 0 Then
                            GoTo uscitaErr
                        End If
                        strele(nroEle - 1) = servizioStringaDaCarAsta_(NomEle(i), "FT", pini, pfin, di1, di2, dd1, dd2, CondLoc)
                        Exit For
                    End If
                Next i
            Next j
            nf.Close()
            Exit Sub

uscitaErr:
            nf.Close()
            ritorno = 0
        Catch ex As Exception
            If nf IsNot Nothing Then nf.Close()
            ritorno = 0
            MsgBox("nomef file : " + dLav & "\CarLinAs.tmp" & vbCr &
                       "Try: " + ex.Message,
                       MsgBoxStyle.Information, "ERRORE IN LETTURA FILE")
        End Try

    End Sub
    ''' <summary>
    ''' Discards nRig lines, and a count of zero or less reads nothing. StreamReader.ReadLine
    ''' returns Nothing at end of file instead of throwing, so a short file is not detected here.
    ''' </summary>
    Private Sub servizioSaltaRighe(ByVal pf1 As IO.StreamReader, ByVal nRig As Int32)
        Dim ii As Int32
        For ii = 0 To nRig - 1
            pf1.ReadLine()
        Next ii
    End Sub
    Private Function servizioStringaDaCarAsta_(ByVal asta As Int32,
                                           ByVal tipo As String,
                                           ByVal direz As Int32,
                                           ByVal rif As Int32,
                                           ByVal val1 As Double,
                                           ByVal val2 As Double,
                                           ByVal dist1 As Double,
                                           ByVal dist2 As Double,
                                           ByVal cond As Int32) As String
        ' Str puts a leading space before non-negative numbers and always uses a period as decimal
        ' separator, hence the Trim. Example: (12,"FD",3,1,-2.5,0,0,0,4) gives
        ' NOMASTA=12|CONDIZ=4|TIPO=FD|DIR=3|RIF=1|VAL1=-2.5|VAL2=0|DIST1=0|DIST2=0|.
        Return "NOMASTA=" + Trim(Str(asta)) + "|" +
                "CONDIZ=" + Trim(Str(cond)) + "|" +
                "TIPO=" + tipo + "|" +
                "DIR=" + Trim(Str(direz)) + "|" +
                "RIF=" + Trim(Str(rif)) + "|" +
                "VAL1=" + Trim(Str(val1)) + "|" +
                "VAL2=" + Trim(Str(val2)) + "|" +
                "DIST1=" + Trim(Str(dist1)) + "|" +
                "DIST2=" + Trim(Str(dist2)) + "|"
    End Function
    ''' <summary>
    ''' car_aste starts with a count, followed by records of six lines each. punCar is the
    ''' zero-based record index, and earlier records are skipped six lines at a time.
    ''' </summary>
    Private Sub servizioLeggiCarAste(ByVal dlav As String, ByVal punCar As Int32, ByRef tipo As String, ByRef direz As Int32, ByRef rif As Int32, ByRef val1 As Double, ByRef val2 As Double, ByRef dist1 As Double, ByRef dist2 As Double, ByRef ritorno As Integer)
        'legge solo il carico asta con puntatore punCar e ne restituisce i valori
        ritorno = False
        ' ritorno stays 0 (False converted) until the record is found.
        Dim pf1 As StreamReader, linTmp As String, i As Int32, Ncar As Int32
        Try
            pf1 = New StreamReader(dlav & "\car_aste")
            Using (pf1)
                linTmp = pf1.ReadLine
                Ncar = VarieBanali.Valore_(linTmp, " ")
                For i = 0 To Ncar - 1
                    ' In the found record the first line is ignored, the next three give type,
                    ' direction and reference, the fifth is ignored, and the sixth holds four
                    ' numbers.
                    If i = punCar Then
                        linTmp = pf1.ReadLine
                        linTmp = pf1.ReadLine
                        tipo = VarieBanali.Valore_(linTmp, " ")
                        linTmp = pf1.ReadLine
                        direz = VarieBanali.Valore_(linTmp, " ")
                        linTmp = pf1.ReadLine
                        rif = VarieBanali.Valore_(linTmp, " ")
                        linTmp = pf1.ReadLine
                        linTmp = pf1.ReadLine
                        ' FC and CC records store value, distance, value, distance; other types
                        ' store both values first and then both distances.
                        If tipo = "FC" Or tipo = "CC" Then
                            val1 = VarieBanali.Valore_(linTmp, " ")
                            dist1 = VarieBanali.Valore_(linTmp, " ")
                            val2 = VarieBanali.Valore_(linTmp, " ")
                            dist2 = VarieBanali.Valore_(linTmp, " ")
                        Else
                            val1 = VarieBanali.Valore_(linTmp, " ")
                            val2 = VarieBanali.Valore_(linTmp, " ")
                            dist1 = VarieBanali.Valore_(linTmp, " ")
                            dist2 = VarieBanali.Valore_(linTmp, " ")
                        End If
                        ritorno = 1
                        Exit For
                    End If
                    servizioSaltaRighe(pf1, 6)
                Next i
                pf1.Close()
                ' The record is not found when punCar is negative or not below the count.
                If ritorno = 0 Then MsgBox("Carico asta non trovato.", vbInformation + vbOKOnly, TITOLOLOC)
            End Using
        Catch ex As Exception
            ' An exception leaves ritorno at 0, so the caller aborts.
            MsgBox("Nome file : " + dlav & "\car_aste" & vbCr &
                    "Try: " + ex.Message,
                    MsgBoxStyle.Information, "ERRORE IN LETTURA FILE")
        End Try
    End Sub
End Module
