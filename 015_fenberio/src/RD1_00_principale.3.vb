' Loads the beam files (.trc) and the calculation timestamp from the working directory into the
' form's parallel RD1_34_ arrays, checks them, and writes the findings into RD_riepilogo.txt under
' RD1_34_PathRel. RD1_10_AperturaFileLog creates that file with its header. The date, old-file and
' material checks then reopen it in append mode through the shared writer RD1_pf1, and each adds
' its own section. RD1_10_leggiTraviContinue sets the counts RD1_34_TrLette and
' RD1_34_TravettiLetti that bound the later loops, and RD1_34_TrFlag carries the stale or old mark
' from one check to the material choice. RD1_10_quotaTrave adds node heights from the 3D model for
' ordering, and failures are shown in a message box and passed to the caller as ritorno = 0.
Imports System.IO.Directory
Imports System.IO
Imports System.Runtime.InteropServices

Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
Imports System.Drawing.Printing
Imports p_gest
Imports fenberio.VarBan


Partial Public Class RD1_00_principale
    Inherits System.Windows.Forms.Form

#Region "Routines lettura e controllo file"

    ''' <summary>
    ''' Reads the calculation timestamp from COMBINAZ.TOT into RD1_34_dataCalcolo, which
    ''' RD1_10_ConfrontoDataTRC compares with each beam's save time. ritorno is set to 1 first and
    ''' becomes 0 on any failure. Failures include a missing file, a missing dataCalcolo key (ris
    ''' stays empty, so CInt throws) and text that does not form a valid date.
    ''' </summary>
    Public Sub RD1_10_leggiDataCalcolo(ByRef ritorno As Integer)
        'Lettura file COMBINAZ.TOT
        Dim pathfile As String = gest.Gestionale.ge2_dir.dirlav & "\COMBINAZ.TOT"
        Dim car1 As String = ""
        Dim ris As String = ""
        Dim ipar As Integer
        Dim idat As Integer
        Dim fcar As String
        Dim anno As Integer
        Dim mese As Integer
        Dim gior As Integer
        Dim ore As Integer
        Dim minuti As Integer
        Dim DataCalcolo As DateTime

        ritorno = 1

        Try
            Using sr As StreamReader = New StreamReader(pathfile)
                ' The loop does not leave on a match. It reads the whole file and stops only after
                ' ReadLine has returned Nothing at the end.
                Do While Not car1 Is Nothing
                    car1 = sr.ReadLine
                    If VarieBanali.recordfiledatAssegna_(car1, ris, "dataCalcolo") = 1 Then
                        Continue Do
                    End If
                Loop
            End Using

            'compongo ora
            anno = CInt(Strings.Left(ris, 4))
            'saltare un carattere
            mese = CInt(Mid(ris, 6, 2))
            ' The value is parsed by fixed positions: characters 1-4 are the year, 6-7 the month,
            ' 9-10 the day, 12-13 the hour and 15-16 the minute. The characters at positions 5, 8,
            ' 11 and 14 are skipped without being checked, and seconds are set to 0.
            gior = CInt(Mid(ris, 9, 2))
            ore = CInt(Mid(ris, 12, 2))
            minuti = CInt(Mid(ris, 15, 2))
            DataCalcolo = New DateTime(anno, mese, gior, ore, minuti, 0)
            RD1_34_dataCalcolo = DataCalcolo
        Catch eccez1 As Exception
            MsgBox("Errore in lettura del file " & pathfile & _
                Chr(13) & "Messaggio: " & eccez1.Message, vbExclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try
    End Sub

    ''' <summary>
    ''' Compares each read beam's save time with the calculation time, marks older beams in
    ''' RD1_34_TrFlag, and appends the TRAVI section to the summary. RD1_34_dataCalcolo must already
    ''' be filled. Every flag from 0 to RD1_34_TrLette - 1 is overwritten here with 0 or 1, so any
    ''' flag set before this routine runs is replaced.
    ''' </summary>
    Public Sub RD1_10_ConfrontoDataTRC()
        Dim Anno As Integer
        Dim Mese As Integer
        Dim Giorno As Integer
        Dim trov1 As Integer = 0
        Dim Minuto As Integer
        Dim Ora As Integer
        Dim ris As Integer
        Dim i As Integer
        Dim pathfile As String
        Dim ritorno As Integer
        Dim mess As String = ""
        Dim Datatest As DateTime


        For i = 0 To RD1_34_TrLette - 1

            'compongo ora
            Anno = CInt(Strings.Left(RD1_34_TrData(i), 4))
            'saltare un carattere
            Mese = CInt(Mid(RD1_34_TrData(i), 6, 2))
            Giorno = CInt(Mid(RD1_34_TrData(i), 9, 2))
            Ora = CInt(Mid(RD1_34_TrData(i), 12, 2))
            Minuto = CInt(Mid(RD1_34_TrData(i), 15, 2))
            Datatest = New DateTime(Anno, Mese, Giorno, Ora, Minuto, 0)
            ' TrData(i) is replaced by DateTime.ToString, whose layout follows the current
            ' culture. After this line the entry no longer has the fixed positions parsed just
            ' above, so that parsing only holds for text still as it was read from the .trc file.
            RD1_34_TrData(i) = Datatest.ToString

            ' A zero result (same minute) counts as up to date. For example, a calculation one
            ' minute after the beam was saved gives a positive result, and the beam gets flag 1.
            ris = DateTime.Compare(RD1_34_dataCalcolo, Datatest)

            If ris <= 0 Then
                'allora la data ora del file trc è successiva a quella salvata nel file COMBINAZ.TOT e va bene
                RD1_34_TrFlag(i) = 0
            Else
                'allora la data ora del file trc è antecedente a quella salvata nel file COMBINAZ.TOT e va messo in forse
                RD1_34_TrFlag(i) = 1
                trov1 = 1
            End If

        Next

        ' RD1_34_FlagMsg(0) records that stale beams were found. This routine only ever sets it to
        ' 1 and never clears it.
        If trov1 = 1 Then
            mess = "Rilevate travi progettate antecedentemente all'ultimo 'Calcola Casi' effettuato"
            RD1_34_FlagMsg(0) = 1
        End If

        'scrittura file
        pathfile = RD1_34_PathRel & "RD_riepilogo.txt"
        ritorno = 1

        Try
            ' The True argument opens in append mode, so this section lands after the header from
            ' RD1_10_AperturaFileLog and after any section already appended.
            RD1_pf1 = New StreamWriter(pathfile, True)

        Catch eccez1 As Exception
            MsgBox("Errore in scrittura del file " & pathfile & _
                Chr(13) & "Messaggio: " & eccez1.Message, vbExclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            If Not RD1_pf1 Is Nothing Then RD1_pf1.Close()
            Exit Sub

        End Try

        RD1_pf1.WriteLine("TRAVI")
        RD1_pf1.WriteLine()

        If trov1 = 1 Then
            RD1_pf1.WriteLine("- " & mess & ": " & RD1_34_dataCalcolo.ToString())
            RD1_pf1.WriteLine()
            RD1_pf1.WriteLine("I file non aggiornati sono i seguenti:")

            ' Only beams flagged 1 in the first loop are listed. Their dates appear in the culture
            ' text written there.
            For i = 0 To RD1_34_TrLette - 1
                If RD1_34_TrFlag(i) = 1 Then
                    RD1_pf1.WriteLine(VarieBanali.nomefilesenzapath_(RD1_34_TrNomfil(i)) & "    " & RD1_34_TrData(i))
                End If
            Next
        End If

        RD1_pf1.WriteLine()
        RD1_pf1.Close()

    End Sub

    ''' <summary>
    ''' Chooses one elevation beam whose concrete stands for the elevation structures, checks
    ''' whether other elevation beams use a different fck, and appends the result to the summary.
    ''' Beams that carry flag 1 from the date or old-file check are left out of both the choice and
    ''' the printed list.
    ''' </summary>
    Public Sub RD1_10_ConfrontoMaterialeTRC()
        'Routine di RD1_10_principale
        Dim pathfile As String
        Dim ritorno As Integer
        Dim cls1 As Double
        Dim i As Integer
        Dim mess As String = ""

        Dim riga As String = ""

        cls1 = RD1_34_ClsFck(0)

        ' The loop does not exit on a match, so the last current elevation beam (type 0) with a
        ' nonzero fck wins. If none qualifies, RD1_34_TrIndiceElev stays 0.
        RD1_34_TrIndiceElev = 0
        ' Index 0 is never tested here. It serves only as the default when no other slot
        ' qualifies, even if beam 0 is stale or not an elevation beam.
        For i = 1 To RD1_34_TrLette - 1

            If RD1_34_TrFlag(i) = 0 Then
                If RD1_34_TrTipo(i) = 0 And Not RD1_34_ClsFck(i) = 0 Then
                    RD1_34_TrIndiceElev = i
                End If
            End If
        Next
        ' This replaces the fck taken from index 0 earlier with the fck of the chosen beam.
        cls1 = RD1_34_ClsFck(RD1_34_TrIndiceElev)
        'Rilevo se vi sono travi allocate in elevazione con CLS diverso in confronto a quello della trave scelta
        For i = 0 To RD1_34_TrLette - 1
            ' This test ignores TrFlag, so a stale elevation beam with a different nonzero fck
            ' still raises the message, while beams with fck 0 never do. Example: chosen fck 25,
            ' another type 0 beam with 30 gives the message, and one with 0 does not.
            If Not (cls1 = RD1_34_ClsFck(i)) And Not (RD1_34_ClsFck(i) = 0) And RD1_34_TrTipo(i) = 0 Then
                mess = "Rilevate travi in elevazione di materiali diversi."

                RD1_34_FlagMsg(2) = 1

                ' One difference is enough for the message, so the scan stops at the first one
                ' found.
                Exit For
            End If
        Next

        pathfile = RD1_34_PathRel & "RD_riepilogo.txt"
        ritorno = 1

        Try
            RD1_pf1 = New StreamWriter(pathfile, True)

        Catch eccez1 As Exception
            MsgBox("Errore in scrittura del file " & pathfile & _
                Chr(13) & "Messaggio: " & eccez1.Message, vbExclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            If Not RD1_pf1 Is Nothing Then RD1_pf1.Close()
            Exit Sub

        End Try

        If mess <> "" Then
            RD1_pf1.WriteLine("- " & mess & " Si elencano di seguito tutte le travi accettabili con rispettivo materiale:")
            RD1_pf1.WriteLine()
            For i = 0 To RD1_34_TrLette - 1
                ' The list shows every current elevation beam with its concrete class text, not
                ' only the ones that differ.
                If RD1_34_TrTipo(i) = 0 And (RD1_34_TrFlag(i) <> 1) Then
                    RD1_pf1.WriteLine(VarieBanali.nomefilesenzapath_(RD1_34_TrNomfil(i)) & "    " & RD1_34_ClsClasse(i))
                End If
            Next

        End If

        RD1_pf1.WriteLine()
        ' If the chosen slot has fck 0 (no slot qualified and beam 0 has none), the line naming
        ' the chosen beam is left out.
        If RD1_34_ClsFck(RD1_34_TrIndiceElev) <> 0 Then

            RD1_pf1.WriteLine("La trave scelta per il materiale delle strutture in elevazione è: " & VarieBanali.nomefilesenzapath_(RD1_34_TrNomfil(RD1_34_TrIndiceElev)) & " - " & RD1_34_ClsClasse(RD1_34_TrIndiceElev))
        End If
        RD1_pf1.Close()

    End Sub

    ''' <summary>
    ''' Flags every beam whose fck was read as 0, which the report treats as a file from an older
    ''' Trave Continua format. A section listing those files is appended only when at least one is
    ''' found.
    ''' </summary>
    Public Sub RD1_10_cercaVecchiFileTRC()
        'Routine di RD1_10_principale
        'ricerca all'interno delle travi lette, quali sono quelle senza l'informazione della classe del cls, che vuol dire che sono veochi .trc e non sono buoni
        Dim ivec As Integer = 0
        Dim i As Integer
        Dim pathfile As String
        Dim ritorno As Integer
        Dim mess As String = ""

        ' Starting from 1 means beam 0 is never flagged here and cannot open the section by
        ' itself. If another beam opens it, the listing loop below starts from 0 and also lists
        ' beam 0 when its fck is 0.
        For i = 1 To RD1_34_TrLette - 1
            If RD1_34_ClsFck(i) = 0 Then
                RD1_34_TrFlag(i) = 1
                ivec = 1

            End If
        Next

        pathfile = RD1_34_PathRel & "RD_riepilogo.txt"
        ritorno = 1

        If ivec = 1 Then
            Try
                RD1_pf1 = New StreamWriter(pathfile, True)

            Catch eccez1 As Exception
                MsgBox("Errore in scrittura del file " & pathfile & _
                       Chr(13) & "Messaggio: " & eccez1.Message, vbExclamation, gest.Gestionale.ge2_TITOLOPROG)
                ritorno = 0
                If Not RD1_pf1 Is Nothing Then RD1_pf1.Close()
                Exit Sub

            End Try


            RD1_pf1.WriteLine("- File creati con una versione di Trave Continua parzialmente compatibile con 'Relazione Dolmen':")
            RD1_pf1.WriteLine()
            For i = 0 To RD1_34_TrLette - 1
                If RD1_34_ClsFck(i) = 0 Then
                    RD1_pf1.WriteLine(VarieBanali.nomefilesenzapath_(RD1_34_TrNomfil(i)))
                End If
            Next
            RD1_pf1.WriteLine("Aprire i file elencati con una versione aggiornata di Trave Continua e salvare.")
            RD1_pf1.WriteLine()
            RD1_pf1.Close()

        End If


    End Sub

    ''' <summary>
    ''' Scans the top level of the working directory for .trc files. Each file that names a report
    ''' goes into the next free slot of the beam arrays or the joist arrays, chosen by
    ''' TipologiaTravata. The two counts are stored only when the scan completes; on any abort they
    ''' keep their old values and ritorno is 0.
    ''' </summary>
    Public Sub RD1_10_leggiTraviContinue(ByRef ritorno As Integer)
        Dim itr As Integer = 0
        Dim ivetr As Integer = 0
        Dim itt As Integer
        Dim ris As String

        Dim indtr As Integer = -1 'flag che tiene memoria del tipo di trave letta
        'indtr = 0, trave principale
        'indtr = 1, travetto
        ritorno = 1

        For Each foundFile As String In My.Computer.FileSystem.GetFiles( _
       gest.Gestionale.ge2_dir.dirlav, FileIO.SearchOption.SearchTopLevelOnly, "*.trc")


            ris = LCase(foundFile)
            ' Lowercasing makes the extension test ignore case, and only names ending exactly in
            ' .trc pass it.
            If Strings.Right(ris, 4) = ".trc" Then
                ' The limits are checked before the file is examined. Once 300 beams or 300 joists
                ' are stored, any further .trc file aborts the whole read, even one without a
                ' report or of the other kind.
                If itr >= 300 Then
                    MsgBox("Numero massimo di travi superato: " & 300.ToString(), vbExclamation, "LETTURA FILE .TRC")
                    ritorno = 0
                    Exit Sub
                End If

                If ivetr >= 300 Then
                    MsgBox("Numero massimo di travetti superato: " & 300.ToString(), vbExclamation, "LETTURA FILE .TRC")
                    ritorno = 0
                    Exit Sub
                End If


                ' A file is skipped without taking a slot when its report name is
                ' Relaz_Non_Presente (result 0), or when the key is absent or the file cannot be
                ' read (result -1).
                If RD1_10_fileConRelazione_(foundFile, ritorno) = 1 Then
                    indtr = RD1_10_leggiTipoTrave_(foundFile, ritorno)

                    If ritorno = 0 Then
                        Exit Sub
                    End If

                    ' Types 0 and 2 share the beam arrays. Any other value, including -1 when
                    ' TipologiaTravata is missing, skips the file.
                    If indtr = 0 Or indtr = 2 Then
                        'trave principale elevazioni o terrazzamenti

                        itt = itr
                        RD1_10_leggiFileTrave_nucleo(foundFile, itr, ritorno)
                        If ritorno = 0 Then
                            Exit Sub
                        End If
                        ' A slot whose report name reads Relaz_Non_Presente is not counted. itr
                        ' stays the same, so the next beam file overwrites that slot.
                        If RD1_34_Tab_nomTravi(itt) = "Relaz_Non_Presente" Then
                            Continue For
                        End If

                        RD1_34_TrNomfil(itt) = foundFile
                        itr = itr + 1

                    ElseIf indtr = 1 Then
                        'travetto
                        itt = ivetr
                        RD1_10_leggiFileTravetto_nucleo(foundFile, ivetr, ritorno)

                        If ritorno = 0 Then
                            Exit Sub
                        End If
                        If RD1_34_TravettiRelSenzaPath(itt) = "Relaz_Non_Presente" Then
                            Continue For
                        End If

                        RD1_34_TravettiNomfil(itt) = foundFile
                        ivetr = ivetr + 1

                    End If

                End If ' controllo fileConRelazione_

            End If  '.trc

        Next

        RD1_34_TrLette = itr
        RD1_34_TravettiLetti = ivetr
        ' Rounding runs once, after all files are read, and only on counted slots. Math.Round
        ' rounds half to even by default: Ecm 31475.8 becomes 31476, Fcd 14.166 becomes 14.2, and
        ' Eyd 0.00195652 becomes 0.002.
        For itt = 0 To RD1_34_TrLette - 1
            'alcuni parametri derivanti dal cls, devono essere visualizzati in modo molto simile
            RD1_34_ClsEcm(itt) = Math.Round(RD1_34_ClsEcm(itt), 0)
            RD1_34_ClsFcd(itt) = Math.Round(RD1_34_ClsFcd(itt), 1)
            RD1_34_AccEyd(itt) = Math.Round(RD1_34_AccEyd(itt), 4)
        Next


    End Sub

    ''' <summary>
    ''' Returns the TipologiaTravata value from the first line that holds it; Using closes the file
    ''' on return. The result is -1 both when the key is absent and when the file cannot be read,
    ''' and only a read error also sets ritorno to 0, so callers can tell the two apart only through
    ''' ritorno.
    ''' </summary>
    Public Function RD1_10_leggiTipoTrave_(ByVal nomfil As String, ByRef ritorno As Integer) As Integer
        Dim riga As String = ""
        Dim ris As String = ""
        Dim itrtip As Integer = -1


        Try
            Using sr As StreamReader = New StreamReader(nomfil)
                Do While Not riga Is Nothing
                    riga = sr.ReadLine
                    If VarieBanali.recordfiledatAssegna_(riga, itrtip, "TipologiaTravata") = 1 Then
                        Return itrtip
                    End If
                Loop
            End Using
        Catch eccez1 As Exception
            MsgBox("Errore in lettura del file " & nomfil & _
                Chr(13) & "Messaggio: " & eccez1.Message, vbExclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Return -1
        End Try
        Return itrtip

    End Function
    ''' <summary>
    ''' Returns 1 when the first Nome_Relazione found holds a name other than Relaz_Non_Presente,
    ''' and 0 when it holds that marker. It returns -1 when the key is absent or the file cannot be
    ''' read, and only the read failure sets ritorno to 0.
    ''' </summary>
    Public Function RD1_10_fileConRelazione_(ByVal nomfil As String, ByRef ritorno As Integer) As Integer
        Dim ris As String = ""
        Dim riga As String = ""

        Try
            Using sr As StreamReader = New StreamReader(nomfil)
                Do While Not riga Is Nothing
                    riga = sr.ReadLine
                    If VarieBanali.recordfiledatAssegna_(riga, ris, "Nome_Relazione") = 1 Then

                        If ris <> "Relaz_Non_Presente" Then
                            Return 1

                        Else
                            Return 0

                        End If

                    End If

                Loop

            End Using
        Catch eccez1 As Exception
            MsgBox("Errore in lettura del file " & nomfil & _
                Chr(13) & "Messaggio: " & eccez1.Message, vbExclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Return -1
        End Try

        Return -1

    End Function

    ''' <summary>
    ''' Fills slot indice of every beam and material array from one .trc file. Each line is tried
    ''' against the keys in the order shown, and the first key that matches ends the work on that
    ''' line. Keys the file lacks are not assigned here, so, for example, ClsFck keeps the slot's
    ''' earlier value; a 0 there is what the old-file and material checks treat as an older or
    ''' unusable file.
    ''' </summary>
    Public Sub RD1_10_leggiFileTrave_nucleo(ByVal nomfil As String, ByVal indice As Integer, ByRef ritorno As Integer)
        'Lettura file .TRC
        Dim riga As String = ""

        ritorno = 1

        Try
            Using sr As StreamReader = New StreamReader(nomfil)
                Do While Not riga Is Nothing
                    riga = sr.ReadLine

                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_TrData(indice), "dataSalvataggio") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_TrTipo(indice), "TipologiaTravata") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_Tab_nomTravi(indice), "Nome_Relazione") = 1 Then
                        Continue Do
                    End If
                    ' The key includes the space and the trailing 0 exactly as written. The node
                    ' name read here is looked up by RD1_10_quotaTrave, which treats 0 as a beam
                    ' without a hanging node.
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_Tr_nd3dini(indice), "nodo3dIni_ast 0") = 1 Then
                        Continue Do
                    End If


                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_ClsFck(indice), "RD_CLS_fck") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_ClsRck(indice), "RD_CLS_rck") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_ClsClasse(indice), "RD_CLS_Descrizione_classe") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_ClsFcd(indice), "RD_CLS_fcd") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_ClsEcm(indice), "RD_CLS_Ecm") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_ClsEcu(indice), "RD_CLS_Deformazione_ecu") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_ClsEc2(indice), "RD_CLS_Deformazione_ec2") = 1 Then
                        Continue Do
                    End If

                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_ClsGammaC(indice), "RD_CLS_Coefficiente_GammaC") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_ClsAlfaCc(indice), "RD_CLS_Alfa_cc") = 1 Then
                        Continue Do
                    End If

                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccDescr(indice), "RD_ACC_Descrizione") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccFyk(indice), "RD_ACC_fyk") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccFtk(indice), "RD_ACC_ftk") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccFyd(indice), "RD_ACC_fyd") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccEs(indice), "RD_ACC_modulo_Es") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccEuk(indice), "RD_ACC_euk") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccEud(indice), "RD_ACC_eud") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccEyd(indice), "RD_ACC_eyd") = 1 Then
                        Continue Do
                    End If
                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccGammaS(indice), "RD_ACC_Coefficiente_GammaS") = 1 Then
                        Continue Do
                    End If

                    If VarieBanali.recordfiledatAssegna_(riga, RD1_34_AccCoefOmo(indice), "RD_ACC_CoefOmogen") = 1 Then
                        Continue Do
                    End If


                Loop

            End Using
        Catch eccez1 As Exception
            MsgBox("Errore in lettura del file " & nomfil & _
                Chr(13) & "Messaggio: " & eccez1.Message, vbExclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try

    End Sub

    ''' <summary>
    ''' Reads only the report name from a joist file. It stores the name both bare and prefixed with
    ''' the working directory.
    ''' </summary>
    Public Sub RD1_10_leggiFileTravetto_nucleo(ByVal nomfil As String, ByVal indice As Integer, ByRef ritorno As Integer)
        'prende da ogni travetto la chiave relazione e segna il percorso del file e ilo nome del file senza path
        Dim riga As String = ""

        ritorno = 1

        Try
            Using sr As StreamReader = New StreamReader(nomfil)
                Do While Not riga Is Nothing
                    riga = sr.ReadLine
                    VarieBanali.recordfiledatAssegna_(riga, RD1_34_TravettiRelSenzaPath(indice), "Nome_Relazione")

                    ' The full path is rebuilt after every line read, including the final Nothing,
                    ' so at the end it matches the bare name held when the file ran out.
                    RD1_34_TravettiRelPath(indice) = gest.Gestionale.ge2_dir.dirlav & "\" & RD1_34_TravettiRelSenzaPath(indice)

                Loop

            End Using
        Catch eccez1 As Exception
            MsgBox("Errore in lettura del file " & nomfil & _
                Chr(13) & "Messaggio: " & eccez1.Message, vbExclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try

    End Sub

    ''' <summary>
    ''' Stores, for each beam slot, the z coordinate of the 3D model node named in
    ''' RD1_34_Tr_nd3dini. This value is the sort key for elevation beams.
    ''' </summary>
    Public Sub RD1_10_quotaTrave()
        'Routine di RD1_10_principale
        'ricava la "quota" del nodo del modello 3d dal quale è appesa la trave continua ininduale .trc in elevazione
        'questo valore medio della quota verrà usato X ordinare al meglio le travi in elevazione al momento della stampa e scrittura files


        Dim ix As Integer

        ' The loop covers 301 slots, 0 to 300 inclusive, whatever RD1_34_TrLette is. Both arrays
        ' need an upper bound of at least 300, and unused slots are processed as well.
        For ix = 0 To 300

            If Not RD1_34_Tr_nd3dini(ix) = 0 Then

                Try

                    ' A result of -1 is treated as a node name not found in the model. Otherwise
                    ' the result indexes m3d_punnod, and that entry in turn indexes m3d_z.
                    If RD1_32_str3d.punNodoDaNome_(RD1_34_Tr_nd3dini(ix)) <> -1 Then
                        RD1_34_Tr_quotanNd3Dini(ix) = RD1_32_str3d.m3d_z(RD1_32_str3d.m3d_punnod(RD1_32_str3d.punNodoDaNome_(RD1_34_Tr_nd3dini(ix))))
                    Else
                        ' 99999999 is just below the 100000000 used for slots with node 0. In
                        ' ascending order, beams with an unknown node therefore come after all
                        ' real heights but before beams with no node.
                        RD1_34_Tr_quotanNd3Dini(ix) = 99999999
                    End If

                Catch ex As Exception
                    ' End stops the whole application right after the message, without returning
                    ' to the caller.
                    MsgBox("Errore! Rilevate travi vincolate a nodi del modello 3D non più esistenti", vbCritical, gest.Gestionale.ge2_TITOLOPROG)
                    End
                End Try

            Else

                'ho una trave di fondazione e quindi pongo la quota ad un valore sufficientemente alto (100'000'000cm=1'000'000m= >> infinito) 
                'così in ordinamento, verrà messa nell'array noti, in fondo
                RD1_34_Tr_quotanNd3Dini(ix) = 100000000

            End If

        Next


    End Sub

    ''' <summary>
    ''' Creates or truncates RD_riepilogo.txt and writes its fixed header. The check routines append
    ''' to the same file, so running this after them would erase their sections. ritorno is only
    ''' ever set to 0 here, on failure, so the caller must set it to 1 beforehand.
    ''' </summary>
    Public Sub RD1_10_AperturaFileLog(ByRef ritorno As Integer)
        Dim testoInizio As String
        Dim pathfile As String
        Dim fs5 As FileStream = Nothing

        testoInizio = "RELAZIONE DOLMEN - RIEPILOGO DEI CONTROLLI EFFETTUATI"

        pathfile = RD1_34_PathRel & "RD_riepilogo.txt"

        'apro e chiudo file rd_riepilogo.txt

        Try
            fs5 = New FileStream(pathfile, FileMode.Create)
            Using sw5 As New StreamWriter(fs5)
                sw5.WriteLine(testoInizio)
                sw5.WriteLine()
                sw5.WriteLine("Questo file di riepilogo ha lo scopo di fornire un resoconto sui file presenti nella cartella di lavoro e sulla loro coerenza con il modello 3D.")
                sw5.WriteLine("Eventuali messaggi di segnalazione non sono vincolanti per la stesura della relazione.")
                sw5.WriteLine()
                sw5.WriteLine("Per il cemento armato, i file con data antecedente a quella dell'ultimo calcolo non vengono considerati per la scelta del materiale da stampare in relazione.")
                sw5.WriteLine("Tali file verranno comunque inseriti nel capitolo Tabulati di Calcolo.")
                sw5.WriteLine()
            End Using
        Catch eccez1 As Exception
            MsgBox("Errore in scrittura del file " & pathfile & _
                Chr(13) & "Messaggio: " & eccez1.Message, vbExclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        Finally
            ' The Using block already closes the stream through the writer. This Dispose also
            ' covers a failure before the writer was created, and disposing a FileStream a second
            ' time has no effect.
            If Not fs5 Is Nothing Then fs5.Dispose()
        End Try

    End Sub

#End Region

End Class
