' Reads steel-section records from a space-separated text catalog and turns a chosen record into
' closed outline contours made of vertices and edge radii. importaProfilo drives the whole path.
' leggiProfilo finds the line whose first two fields, joined, give the requested name and fills a
' datiProfilo. CreaProfilo then picks one of five builders from that name, and the builder writes
' coordinates and per-edge radii into arrays the caller has already allocated. leggiNomiProfili
' scans the same catalog only for names, optionally filtered by family. Both readers stop at the
' end-marker line and signal failure by setting ritorno to 0 and showing a message box.
Imports na101.VarBan

Namespace profili
Module legProf_cond
    ''' <summary>
    ''' CHREM and CHTIT mark lines the readers skip, and CHEND stops reading, so records placed
    ''' after the marker are never seen.
    ''' </summary>
    Private Const CHREM As String = "*"
    Private Const CHTIT As String = "%"
    Private Const CHEND As String = "*END*"
    Public Sub importaProfilo(nomFil As String, nompro As String, ByRef nCont As Integer, _
                              nVert() As Integer, xP(,) As Double, yP(,) As Double, _
                              rp(,) As Double, ByRef ritorno As Integer)
        Dim DatPro As datiProfilo

        DatPro = New datiProfilo()

        ' lettura dati profilo cercandolo sino alla fine del file
        Call leggiProfilo(nomFil, nompro, DatPro, ritorno, 0.1)

        ' When reading fails, nCont and the arrays are left untouched, so callers must test
        ' ritorno before using them.
        If ritorno = 0 Then Exit Sub
        ' CreaProfilo always builds into contour slot 0, so any previous outline there is
        ' overwritten.
        Call CreaProfilo(DatPro, nCont, nVert, xP, yP, rp)

    End Sub
    '*******************************************************
    Public Sub leggiProfilo(nomFil As String, nompro As String, _
                            ByVal DatPro As datiProfilo, _
                            ByRef ritorno As Integer, Optional ByVal moltiplcatorelunghezze As Double = 0.1)
        'lettura dati del profilo nompro nel file nomfile
        'nomFil = nome col path del file
        'nompro=nome del profilo
        'DatPro = classe dati del profilo (dovrà essere istanziata prima
        'esempio:        Dim DatSezione as datiProfilo
        '                DatSezione = new datiprofilo()
        'ritorno=0-> negativo 
        'moltiplcatorelunghezze se 0.1 allora il profilo è in mm;
        'moltiplcatorelunghezze è il dato utilizzato per il passaggio da mm a m

        Dim ChTmp, Chppr, Chval As String
        ' nProVal becomes 1 only after a matching record has been fully parsed, and it alone
        ' decides whether the not-found message appears after the loop.
        Dim nProVal As Integer
        Dim stream As System.IO.StreamReader
        nProVal = 0

        ' ritorno starts as success and is cleared only on not-found or an exception. A CDbl
        ' failure on a malformed field of the matched line therefore also ends as 0 through the
        ' Catch block.
        ritorno = 1
        ' Called before the file is opened, so it runs even when opening fails or no name matches.
        ' The datiProfilo is a reference type passed ByVal, so the caller's own instance is the
        ' one modified.
        Call DatPro.AnnullaCarattProfilo()
        Try
            ' If the constructor throws, for example because the file is missing, stream stays
            ' Nothing, which is why the Catch tests it before closing.
            stream = New System.IO.StreamReader(nomFil)
            ChTmp = stream.ReadLine()

            ' The end marker is compared after trimming here.
            Do While ChTmp IsNot Nothing AndAlso Trim(ChTmp) <> CHEND
                ' ricerca del profilo
                ChTmp = Trim(ChTmp)
                ' Only a trimmed line exactly equal to a marker is skipped here. A line that
                ' merely starts with "*" or "%" is still split into fields and compared by name.
                If ChTmp <> CHREM And ChTmp <> CHTIT Then
                    ' The parser relies on each Valore_ call on ChTmp giving the next
                    ' space-separated field. The number of calls between assignments therefore
                    ' fixes which column feeds each property. The first two fields are the family
                    ' code and the size.
                    Chppr = Valore_(ChTmp, " ")
                    Chval = Valore_(ChTmp, " ")
                    ' Example: a line starting "IPE 200" gives Chppr "IPE" and the name "IPE200".
                    ' This matches a request of " ipe200 ", because the request is trimmed and
                    ' both sides are lowercased.
                    Chval = Trim(Chppr) & Trim(Chval)
                    If LCase(Chval) = LCase(Trim(nompro)) Then

                        ' The stored name is the requested text, not the catalog spelling.
                        ' CreaProfilo later chooses the builder by searching this name for family
                        ' codes.
                        DatPro.Nome = Trim(nompro)

                        'lettura del tipo di profilo
                        Select Case Chppr
                            Case "UPN"
                                Chval = Valore_(ChTmp, " ")
                                ' UPN layout: Area 1, Iz 2, Iy 4, It 6, Tw from the first
                                ' character of 8, then h 11, b 12, a 13, e 14, ey 15, R 16, r1 17.
                                ' Columns 3, 5, 7, 9 and 10 are read and discarded.
                                DatPro.Area = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Iz = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.Iy = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.It = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                Chval = Trim(Chval)
                                DatPro.Tw = Left(Chval, 1)

                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.h = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.b = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.a = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.e = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.ey = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.R = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.r1 = CDbl(Chval)

                                ' ex has no UPN column and is set to half the height. It is
                                ' assigned before Convertiunita, so it is already in place when
                                ' that call runs.
                                DatPro.ex = DatPro.h / 2

                                ' Convertiunita runs once per match, after all read and derived
                                ' values are set. The Exit Do that follows stops at the first
                                ' matching line, so later duplicates of the same name are ignored.
                                Call DatPro.Convertiunita(moltiplcatorelunghezze)
                                nProVal = 1
                                Exit Do

                            Case "LU"

                                ' LU layout: Area 1, Iz 2, Iy 4, It 6, Tw 8, b 11, a 12, ex 13, ey
                                ' 14, R 16, r1 17, with column 15 skipped. There is no h or e
                                ' column.
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Area = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Iz = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.Iy = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.It = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                Chval = Trim(Chval)
                                DatPro.Tw = Left(Chval, 1)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.b = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.a = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.ex = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.ey = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.R = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.r1 = CDbl(Chval)
                                ' CreaL draws the vertical leg with h and uses a for the
                                ' thickness, so an LU record with a single leg size still gets
                                ' both legs equal.
                                DatPro.h = DatPro.b
                                DatPro.e = DatPro.a
                                Call DatPro.Convertiunita(moltiplcatorelunghezze)
                                nProVal = 1
                                Exit Do

                            Case "LLU"
                                ' LLU layout is shorter: Area 1, Iz 2, Iy 3, Tw 5, b 8, a 9, e 10.
                                ' It, ex, ey, R and r1 are not read, and h is copied from b.
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Area = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Iz = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Iy = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                Chval = Trim(Chval)
                                DatPro.Tw = Left(Chval, 1)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.b = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.a = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.e = CDbl(Chval)
                                DatPro.h = DatPro.b
                                Call DatPro.Convertiunita(moltiplcatorelunghezze)
                                nProVal = 1

                                Exit Do


                            Case "LD"
                                ' LD layout has the same positions as UPN except that column 14
                                ' feeds ex instead of e: Area 1, Iz 2, Iy 4, It 6, Tw 8, h 11, b
                                ' 12, a 13, ex 14, ey 15, R 16, r1 17.
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Area = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Iz = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.Iy = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.It = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                Chval = Trim(Chval)
                                DatPro.Tw = Left(Chval, 1)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.h = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.b = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.a = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.ex = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.ey = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.R = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.r1 = CDbl(Chval)
                                ' LD reads both leg lengths h and b separately, and its thickness
                                ' a is reused as e.
                                DatPro.e = DatPro.a
                                Call DatPro.Convertiunita(moltiplcatorelunghezze)
                                nProVal = 1

                                Exit Do

                            Case "T.QUAD"
                                ' T.QUAD layout: Area 1, Iz 2, Iy 4, It 6, Tw 8, b 11, wall a 12.
                                ' Because h is copied from b, CreaTQ always draws a square tube.
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Area = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Iz = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.Iy = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.It = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                Chval = Trim(Chval)
                                DatPro.Tw = Left(Chval, 1)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.b = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.a = CDbl(Chval)
                                DatPro.h = DatPro.b
                                Call DatPro.Convertiunita(moltiplcatorelunghezze)
                                nProVal = 1

                                Exit Do
                            Case "TUBO"
                                ' TUBO reads the same columns as T.QUAD. CreaTC uses b as the
                                ' outside diameter and a as the wall, and h is not set here.
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Area = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Iz = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.Iy = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.It = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                Chval = Trim(Chval)
                                DatPro.Tw = Left(Chval, 1)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.b = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.a = CDbl(Chval)
                                Call DatPro.Convertiunita(moltiplcatorelunghezze)
                                nProVal = 1

                                Exit Do


                            Case "IPE", "IPEA", "IPER", "IPEO", "IPEV", "HEA", "HEAA", "HEB", "HEM", "HEC", _
                                "DIL", "HER", "HLAA", "HLA", "HLB", "HLM", "HLR", "HXAA", "HXA", "HXB", "HXM", _
                                "HXR", "HD", "HP", "M", "W"
                                ' lettura dei dati del profilo IPE HE HL HX H M W DIL
                                Chval = Valore_(ChTmp, " ")
                                ' I-family layout: Area 1, Iz 2, Iy 5, It 10, Tw 13, h 16, b 17, a
                                ' 18, e 19, R 20. ex, ey and r1 are not read.
                                DatPro.Area = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.Iz = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.Iy = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.It = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                Chval = Trim(Chval)
                                DatPro.Tw = Left(Chval, 1)
                                Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ") : Chval = Valore_(ChTmp, " ")
                                DatPro.h = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.b = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.a = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.e = CDbl(Chval)
                                Chval = Valore_(ChTmp, " ")
                                DatPro.R = CDbl(Chval)
                                Call DatPro.Convertiunita(moltiplcatorelunghezze)

                                nProVal = 1
                                Exit Do
                            ' A name match whose family code has no branch here, such as INP,
                            ' stops the search with nProVal still 0 and is reported as not found.
                            Case Else
                                Exit Do
                        End Select
                    End If
                End If
                ' Only non-matching lines reach this read. A matching line always leaves the loop
                ' through one of the Exit Do statements.
                ChTmp = stream.ReadLine()
            Loop
            ' This covers running out of lines or reaching the end marker without a match, as well
            ' as a match with an unhandled family.
            If nProVal = 0 Then
                ritorno = 0
                Call MsgBox("Nome profilo: " & nompro, MsgBoxStyle.Exclamation, "PROFILO NON TROVATO")
            End If
            stream.Close()
        Catch ex As Exception
            If stream IsNot Nothing Then
                stream.Close()
            End If
            ' On any exception DatPro may still hold the fields assigned before the failure, so
            ' callers should rely on ritorno, not on the object's contents.
            ritorno = 0
            Call MsgBox("nome file : " & nomFil & Chr(13) & "Try: " & ex.Message, _
                        MsgBoxStyle.Exclamation, "ERRORE IN LETTURA FILE")
        End Try
    End Sub
    '*******************************************************
    Public Sub leggiNomiProfili(nomFil As String, ByRef nropro As Integer, _
                                nomipr() As String, _
                                Optional filtro As String = "", _
                                Optional soloNro As Integer = 0, _
                                Optional ByRef ritorno As Integer = 1)
        'legge dal file nomfil tutti i nomi di profili
        'nomefil = File contenente i dati dei profili disponibili
        'nropro= contiene il numero di nomi letti all'uscita
        'nomipr(npro) = nomi dei profili letti
        'filtro =se <> "" in nomipr() legge solo i nomi dall'inizio che hanno nella prima parte del nome il valore di filtro
        Dim ChTmp, ChPrp, ChVal, ChTemp As String
        ' ContNom holds the count from before the current line, so a change after the Select Case
        ' shows that the line belonged to a recognised family.
        Dim ContNom As Integer
        Dim str As System.IO.StreamReader
        ritorno = 1
        ' The count always restarts from zero. When soloNro is nonzero only nropro is produced and
        ' nomipr is never touched, not even for its bounds.
        nropro = 0
        'con soloNro=1 legge solo il numero dei nomi dei profili
        Try
            str = New System.IO.StreamReader(nomFil)
            ChTmp = str.ReadLine()
            Do While ChTmp IsNot Nothing
                Dim val As Integer
                val = 0
                ' The end test uses the trimmed copy, but the skip test below looks at the raw
                ' first character, so indented "*" or "%" lines are still parsed.
                ChTemp = Trim(ChTmp)
                ' As in the loop in leggiProfilo, this comparison is trimmed.
                If ChTemp = CHEND Then
                    Exit Do
                End If
                'ricerca del profilo
                If Left(ChTmp, 1) <> CHREM And Left(ChTmp, 1) <> CHTIT Then
                    ' This is the same two-field split as in leggiProfilo, so ChVal becomes the
                    ' joined name, for example "HEA" and "100" giving "HEA100".
                    ChPrp = Valore_(ChTmp, " ")
                    ChVal = Valore_(ChTmp, " ")
                    ChVal = Trim(ChPrp) & Trim(ChVal)
                    ContNom = nropro
                    Select Case ChPrp
                        Case "UPN"
                            val = 1
                            nropro = nropro + 1
                        Case "LU"
                            val = 1
                            nropro = nropro + 1
                        Case "LLU"
                            val = 1
                            nropro = nropro + 1
                        Case "LD"
                            val = 1
                            nropro = nropro + 1
                        Case "T.QUAD"
                            val = 1
                            nropro = nropro + 1
                        Case "TUBO"
                            val = 1
                            nropro = nropro + 1
                        ' INP is counted and listed here although leggiProfilo has no branch to
                        ' read it.
                        Case "INP"
                            val = 1
                            nropro = nropro + 1
                        Case "IPE", "IPEA", "IPER", "IPEO", "IPEV", "HEA", "HEAA", "HEB", "HEM", "HEC", _
                                "DIL", "HER", "HLAA", "HLA", "HLB", "HLM", "HLR", "HXAA", "HXA", "HXB", "HXM", _
                                "HXR", "HD", "HP", "M", "W"
                            val = 2
                            nropro = nropro + 1
                    End Select

                    If ContNom <> nropro And soloNro = 0 Then
                        ' Capacity is checked against the count from before filtering, so a name
                        ' the filter later drops still needs a free slot. When controlloDimMax_
                        ' returns 0, the file is closed and the routine returns with the names
                        ' gathered so far.
                        ritorno = controlloDimMax_(nropro, UBound(nomipr), "lettura PROFPRO - numero profili", 1)
                        If ritorno = 0 Then
                            str.Close()
                            Exit Sub
                        End If
                        ' Names are stored at nropro - 1, so they are packed from index 0.
                        nomipr(nropro - 1) = ChVal
                    End If

                    ' The filter runs after the name is stored. A rejected name is written into
                    ' its slot and the count is then taken back, so the next accepted name
                    ' overwrites it.
                    If filtro <> "" And val <> 0 Then
                        ' Matching is substring containment of the family code in filtro, not
                        ' equality. For example, filtro "LLU" also admits LU lines, since
                        ' InStr("LLU","LU") is 2. Any filtro containing "SEZIONI_a_I" admits every
                        ' val 2 family.
                        If Not (InStr(filtro, ChPrp) > 0 Or _
                            (val = 2 And InStr(filtro, "SEZIONI_a_I") > 0)) Then
                            ' The decrement applies in count-only mode too, so the returned count
                            ' honours the filter either way.
                            nropro = nropro - 1
                        End If
                    End If
                End If
                ChTmp = str.ReadLine()
            Loop
            str.Close()
        Catch ex As Exception
            If str IsNot Nothing Then
                str.Close()
            End If
            ' After an exception, nropro keeps the count reached before the failure.
            ritorno = 0
            Call MsgBox("nome file : " & nomFil & Chr(13) & "Try: " & ex.Message, _
                        MsgBoxStyle.Exclamation, "ERRORE IN LETTURA FILE")
        End Try

    End Sub
    '**************************************************************************   
    Public Sub CreaProfilo(profilo As datiProfilo, ByRef nCont As Integer, _
                           nVert() As Integer, xP(,) As Double, yP(,) As Double, _
                           rp(,) As Double)
        ' Codes are searched anywhere in the uppercased name and tested in this order, so the
        ' first hit wins. An "LLU" name contains "LU" and goes to CreaL, and any name without UPN,
        ' LU, LD, T.QUAD or TUBO falls through to CreaI.
        If InStr(UCase(profilo.Nome), "UPN") > 0 Then
            Call CreaC(profilo, 0, nCont, nVert, xP, yP, rp)

        ElseIf InStr(UCase(profilo.Nome), "LU") > 0 Or InStr(UCase(profilo.Nome), "LD") > 0 Then
            Call CreaL(profilo, 0, nCont, nVert, xP, yP, rp)

        ElseIf InStr(UCase(profilo.Nome), "T.QUAD") > 0 Then
            Call CreaTQ(profilo, 0, nCont, nVert, xP, yP, rp)

        ElseIf InStr(UCase(profilo.Nome), "TUBO") > 0 Then
            Call CreaTC(profilo, 0, nCont, nVert, xP, yP, rp)
        Else
            Call CreaI(profilo, 0, nCont, nVert, xP, yP, rp)

        End If

    End Sub

    '**************************************************************************
    Public Sub CreaI(profilo As datiProfilo, ByVal punCon As Integer, _
                     ByRef nroCon As Integer, ByVal nVertP() As Integer, _
                     XVertP(,) As Double, YVertP(,) As Double, _
                     RVertP(,) As Double)
        'Registra profili tipo I (16 punti)

        nroCon = 1

        ' nVertP holds the number of edges. Vertices run from index 0 to 16, and vertex 16 repeats
        ' vertex 0 to close the outline.
        nVertP(punCon) = 16

        ' RVertP(i) is the radius of the edge from vertex i to vertex i+1, and 0 means a straight
        ' edge. Here the four web-to-flange fillets are on edges 2, 4, 10 and 12. In the clockwise
        ' outlines built in this module, concave fillets carry negative radii and convex rounding
        ' carries positive ones.
        RVertP(punCon, 0) = 0
        RVertP(punCon, 1) = 0
        RVertP(punCon, 2) = -profilo.R
        RVertP(punCon, 3) = 0
        RVertP(punCon, 4) = -profilo.R
        RVertP(punCon, 5) = 0
        RVertP(punCon, 6) = 0
        RVertP(punCon, 7) = 0
        RVertP(punCon, 8) = 0
        RVertP(punCon, 9) = 0
        RVertP(punCon, 10) = -profilo.R
        RVertP(punCon, 11) = 0
        RVertP(punCon, 12) = -profilo.R
        RVertP(punCon, 13) = 0
        RVertP(punCon, 14) = 0
        RVertP(punCon, 15) = 0
        RVertP(punCon, 16) = 0

        ' The outline starts at the bottom-left corner. It runs up the outer edge of the lower
        ' flange, in along that flange's inner face, up the left web face, out and over the top,
        ' then back down the right side, with x spanning b and y spanning h.
        XVertP(punCon, 0) = 0
        YVertP(punCon, 0) = 0

        XVertP(punCon, 1) = 0
        YVertP(punCon, 1) = profilo.e

        ' The web is centred at x = b/2 with thickness a, and each fillet begins R further out.
        ' Example with b 100, a 5.6, e 8.5, R 12: vertex 2 is (35.2, 8.5) and vertex 3 is (47.2,
        ' 20.5), both 12 from the fillet centre (35.2, 20.5).
        XVertP(punCon, 2) = profilo.b / 2 - profilo.a / 2 - profilo.R
        YVertP(punCon, 2) = profilo.e

        XVertP(punCon, 3) = profilo.b / 2 - profilo.a / 2
        YVertP(punCon, 3) = profilo.e + profilo.R

        XVertP(punCon, 4) = profilo.b / 2 - profilo.a / 2
        YVertP(punCon, 4) = profilo.h - profilo.e - profilo.R

        XVertP(punCon, 5) = profilo.b / 2 - profilo.a / 2 - profilo.R
        YVertP(punCon, 5) = profilo.h - profilo.e

        XVertP(punCon, 6) = 0
        YVertP(punCon, 6) = profilo.h - profilo.e

        XVertP(punCon, 7) = 0
        YVertP(punCon, 7) = profilo.h

        XVertP(punCon, 8) = profilo.b
        YVertP(punCon, 8) = profilo.h

        XVertP(punCon, 9) = profilo.b
        YVertP(punCon, 9) = profilo.h - profilo.e

        XVertP(punCon, 10) = profilo.b / 2 + profilo.a / 2 + profilo.R
        YVertP(punCon, 10) = profilo.h - profilo.e

        XVertP(punCon, 11) = profilo.b / 2 + profilo.a / 2
        YVertP(punCon, 11) = profilo.h - profilo.e - profilo.R

        XVertP(punCon, 12) = profilo.b / 2 + profilo.a / 2
        YVertP(punCon, 12) = profilo.e + profilo.R

        XVertP(punCon, 13) = profilo.b / 2 + profilo.a / 2 + profilo.R
        YVertP(punCon, 13) = profilo.e

        XVertP(punCon, 14) = profilo.b
        YVertP(punCon, 14) = profilo.e

        XVertP(punCon, 15) = profilo.b
        YVertP(punCon, 15) = 0
        ' Vertex 16 repeats vertex 0, so the last edge closes the contour.
        XVertP(punCon, 16) = 0
        YVertP(punCon, 16) = 0
    End Sub
    '**************************************************************************
    Public Sub CreaTC(profilo As datiProfilo, ByVal punCon As Integer, _
                      ByRef nroCon As Integer, ByVal nVertP() As Integer, _
                      XVertP(,) As Double, YVertP(,) As Double, _
                      RVertP(,) As Double)
        'Registra profili tubo cavo (4 punti)
        nroCon = 2
        ' There are two contours: slot punCon is the outer circle and slot punCon+1 is the bore,
        ' so the caller's arrays need row punCon+1 as well.
        nVertP(punCon) = 4

        nVertP(punCon + 1) = 4

        ' The circle is four quarter arcs of radius b/2 through (0,0), (b/2,b/2), (b,0) and
        ' (b/2,-b/2), centred at (b/2,0). The bore radius is the negative of b/2 - a, so a is the
        ' wall thickness. Example b 60, a 4: bore radius 26, passing through (4,0) and (56,0).
        RVertP(punCon, 0) = profilo.b / 2
        RVertP(punCon, 1) = profilo.b / 2
        RVertP(punCon, 2) = profilo.b / 2
        RVertP(punCon, 3) = profilo.b / 2
        RVertP(punCon, 4) = 0
        RVertP(punCon + 1, 0) = -(profilo.b / 2 - profilo.a)
        RVertP(punCon + 1, 1) = -(profilo.b / 2 - profilo.a)
        RVertP(punCon + 1, 2) = -(profilo.b / 2 - profilo.a)
        RVertP(punCon + 1, 3) = -(profilo.b / 2 - profilo.a)
        RVertP(punCon + 1, 4) = 0


        XVertP(punCon, 0) = 0
        YVertP(punCon, 0) = 0

        XVertP(punCon, 1) = profilo.b / 2
        YVertP(punCon, 1) = profilo.b / 2

        XVertP(punCon, 2) = profilo.b
        YVertP(punCon, 2) = 0

        XVertP(punCon, 3) = profilo.b / 2
        YVertP(punCon, 3) = -profilo.b / 2

        XVertP(punCon, 4) = 0
        YVertP(punCon, 4) = 0

        ' By index, the bore runs (a,0), (b/2,a-b/2), (b-a,0), (b/2,b/2-a). That is the opposite
        ' turning direction to the outer circle, which goes from (0,0) to the top point first.
        XVertP(punCon + 1, 4) = profilo.a
        YVertP(punCon + 1, 4) = 0

        XVertP(punCon + 1, 3) = profilo.b / 2
        YVertP(punCon + 1, 3) = profilo.b / 2 - profilo.a

        XVertP(punCon + 1, 2) = profilo.b - profilo.a
        YVertP(punCon + 1, 2) = 0

        XVertP(punCon + 1, 1) = profilo.b / 2
        YVertP(punCon + 1, 1) = -profilo.b / 2 + profilo.a

        XVertP(punCon + 1, 0) = profilo.a
        YVertP(punCon + 1, 0) = 0
    End Sub
    '**************************************************************************
    Public Sub CreaTQ(profilo As datiProfilo, ByVal punCon As Integer, _
                      ByRef nroCon As Integer, ByVal nVertP() As Integer, _
                      XVertP(,) As Double, YVertP(,) As Double, _
                      RVertP(,) As Double)
        'Registra profili tubo quadro (4 punti)
        nroCon = 2
        ' Like CreaTC, this fills two contours: an outer b by h rectangle and an inner one inset
        ' by the wall a. Every radius is zero, so all edges are straight.
        nVertP(punCon) = 4
        nVertP(punCon + 1) = 4

        RVertP(punCon, 0) = 0
        RVertP(punCon, 1) = 0
        RVertP(punCon, 2) = 0
        RVertP(punCon, 3) = 0
        RVertP(punCon, 4) = 0
        RVertP(punCon + 1, 0) = 0
        RVertP(punCon + 1, 1) = 0
        RVertP(punCon + 1, 2) = 0
        RVertP(punCon + 1, 3) = 0
        RVertP(punCon + 1, 4) = 0

        XVertP(punCon, 0) = 0
        YVertP(punCon, 0) = 0

        XVertP(punCon, 1) = 0
        YVertP(punCon, 1) = profilo.h

        XVertP(punCon, 2) = profilo.b
        YVertP(punCon, 2) = profilo.h

        XVertP(punCon, 3) = profilo.b
        YVertP(punCon, 3) = 0

        XVertP(punCon, 4) = 0
        YVertP(punCon, 4) = 0

        ' The inner rectangle runs along its bottom first, while the outer one runs up its left
        ' side first, so the two turn in opposite directions. Example b = h = 80, a = 5: inner
        ' corners (5,5), (75,5), (75,75), (5,75).
        XVertP(punCon + 1, 0) = profilo.a
        YVertP(punCon + 1, 0) = profilo.a

        XVertP(punCon + 1, 1) = profilo.b - profilo.a
        YVertP(punCon + 1, 1) = profilo.a

        XVertP(punCon + 1, 2) = profilo.b - profilo.a
        YVertP(punCon + 1, 2) = profilo.h - profilo.a

        XVertP(punCon + 1, 3) = profilo.a
        YVertP(punCon + 1, 3) = profilo.h - profilo.a

        XVertP(punCon + 1, 4) = profilo.a
        YVertP(punCon + 1, 4) = profilo.a
    End Sub
    '**************************************************************************
    Public Sub CreaL(profilo As datiProfilo, ByVal punCon As Integer, _
                     ByRef nroCon As Integer, ByVal nVertP() As Integer, _
                     XVertP(,) As Double, YVertP(,) As Double, _
                     RVertP(,) As Double)
        'Registra profili tipo L (9 punti)
        nroCon = 1
        ' There are nine edges, with vertex 9 closing back on vertex 0.
        nVertP(punCon) = 9

        ' Positive r1 rounds the two leg tips on edges 2 and 6. Negative R is the root fillet
        ' between the legs on edge 4, and the remaining edges are straight.
        RVertP(punCon, 0) = 0
        RVertP(punCon, 1) = 0
        RVertP(punCon, 2) = profilo.r1
        RVertP(punCon, 3) = 0
        RVertP(punCon, 4) = -profilo.R
        RVertP(punCon, 5) = 0
        RVertP(punCon, 6) = profilo.r1
        RVertP(punCon, 7) = 0
        RVertP(punCon, 8) = 0
        RVertP(punCon, 9) = 0

        ' The corner of the angle sits at the origin. The vertical leg is h tall over x from 0 to
        ' a, and the horizontal leg is b long over y from 0 to a.
        XVertP(punCon, 0) = 0
        YVertP(punCon, 0) = 0

        XVertP(punCon, 1) = 0
        YVertP(punCon, 1) = profilo.h

        ' Vertices 2 and 3 both lie r1 from (a - r1, h - r1), so the tip arc joins the top and
        ' inner faces of the vertical leg.
        XVertP(punCon, 2) = profilo.a - profilo.r1
        YVertP(punCon, 2) = profilo.h

        XVertP(punCon, 3) = profilo.a
        YVertP(punCon, 3) = profilo.h - profilo.r1

        ' Root fillet: vertices 4 and 5 are both R from (a + R, a + R). Example a 5, R 7: (5,12)
        ' and (12,5), each 7 from (12,12).
        XVertP(punCon, 4) = profilo.a
        YVertP(punCon, 4) = profilo.a + profilo.R

        XVertP(punCon, 5) = profilo.a + profilo.R
        YVertP(punCon, 5) = profilo.a

        XVertP(punCon, 6) = profilo.b - profilo.r1
        YVertP(punCon, 6) = profilo.a

        XVertP(punCon, 7) = profilo.b
        YVertP(punCon, 7) = profilo.a - profilo.r1

        XVertP(punCon, 8) = profilo.b
        YVertP(punCon, 8) = 0

        XVertP(punCon, 9) = 0
        YVertP(punCon, 9) = 0
    End Sub
    '**************************************************************************
    Public Sub CreaC(profilo As datiProfilo, ByVal punCon As Integer, _
                     ByRef nroCon As Integer, ByVal nVertP() As Integer, _
                     XVertP(,) As Double, YVertP(,) As Double, _
                     RVertP(,) As Double)
        'Registra profili tipo C (con curve) (12 punti)
        Dim ang As Double
        ' ang is the angle whose tangent is 0.08, so Math.Tan(ang) below evaluates to 0.08 and
        ' sets the slope of the inner flange faces.
        ang = Math.Atan(0.08)
        nroCon = 1
        ' Vertex 12 repeats vertex 0 to close the outline. The web occupies x from 0 to a on the
        ' left, and both flanges reach out to x = b. The edge radii are +r1 on tip edges 3 and 9
        ' and -R on root edges 5 and 7.
        nVertP(punCon) = 12
        RVertP(punCon, 0) = 0
        RVertP(punCon, 1) = 0
        RVertP(punCon, 2) = 0
        RVertP(punCon, 3) = profilo.r1
        RVertP(punCon, 4) = 0
        RVertP(punCon, 5) = -profilo.R
        RVertP(punCon, 6) = 0
        RVertP(punCon, 7) = -profilo.R
        RVertP(punCon, 8) = 0
        RVertP(punCon, 9) = profilo.r1
        RVertP(punCon, 10) = 0
        RVertP(punCon, 11) = 0
        RVertP(punCon, 12) = 0

        XVertP(punCon, 0) = 0
        YVertP(punCon, 0) = 0

        'primo elemento
        XVertP(punCon, 1) = 0
        YVertP(punCon, 1) = profilo.h

        XVertP(punCon, 2) = profilo.b
        YVertP(punCon, 2) = profilo.h


        ' Vertex 4 must be computed before vertex 3, because vertex 3 takes its y from it. Both
        ' points are r1 from (b - r1, y4 + r1·cos ang), so the tip arc is tangent to the vertical
        ' tip face and to the sloped face.
        XVertP(punCon, 4) = profilo.b - profilo.r1 + profilo.r1 * Math.Sin(ang)
        ' The top flange's inner face is the line through (b/2, h - e) with slope tan(ang), so e
        ' is the flange thickness at mid-width. Example b 50, a 6: at the web face the flange is
        ' 19 x 0.08 = 1.52 thicker than e.
        YVertP(punCon, 4) = profilo.h - (profilo.e - (XVertP(punCon, 4) - profilo.b / 2) * Math.Tan(ang))

        XVertP(punCon, 3) = profilo.b
        YVertP(punCon, 3) = YVertP(punCon, 4) + profilo.r1 * Math.Cos(ang)


        ' The root uses the same construction. Vertices 5 and 6 are R from (a + R, y5 - R·cos
        ' ang), so the fillet is tangent to the web face x = a and to the sloped face. Vertex 6
        ' depends on vertex 5 and must come after it.
        XVertP(punCon, 5) = profilo.a + profilo.R * (1 - Math.Sin(ang))
        YVertP(punCon, 5) = profilo.h - (profilo.e + (profilo.b / 2 - XVertP(punCon, 5)) * Math.Tan(ang))

        XVertP(punCon, 6) = profilo.a
        YVertP(punCon, 6) = YVertP(punCon, 5) - profilo.R * Math.Cos(ang)


        ' The bottom flange mirrors the top one through the line through (b/2, e). For the same
        ' dependency reason, vertex 8 is computed before vertex 7 and vertex 9 before vertex 10.
        XVertP(punCon, 8) = profilo.a + profilo.R * (1 - Math.Sin(ang))
        YVertP(punCon, 8) = profilo.e + profilo.b / 2 * Math.Tan(ang) - XVertP(punCon, 8) * Math.Tan(ang)

        XVertP(punCon, 7) = profilo.a
        YVertP(punCon, 7) = YVertP(punCon, 8) + profilo.R * Math.Cos(ang)


        XVertP(punCon, 9) = profilo.b - profilo.r1 + profilo.r1 * Math.Sin(ang)
        YVertP(punCon, 9) = profilo.e - (XVertP(punCon, 9) - profilo.b / 2) * Math.Tan(ang)

        XVertP(punCon, 10) = profilo.b
        YVertP(punCon, 10) = YVertP(punCon, 9) - profilo.r1 * Math.Cos(ang)


        XVertP(punCon, 11) = profilo.b
        YVertP(punCon, 11) = 0

        'ultimo elemento
        XVertP(punCon, 12) = 0
        YVertP(punCon, 12) = 0
    End Sub
End Module
End Namespace
